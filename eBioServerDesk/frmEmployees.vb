' Shows employees in a grid filtered by code, name and location text, and opens the employee
' dialog to add, edit or delete a record. PopulateDataGrid loads every employee into a DataView,
' filters it with LIKE patterns from the three text boxes and binds a copy to the grid. It runs on
' load, on Button1, and after each dialog closes. Before the dialog is shown, LoadDropDowns binds
' its location and verification lists, and for edit or delete LoadForm copies the selected row
' into it. Once the dialog closes, LoadForm reloads the grid and reselects that employee by id.
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common

Public Class frmEmployees

    Private Sub frmEmployees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateDataGrid()
    End Sub

    ''' <summary>
    ''' If the fetch reports an error message, it is shown and the grid keeps its previous contents.
    ''' Quotes are stripped from each box so they cannot end the filter string, and LIKE wildcards
    ''' are escaped so they match literally. An empty box gives '%%', which matches any value.
    ''' </summary>
    Public Sub PopulateDataGrid()

        Dim Locations As String
        Dim dt As DataView = New DataView()
        Dim errObj As ErrorObj = New ErrorObj
        Locations = ""
        EmployeeManagement.GetEmployeeDetailsWithFilterExperession(dt, "0", "", "", errObj, " asc")
        If errObj.Message <> "" Then
            MessageBox.Show(errObj.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dg_Employees.AutoGenerateColumns = False

        dt.RowFilter = "EmployeeCode like '%" & _
                      EscapeLikeValue(txtCode.Text.Replace("'", "")) & _
                      "%' and EmployeeName like '%" & _
                      EscapeLikeValue(txtName.Text.Replace("'", "")) & _
                      "%' and Location like '%" & _
                      EscapeLikeValue(txtLocation.Text.Replace("'", "")) & _
                      "%'"

        ' ToTable copies only the rows that pass the filter, so the grid holds a snapshot and
        ' changing the text boxes has no effect until this method runs again.
        Dg_Employees.DataSource = dt.ToTable()


    End Sub

    ''' <summary>
    ''' Wraps each *, %, [ and ] in brackets so DataView LIKE treats it as a literal; $0 is the
    ''' whole match. For example, "50%" becomes "50[%]" and "a]b" becomes "a[]]b".
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(value, "[\[\]*%]", "[$0]")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PopulateDataGrid()
    End Sub

    Private Sub Dg_Employees_RowPrePaint(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) _
                                        Handles Dg_Employees.RowPrePaint
        ' Any exception while building the text is ignored so the row still paints.
        Try
            ' AccessLocations has no DataPropertyName and is filled here when a row is painted; it is
            ' set only when its text differs, since setting it repaints the row. Padding with dots and
            ' cutting to 15 characters always gives 15 characters: "HQ" becomes "HQ" plus 13 dots, and
            ' longer text is truncated.
            Dim AccessLocationsText As String = (Dg_Employees.Rows(e.RowIndex).Cells("Location").Value & "....................").Substring(0, 15)
            If Not AccessLocationsText.Equals(Me.Dg_Employees.Rows(e.RowIndex).Cells("AccessLocations").Value) Then Me.Dg_Employees.Rows(e.RowIndex).Cells("AccessLocations").Value = AccessLocationsText
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Id "0" is what this form passes for a new employee. LoadDropDowns must run before
    ''' drpVerificationType.SelectedValue is set, because a SelectedValue only takes effect once the
    ''' list has a data source. The dialog is modal, so the grid is refreshed only after it closes.
    ''' </summary>
    Private Sub AddToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click
        Dim objfrmEmployee As frmEmployee
        objfrmEmployee = New frmEmployee
        objfrmEmployee.btnSubmit.Text = "Add"
        objfrmEmployee.Text = "Add Employee"
        objfrmEmployee.Id = "0"
        objfrmEmployee.txtEmployeeCode.Enabled = True
        objfrmEmployee.drpDeviceRole.Text = "Normal User"
        LoadDropDowns(objfrmEmployee)
        objfrmEmployee.drpVerificationType.SelectedValue = "0"
        objfrmEmployee.txtGroupId.Text = "1"
        objfrmEmployee.txtExpiryFrom.Text = "2000-01-01"
        objfrmEmployee.txtExpiryTo.Text = "3000-01-01"
        objfrmEmployee.ShowDialog()
        objfrmEmployee.Dispose()
        PopulateDataGrid()
    End Sub

    ''' <summary>
    ''' Edit and Delete set up the dialog the same way and differ only in the button text and
    ''' caption. The employee code box is disabled in both.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click

        Dim objfrmEmployee As frmEmployee
        objfrmEmployee = New frmEmployee
        objfrmEmployee.btnSubmit.Text = "Edit"
        objfrmEmployee.Text = "Edit Employee"
        objfrmEmployee.txtEmployeeCode.Enabled = False
        LoadDropDowns(objfrmEmployee)
        LoadForm(objfrmEmployee)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim objfrmEmployee As frmEmployee
        objfrmEmployee = New frmEmployee
        objfrmEmployee.btnSubmit.Text = "Delete"
        objfrmEmployee.Text = "Delete Employee"
        objfrmEmployee.txtEmployeeCode.Enabled = False
        LoadDropDowns(objfrmEmployee)
        LoadForm(objfrmEmployee)
    End Sub

    ''' <summary>
    ''' Needs a selected row; all values come from the row of the first selected cell. Each cell is
    ''' copied in its own Try, so a missing column or a value that cannot be assigned leaves the
    ''' field empty or at the default set below.
    ''' </summary>
    Private Sub LoadForm(ByVal objfrmEmployee As frmEmployee)
        Dim LocationArray As String()
        Dim i As Int32
        Dim nIndex As Int32

        If Me.Dg_Employees.SelectedRows.Count = 0 Then
            MessageBox.Show("Please Select the Record", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        objfrmEmployee.Id = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("EmployeeId").Value

        Try
            objfrmEmployee.txtEmployeeName.Text = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("EmployeeName").Value
        Catch ex As Exception

        End Try

        Try
            objfrmEmployee.txtEmployeeCode.Text = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("EmployeeCode").Value
        Catch ex As Exception

        End Try

        ' These defaults are the same as for Add and stay in place for any cell below that fails
        ' to copy.
        objfrmEmployee.drpDeviceRole.Text = "Normal User"
        objfrmEmployee.drpVerificationType.SelectedValue = "0"
        objfrmEmployee.txtGroupId.Text = "1"
        objfrmEmployee.txtExpiryFrom.Text = "2000-01-01"
        objfrmEmployee.txtExpiryTo.Text = "3000-01-01"

        Try
            objfrmEmployee.drpDeviceRole.Text = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("Role").Value
        Catch ex As Exception

        End Try

        Try
            objfrmEmployee.txtCardNumber.Text = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("EmployeeRFIDNumber").Value
        Catch ex As Exception

        End Try

        Try
            objfrmEmployee.drpVerificationType.SelectedValue = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("VerificationType").Value
        Catch ex As Exception

        End Try

        Try
            objfrmEmployee.txtGroupId.Text = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("GroupId").Value
        Catch ex As Exception

        End Try

        Try
            objfrmEmployee.txtExpiryFrom.Text = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("ExpiryFrom").Value
        Catch ex As Exception

        End Try

        Try
            objfrmEmployee.txtExpiryTo.Text = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("ExpiryTo").Value
        Catch ex As Exception

        End Try

        Try
            objfrmEmployee.drpLocation.SelectedValue = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("AttendanceLocationId").Value
        Catch ex As Exception

        End Try

        ' Location holds a comma-separated list, e.g. "HQ,Plant" gives "HQ" and "Plant". Each part
        ' is selected in lstLocations by exact, case-insensitive text; a part with no matching
        ' entry, such as " Plant" with a leading space, is skipped.
        Try
            LocationArray = Me.Dg_Employees.Rows.Item(Me.Dg_Employees.SelectedCells(0).RowIndex).Cells("Location").Value.ToString.Split(","c)
        Catch ex As Exception

        End Try

        i = 0
        objfrmEmployee.lstLocations.SelectedItems.Clear()

        While i < LocationArray.Length

            nIndex = objfrmEmployee.lstLocations.FindStringExact(LocationArray(i))

            If nIndex > -1 Then
                objfrmEmployee.lstLocations.SetSelected(nIndex, True)
            End If
            i = i + 1
        End While
        ' After the dialog closes, the grid is rebuilt and the row whose EmployeeId equals the
        ' dialog's Id is looked for, so the same employee stays selected.
        objfrmEmployee.ShowDialog()
        objfrmEmployee.Dispose()
        PopulateDataGrid()
        Dim nTempRowIndex As Int32
        Dim row As DataGridViewRow
        nTempRowIndex = 0

        For Each row In Dg_Employees.Rows
            If objfrmEmployee.Id = row.Cells("EmployeeId").Value Then
                nTempRowIndex = row.Index
            End If

        Next

        ' nTempRowIndex stays 0 when no id matches; a match on the first row also leaves it 0, and
        ' in both cases no selection is set here.
        If nTempRowIndex <> 0 Then
            Dg_Employees.Rows(nTempRowIndex).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Fetches locations twice into separate tables. The multi-select list gets a plain table, and
    ''' the drop-down gets one with an extra "-- Select Location --" row with Id "0", so the
    ''' placeholder never shows in the list. The same ErrorObj is passed to every call, and the
    ''' checks below only read its message.
    ''' </summary>
    Private Sub LoadDropDowns(ByVal objfrmEmployee As frmEmployee)
        Dim objErrObj As ErrorObj
        Dim objLocDt As DataTable
        Dim objLocDtLicense As DataTable
        Dim dt As DataTable
        Dim row As DataRow

        objErrObj = New ErrorObj
        objLocDt = New DataTable
        objLocDtLicense = New DataTable
        dt = New DataTable

        LocationManagement.GetLocationsByUserId(objLocDt, "", "", objErrObj, " asc")

        LocationManagement.GetLocationsByUserId(objLocDtLicense, "", "", objErrObj, " asc")

        objfrmEmployee.lstLocations.DisplayMember = "Code"
        objfrmEmployee.lstLocations.ValueMember = "Code"

        ' The list is bound whether or not the fetch set an error message, and its automatic first
        ' selection is cleared so LoadForm starts from nothing selected.
        objfrmEmployee.lstLocations.DataSource = objLocDtLicense
        objfrmEmployee.lstLocations.SelectedItems.Clear()

        row = objLocDt.NewRow
        row("Id") = "0"
        row("Code") = "-- Select Location --"
        objLocDt.Rows.Add(row)

        ' The placeholder row is appended after the fetched rows, and SelectedValue "0" selects it
        ' as the starting value.
        If objErrObj.Message = "" Then
            objfrmEmployee.drpLocation.DisplayMember = "Code"
            objfrmEmployee.drpLocation.ValueMember = "Id"
            objfrmEmployee.drpLocation.DataSource = objLocDt
            objfrmEmployee.drpLocation.SelectedValue = "0"
        End If

        VerificationTypesManagement.GetVerificationTypes(dt, objErrObj, " asc")

        ' SelectedValue "0" selects the verification type whose Code is "0", which matches the
        ' default that Add and LoadForm use.
        If objErrObj.Message = "" Then
            objfrmEmployee.drpVerificationType.DisplayMember = "Name"
            objfrmEmployee.drpVerificationType.ValueMember = "Code"
            objfrmEmployee.drpVerificationType.DataSource = dt
            objfrmEmployee.drpVerificationType.SelectedValue = "0"
        End If
    End Sub

End Class
