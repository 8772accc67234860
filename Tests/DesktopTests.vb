Imports System.IO
Imports System.Reflection
Imports eBioServerLibrary
Imports Xunit

''' <summary>
''' The desktop program's jobs, through its own forms and handlers, against the site's database. The
''' forms need an X display (DISPLAY, e.g. an Xvfb). This project references no WinForms assembly, so the
''' forms are reached late-bound; the message boxes and dialogs they open are answered by a WinForms timer.
''' Log Off runs End, which would end the test process, so it is tried in a real window only.
''' </summary>
<Collection("Site")>
Public Class DesktopTests
    ''' <summary>
    ''' The desktop program is loaded by assembly name, so its forms are found at run time through
    ''' Open rather than referenced as types.
    ''' </summary>
    Private Shared ReadOnly Desk As Assembly = Assembly.Load("eBioServerDesk")
    ''' <summary>
    ''' WinForms types such as Application and Timer are taken from this assembly by name, since the
    ''' project references no WinForms assembly.
    ''' </summary>
    Private Shared ReadOnly WinForms As Assembly = Assembly.Load("System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
    ' The path frmLogin and frmPassword use.
    Private Shared ReadOnly LoginFile As String = AppDomain.CurrentDomain.BaseDirectory & "\eBioServerDesk.dat"

    ''' <summary>
    ''' xUnit passes in the shared SiteFixture for the "Site" collection, so the site is set up
    ''' before any test here runs. Tests in one collection run one after another, which matters
    ''' because they share the login file, the settings file and the database.
    ''' </summary>
    Public Sub New(site As SiteFixture)
    End Sub

    ''' <summary>
    ''' Builds a form from its short name in the eBioServerDesk namespace. An unknown name makes
    ''' GetType return Nothing, and CreateInstance then throws.
    ''' </summary>
    Private Shared Function Open(name As String) As Object
        Return Activator.CreateInstance(Desk.GetType("eBioServerDesk." & name))
    End Function

    Private Shared Function Ctl(form As Object, name As String) As Object
        ' Searches the whole control tree, nested panels included, and takes the first match. A
        ' missing name throws IndexOutOfRangeException rather than returning Nothing.
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Calls the form's own event handler, as the control's event would.</summary>
    Private Shared Sub Handle(form As Object, handler As String)
        ' Both public and non-public instance methods are searched, because designer handlers are
        ' usually private. The form itself is passed as sender. An overloaded handler name would
        ' make GetMethod throw AmbiguousMatchException.
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs action while a timer closes each message box it shows, returning their texts, and hands every
    ''' other window it opens to answer, which runs in that window's own message loop.
    ''' </summary>
    Private Shared Function Answering(action As Action, Optional answer As Action(Of Object) = Nothing) As List(Of String)
        ' Texts are collected in the order the boxes appear, so callers can compare the whole list
        ' with an expected array.
        Dim messages As New List(Of String)
        Dim openForms As Func(Of List(Of Object)) = Function() CType(WinForms.GetType("System.Windows.Forms.Application").GetProperty("OpenForms").GetValue(Nothing), IEnumerable).Cast(Of Object)().ToList()
        ' Windows already open before action runs are marked as seen. Only windows that action
        ' opens get closed or answered.
        Dim seen As New HashSet(Of Object)(openForms())
        Dim timer As Object = Activator.CreateInstance(WinForms.GetType("System.Windows.Forms.Timer"))
        ' A WinForms timer ticks on the UI thread, and only while messages are pumped. Because of
        ' that it still fires inside the modal loop of a message box or dialog that action is
        ' blocked on.
        timer.Interval = 100
        Dim tick As EventHandler = Sub(s, e)
                                       For Each f As Object In openForms()
                                           ' HashSet.Add returns False for a form handled on an
                                           ' earlier tick. This keeps each window from being
                                           ' closed or answered twice.
                                           If Not seen.Add(f) Then Continue For
                                           ' The message box's form type is recognised by its type
                                           ' name. Its text is read from the private field
                                           ' msgbox_text, because the box exposes no public
                                           ' property for it.
                                           If f.GetType().Name = "MessageBoxForm" Then
                                               messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                               f.Close()
                                           ElseIf answer IsNot Nothing Then
                                               Dim dialog As Object = f
                                               ' The answer is posted to the dialog and not run
                                               ' here, so the tick returns at once. answer then
                                               ' runs in the dialog's own modal loop. Any message
                                               ' box that answer causes nests a further loop, where
                                               ' this timer keeps ticking and closes it.
                                               f.BeginInvoke(CType(Sub() answer(dialog), Action))
                                           End If
                                       Next
                                   End Sub
        ' The handler is attached through reflection, because AddHandler needs the Timer type at
        ' compile time.
        timer.GetType().GetEvent("Tick").AddEventHandler(timer, tick)
        timer.Start()
        ' The Finally stops and disposes the timer even when action throws. Without it, a failed
        ' test would leave a timer closing windows during later tests.
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return messages
    End Function

    ''' <summary>Answers a dialog named name: sets it up, presses its Submit, and closes it if it is still open.</summary>
    Private Shared Function Submit(name As String, setUp As Action(Of Object)) As Action(Of Object)
        ' The returned delegate is handed every new window that is not a message box. It acts only
        ' on the one named name.
        Return Sub(d)
                   If d.Name <> name Then Exit Sub
                   setUp(d)
                   ' Pressing Submit may show a message box; Answering's timer records and closes
                   ' it. With an empty setUp, Submit is pressed on whatever values the window
                   ' loaded.
                   Handle(d, "btnSubmit_Click")
                   ' If Submit did not close the dialog, it is closed here so its ShowDialog
                   ' returns and the action passed to Answering can finish.
                   If Not d.IsDisposed Then d.Close()
               End Sub
    End Function

    Private Shared Sub SelectRow(grid As Object, column As String, value As String)
        ' Clearing first leaves only matching rows selected. If no row matches, nothing is
        ' selected, and the tests rely on that to prove a row is gone.
        grid.ClearSelection()
        For Each row As Object In grid.Rows
            ' Every matching row is selected, not just the first. CStr turns a null cell into an
            ' empty string, so such rows match only an empty value.
            If CStr(row.Cells(column).Value) = value Then row.Selected = True
        Next
    End Sub

    ''' <summary>
    ''' Gets the location with this code, adding it first if it is missing. The device and employee
    ''' tests can then both use "DT-LOC" in any order.
    ''' </summary>
    Private Shared Function TestLocationId(code As String) As String
        Dim err As New Data.Common.ErrorObj()
        If DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code) Is Nothing Then
            Manage.LocationManagement.AddUpdateLocation(New Data.Master.Location With {.Code = code, .Description = "Desk tests"}, err)
        End If
        ' The Id is returned as a string because the location drop-downs' SelectedValue is
        ' compared through CStr.
        Return DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code).ToString()
    End Function

    <Fact>
    Public Sub SignInRefusesAnEmptyNameAndAWrongPasswordAndTakesTheRightOne()
        ' Deleting the saved login file makes the form start from its defaults.
        File.Delete(LoginFile)
        Dim login As Object = Open("frmLogin")
        login.Show()
        ' With no saved file, the password box comes pre-filled with the same text the test later
        ' accepts as the right password.
        Assert.Equal("torrania", Ctl(login, "txt_password").Text)
        Ctl(login, "txt_LoginName").Text = ""
        ' An empty name is refused with its own message before any password is checked.
        Assert.Equal({"Please Enter Login Name."}, Answering(Sub() Handle(login, "btn_Login_Click")))
        Ctl(login, "txt_LoginName").Text = "torrania"
        Ctl(login, "txt_password").Text = "wrong"
        Assert.Equal({"Invalid login details."}, Answering(Sub() Handle(login, "btn_Login_Click")))
        Ctl(login, "txt_password").Text = "torrania"
        ' A correct sign-in shows no message at all; success is seen only in the form closing
        ' itself.
        Assert.Empty(Answering(Sub() Handle(login, "btn_Login_Click")))
        Assert.True(login.IsDisposed)
    End Sub

    <Fact>
    Public Sub ChangePasswordNeedsTheOldOneAndTheLoginThenTakesTheNewOne()
        File.Delete(LoginFile)
        Try
            ' frmLogin is shown and closed before frmPassword opens. Both forms use LoginFile.
            Dim first As Object = Open("frmLogin")
            first.Show()
            first.Close()
            Dim pwd As Object = Open("frmPassword")
            pwd.Show()
            Ctl(pwd, "txtOldPassword").Text = "nope"
            ' A wrong old password is refused before the new and confirm boxes are looked at.
            Assert.Equal({"Invalid Old Password."}, Answering(Sub() Handle(pwd, "btnSubmit_Click")))
            Ctl(pwd, "txtOldPassword").Text = "torrania"
            Ctl(pwd, "txtNewPassword").Text = "n3w pass"
            Ctl(pwd, "txtConfirmPassword").Text = "n3w pass"
            Assert.Equal({"Password Changed Successfully."}, Answering(Sub() Handle(pwd, "btnSubmit_Click")))

            Dim login As Object = Open("frmLogin")
            login.Show()
            ' Once the password has changed, the login form no longer pre-fills the password box.
            Assert.Equal("", Ctl(login, "txt_password").Text)
            Ctl(login, "txt_LoginName").Text = "torrania"
            Ctl(login, "txt_password").Text = "torrania"
            ' The old password must now be refused and only the new one accepted.
            Assert.Equal({"Invalid login details."}, Answering(Sub() Handle(login, "btn_Login_Click")))
            Ctl(login, "txt_password").Text = "n3w pass"
            Assert.Empty(Answering(Sub() Handle(login, "btn_Login_Click")))
            Assert.True(login.IsDisposed)
        Finally
            ' The file is removed even if an assertion fails, so later tests start from the
            ' defaults again.
            File.Delete(LoginFile)
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseSettingsShowsTestsAndSavesTheSitesSettingsFile()
        ' The site's settings are kept so the Finally can put them back. The other tests in the
        ' collection need a working connection.
        Dim original As Dictionary(Of String, String) = DatabaseConnection.ReadSettings()
        Try
            Dim dlg As Object = Open("frmDatabaseSettings")
            dlg.Show()
            ' The dialog opens showing the site's current settings.
            Assert.Equal(original("Database"), Ctl(dlg, "txtDatabase").Text)
            Assert.Equal(original("Port"), Ctl(dlg, "txtPort").Text)
            Assert.Equal({"Connection Successful."}, Answering(Sub() Handle(dlg, "btnTest_Click")))
            ' Port 1 makes the connection test fail. The failure text is not fixed, so the next
            ' line checks only that one message appeared and that it was not the success text.
            Ctl(dlg, "txtPort").Text = "1"
            Assert.NotEqual("Connection Successful.", Answering(Sub() Handle(dlg, "btnTest_Click")).Single())
            Assert.Equal({"Database Settings Saved Successfully."}, Answering(Sub() Handle(dlg, "btnSave_Click")))
            Assert.Equal("1", DatabaseConnection.ReadSettings()("Port"))
            ' The password was never typed into the dialog, yet saving keeps it.
            Assert.Equal(original("Password"), DatabaseConnection.ReadSettings()("Password"))
        Finally
            DatabaseConnection.SaveSettings(original)
        End Try
    End Sub

    <Fact>
    Public Sub DevicesWindowListsWithStatusAddsEditsAndDeletes()
        Dim locationId As String = TestLocationId("DT-LOC")
        Dim devices As Object = Open("frmDevices")
        devices.Show()
        ' The Add menu opens frmDevice as a dialog. Submit fills its fields in that dialog's own
        ' loop, and the returned list holds only the success message.
        Assert.Equal({"Device Added Successfully"}, Answering(Sub() Handle(devices, "AddToolStripMenuItem_Click"), Submit("frmDevice", Sub(d)
                                                                                                                                        Ctl(d, "txtDeviceName").Text = "Desk Test Gate"
                                                                                                                                        Ctl(d, "txtSerialNumber").Text = "DT-001"
                                                                                                                                        Ctl(d, "drpLocation").SelectedValue = locationId
                                                                                                                                    End Sub)))
        ' LastPing is set directly in the database so the window's Status column has a fresh ping
        ' to show as online.
        DatabaseConnection.Execute("UPDATE devices SET LastPing = NOW() WHERE SerialNumber = 'DT-001'")
        ' Button1_Click runs the search. The name filter "Desk Test" matches "Desk Test Gate", and
        ' the single-row check shows it matches nothing else.
        Ctl(devices, "txtDeviceName").Text = "Desk Test"
        Handle(devices, "Button1_Click")
        Dim grid As Object = Ctl(devices, "Dg_Devices")
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal("DT-LOC", grid.Rows(0).Cells("Location").Value)
        ' The direction was never set in the dialog, so INOUT is the value a new device gets.
        Assert.Equal("INOUT", grid.Rows(0).Cells("DeviceDirection").Value)
        Assert.Equal("online", grid.Rows(0).Cells("Status").Value)

        SelectRow(grid, "SerialNumber", "DT-001")
        Assert.Equal({"Device Updated Successfully"}, Answering(Sub() Handle(devices, "EditToolStripMenuItem_Click"), Submit("frmDevice", Sub(d)
                                                                                                                                           ' The edit dialog must load the device's saved
                                                                                                                                           ' location into the drop-down before anything is
                                                                                                                                           ' changed.
                                                                                                                                           Assert.Equal(locationId, CStr(Ctl(d, "drpLocation").SelectedValue))
                                                                                                                                           Ctl(d, "txtDeviceName").Text = "Desk Test Door"
                                                                                                                                       End Sub)))
        ' A ping one hour old must show as offline.
        DatabaseConnection.Execute("UPDATE devices SET LastPing = NOW() - INTERVAL 1 HOUR WHERE SerialNumber = 'DT-001'")
        Handle(devices, "Button1_Click")
        ' The renamed "Desk Test Door" still matches the "Desk Test" filter, so the same row is
        ' read again.
        Assert.Equal("Desk Test Door", grid.Rows(0).Cells("DeviceName").Value)
        Assert.Equal("offline", grid.Rows(0).Cells("Status").Value)

        SelectRow(grid, "SerialNumber", "DT-001")
        Assert.Equal({"Device deleted successfully."}, Answering(Sub() Handle(devices, "DeleteToolStripMenuItem_Click"), Submit("frmDevice", Sub(d)
                                                                                                                                             End Sub)))
        ' After the delete the list is refreshed without a new search, and the filtered device is
        ' gone.
        Assert.Equal(0, grid.Rows.Count)
        devices.Close()
    End Sub

    <Fact>
    Public Sub LocationsWindowListsAddsEditsAndDeletes()
        Dim locations As Object = Open("frmLocations")
        locations.Show()
        ' A location added through the dialog appears in the list without any search being run.
        Assert.Equal({"Location Added Successfully."}, Answering(Sub() Handle(locations, "AddToolStripMenuItem_Click"), Submit("frmLocation", Sub(d)
                                                                                                                                             Ctl(d, "txtCode").Text = "DT-L2"
                                                                                                                                             Ctl(d, "txtDescription").Text = "Second site"
                                                                                                                                         End Sub)))
        Dim grid As Object = Ctl(locations, "dgLocations")
        SelectRow(grid, "Code", "DT-L2")
        Assert.Equal("Second site", grid.SelectedRows(0).Cells("Description").Value)
        ' Only the description is changed. The code stays DT-L2, so the same row can be selected
        ' again.
        Assert.Equal({"Location Updated Successfully."}, Answering(Sub() Handle(locations, "EditToolStripMenuItem_Click"), Submit("frmLocation", Sub(d) Ctl(d, "txtDescription").Text = "Branch")))
        SelectRow(grid, "Code", "DT-L2")
        Assert.Equal("Branch", grid.SelectedRows(0).Cells("Description").Value)
        Assert.Equal({"Location Deleted Successfully."}, Answering(Sub() Handle(locations, "DeleteToolStripMenuItem_Click"), Submit("frmLocation", Sub(d)
                                                                                                                                                 End Sub)))
        ' After the delete, no row has the code, so SelectRow leaves the selection empty.
        SelectRow(grid, "Code", "DT-L2")
        Assert.Equal(0, grid.SelectedRows.Count)
        locations.Close()
    End Sub

    <Fact>
    Public Sub EmployeesWindowListsFiltersAddsEditsAndDeletes()
        Dim locationId As String = TestLocationId("DT-LOC")
        Dim employees As Object = Open("frmEmployees")
        employees.Show()
        ' frmEmployee is filled with a code, name, card number, home location and one access
        ' location.
        Assert.Equal({"Employee Added Successfully"}, Answering(Sub() Handle(employees, "AddToolStripMenuItem_Click_1"), Submit("frmEmployee", Sub(d)
                                                                                                                                             Ctl(d, "txtEmployeeCode").Text = "DT-E1"
                                                                                                                                             Ctl(d, "txtEmployeeName").Text = "Desk Tester"
                                                                                                                                             Ctl(d, "txtCardNumber").Text = "4711"
                                                                                                                                             Ctl(d, "drpLocation").SelectedValue = locationId
                                                                                                                                             ' FindStringExact finds the index of the DT-LOC
                                                                                                                                             ' entry in the multi-select list, and SetSelected
                                                                                                                                             ' picks just that entry.
                                                                                                                                             Ctl(d, "lstLocations").SetSelected(Ctl(d, "lstLocations").FindStringExact("DT-LOC"), True)
                                                                                                                                         End Sub)))
        ' The code box "DT-E" and the location box together narrow the list to the one employee
        ' added above.
        Ctl(employees, "txtCode").Text = "DT-E"
        Ctl(employees, "txtLocation").Text = "DT-LOC"
        Handle(employees, "Button1_Click")
        Dim grid As Object = Ctl(employees, "Dg_Employees")
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal("Desk Tester", grid.Rows(0).Cells("EmployeeName").Value)
        ' No role was chosen in the dialog, so "Normal User" is the role a new employee gets.
        Assert.Equal("Normal User", grid.Rows(0).Cells("Role").Value)
        ' A paint fills Access Locations once; painting again sets no value, which would repaint the row without end.
        grid.Refresh()
        ' After one paint the cell holds the location codes, padded to this exact text.
        Assert.Equal("DT-LOC.........", grid.Rows(0).Cells("AccessLocations").Value)
        Dim changes As Integer = 0
        Dim counting As EventHandler = Sub(s, e) changes += 1
        Dim valueChanged As EventInfo = grid.GetType().GetEvent("CellValueChanged")
        ' The event's handler type is not known at compile time. CreateDelegate rebinds the
        ' EventHandler lambda to that type; its EventArgs parameter accepts the grid's own event
        ' arguments.
        valueChanged.AddEventHandler(grid, [Delegate].CreateDelegate(valueChanged.EventHandlerType, counting.Target, counting.Method))
        grid.Refresh()
        ' No CellValueChanged events during the second paint shows that a paint which changes
        ' nothing sets no cell value.
        Assert.Equal(0, changes)

        SelectRow(grid, "EmployeeCode", "DT-E1")
        Assert.Equal({"Employee Updated Successfully"}, Answering(Sub() Handle(employees, "EditToolStripMenuItem_Click"), Submit("frmEmployee", Sub(d)
                                                                                                                                              ' The edit dialog must load the saved card number,
                                                                                                                                              ' home location and exactly one access location.
                                                                                                                                              Assert.Equal("4711", Ctl(d, "txtCardNumber").Text)
                                                                                                                                              Assert.Equal(locationId, CStr(Ctl(d, "drpLocation").SelectedValue))
                                                                                                                                              Assert.Equal(1, Ctl(d, "lstLocations").SelectedItems.Count)
                                                                                                                                              Ctl(d, "txtEmployeeName").Text = "Desk Tester Two"
                                                                                                                                              ' The role is chosen by setting the combo box's
                                                                                                                                              ' Text.
                                                                                                                                              Ctl(d, "drpDeviceRole").Text = "Admin User"
                                                                                                                                          End Sub)))
        ' The edited values are read from the first row without a new search, so the list is
        ' refreshed after the edit.
        Assert.Equal("Desk Tester Two", grid.Rows(0).Cells("EmployeeName").Value)
        Assert.Equal("Admin User", grid.Rows(0).Cells("Role").Value)
        Ctl(employees, "txtName").Text = "Nobody"
        Handle(employees, "Button1_Click")
        Assert.Equal(0, grid.Rows.Count)
        ' Brackets and an asterisk in the name box must not act as a pattern that matches "Desk
        ' Tester Two".
        Ctl(employees, "txtName").Text = "Tester [Two]*"
        Handle(employees, "Button1_Click")
        Assert.Equal(0, grid.Rows.Count)

        ' The name filter is cleared so the employee is listed again before it is deleted.
        Ctl(employees, "txtName").Text = ""
        Handle(employees, "Button1_Click")
        SelectRow(grid, "EmployeeCode", "DT-E1")
        Assert.Equal({"Employee deleted successfully."}, Answering(Sub() Handle(employees, "DeleteToolStripMenuItem_Click_1"), Submit("frmEmployee", Sub(d)
                                                                                                                                                  End Sub)))
        Assert.Equal(0, grid.Rows.Count)
        employees.Close()
    End Sub

    <Fact>
    Public Sub PunchLogsWindowListsThePunchesOfTheChosenDays()
        Dim err As New Data.Common.ErrorObj()
        ' The device and employee are added through the library, not the forms. The same err
        ' collects errors from both calls and is checked once after them.
        Manage.DeviceManagement.AddUpdateDevice(New Data.Master.Device With {.DeviceName = "Desk Log Gate", .SerialNumber = "DT-P01", .DeviceDirection = "INOUT"}, "", "", err, False)
        Manage.EmployeeManagement.AddUpdateEmployee(New Data.Master.Employee With {.EmployeeCode = "DT-E9", .EmployeeName = "Log Tester"}, False, "", "", err, False)
        Assert.Equal("", err.Message)
        Dim deviceId As Object = DatabaseConnection.Scalar("SELECT DeviceId FROM devices WHERE SerialNumber = 'DT-P01'")
        ' One punch is made at 09:00 today and a second one exactly a year before it. This shows
        ' which days the window lists.
        Dim today As Date = Date.Today.AddHours(9)
        Dim lastYear As Date = today.AddYears(-1)
        For Each punch As Date In {today, lastYear}
            ' INSERT IGNORE lets a row left over from an earlier run be skipped instead of
            ' failing. @p1 is used for both LogDate and DownloadDate.
            DatabaseConnection.Execute("INSERT IGNORE INTO devicelogs (DeviceId, EmployeeCode, LogDate, DownloadDate, Direction) VALUES (@p0, 'DT-E9', @p1, @p1, 'IN')", deviceId, punch)
        Next
        Try
            Dim logs As Object = Open("frmPunchLogs")
            logs.Show()
            Ctl(logs, "txtCode").Text = "DT-E9"
            Handle(logs, "Button1_Click")
            Dim grid As Object = Ctl(logs, "Dg_PunnchLogs")
            ' With only the code set, the window lists today's punch and not last year's.
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal(today, grid.Rows(0).Cells("LogDate").Value)
            Assert.Equal("Log Tester", grid.Rows(0).Cells("EmployeeName").Value)
            ' The punch was stored with direction IN, but the column shows INOUT, which is the
            ' device's direction.
            Assert.Equal("INOUT", grid.Rows(0).Cells("Direction").Value)
            ' An asterisk in the code is not a wildcard, so "DT*E9" matches nothing.
            Ctl(logs, "txtCode").Text = "DT*E9"
            Handle(logs, "Button1_Click")
            Assert.Equal(0, grid.Rows.Count)
            Ctl(logs, "txtCode").Text = "DT-E9"

            ' From-day, to-day, month and year all point to last year's punch date, so only that
            ' one punch is listed.
            Ctl(logs, "drpFromDate").Text = lastYear.Day.ToString()
            Ctl(logs, "drpToDate").Text = lastYear.Day.ToString()
            Ctl(logs, "drpMonth").Text = lastYear.Month.ToString()
            Ctl(logs, "txtYear").Text = lastYear.Year.ToString()
            Handle(logs, "Button1_Click")
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal(lastYear, grid.Rows(0).Cells("LogDate").Value)
            logs.Close()
        Finally
            ' The rows made by this test are removed even on failure. The logs are deleted before
            ' the device and the employee.
            DatabaseConnection.Execute("DELETE FROM devicelogs WHERE EmployeeCode = 'DT-E9'")
            Manage.DeviceManagement.DeleteDeviceById(CInt(deviceId), err)
            Manage.EmployeeManagement.DeleteEmployee("DT-E9", "", "", err, False)
        End Try
    End Sub

    <Fact>
    Public Sub MainWindowSignsInThenTilesCascadesArrangesAndClosesAllWindows()
        File.Delete(LoginFile)
        Dim main As Object = Open("frmMain")
        ' Showing the main window opens frmLogin. With the login file deleted, pressing Login with
        ' the pre-filled values signs in.
        Answering(Sub() main.Show(), Sub(d) If d.Name = "frmLogin" Then Handle(d, "btn_Login_Click"))
        ' After sign-in the devices window is the only MDI child.
        Assert.Equal({"frmDevices"}, CType(main.MdiChildren, IEnumerable).Cast(Of Object)().Select(Function(c) CStr(c.Name)))
        Handle(main, "EmployeesToolStripMenuItem_Click")
        Handle(main, "PunchLogsToolStripMenuItem_Click")
        Dim children As Func(Of List(Of Object)) = Function() CType(main.MdiChildren, IEnumerable).Cast(Of Object)().ToList()
        Assert.Equal(3, children().Count)

        ' Tiling vertically puts the three children side by side: three different Left values and
        ' one shared Top. Tiling horizontally at 327 does the reverse.
        Handle(main, "TileVerticalToolStripMenuItem_Click")
        Assert.Equal(3, children().Select(Function(c) CInt(c.Left)).Distinct().Count())
        Assert.Single(children().Select(Function(c) CInt(c.Top)).Distinct())
        Handle(main, "TileHorizontalToolStripMenuItem_Click")
        Assert.Equal(3, children().Select(Function(c) CInt(c.Top)).Distinct().Count())
        Assert.Single(children().Select(Function(c) CInt(c.Left)).Distinct())
        ' Cascading offsets each child both down and across, so Left and Top each take three
        ' values.
        Handle(main, "CascadeToolStripMenuItem_Click")
        Assert.Equal(3, children().Select(Function(c) CInt(c.Left)).Distinct().Count())
        Assert.Equal(3, children().Select(Function(c) CInt(c.Top)).Distinct().Count())
        For Each child As Object In children()
            child.WindowState = 1 ' Minimized
        Next
        ' Arranging icons lines up the minimized children in a row, so each has its own Left.
        Handle(main, "ArrangeIconsToolStripMenuItem_Click")
        Assert.Equal(3, children().Select(Function(c) CInt(c.Left)).Distinct().Count())

        Handle(main, "CloseAllToolStripMenuItem_Click")
        Assert.Empty(children())
        ' The main window is disposed, not closed. The file written by this sign-in is then
        ' removed so later tests start from the defaults.
        main.Dispose()
        File.Delete(LoginFile)
    End Sub
End Class
