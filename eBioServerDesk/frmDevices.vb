' Shows the device list in a grid, with an online or offline status worked out from each device's
' last ping. It also opens a device dialog to add, edit or delete a device. PopulateDataGrid
' fetches the devices, applies the name and location text filters, sets a Status for each row,
' drops rows that do not match the status dropdown, and binds the result. DataBindingComplete then
' colours the Status cells. Each menu handler prepares a frmDevice, fills its locations through
' LoadLocations, shows it modally, disposes it and reloads the grid; Edit and Delete first copy
' the selected row into the dialog through LoadForm.
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage

Public Class frmDevices

    Private isDataGridFormatted As Boolean = False

    Private Sub frmDevices_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The all-devices text contains neither "online" nor "offline", so the first load keeps
        ' every row whatever its status.
        drpStatus.Text = "-- All Devices --"
        PopulateDataGrid()
    End Sub

    Public Sub PopulateDataGrid()
        isDataGridFormatted = False
        Dim objErrorObj As ErrorObj
        Dim LevelCodeList As String
        Dim objTable As DataTable
        Dim dvLoadDevices As New DataView
        objErrorObj = New ErrorObj
        LevelCodeList = ""

        ' Failure comes back through objErrorObj.Message. A non-empty message stops the reload
        ' before the grid is rebound, so the earlier data stays on screen.
        DeviceManagement.GetDevices(dvLoadDevices, "0", "", "", objErrorObj)
        If objErrorObj.Message <> "" Then
            MessageBox.Show(objErrorObj.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' With generation off, only the grid's own columns, bound by name, show data from the
        ' table.
        Dg_Devices.AutoGenerateColumns = False

        ' Single quotes are stripped and wildcard and bracket characters are enclosed in brackets
        ' so the text cannot break the RowFilter expression. An empty
        ' box gives '%%', which keeps every row.
        dvLoadDevices.RowFilter = "DeviceName like '%" & EscapeLikeValue(txtDeviceName.Text.Replace("'", "")) & "%' and Location like '%" & EscapeLikeValue(txtLocation.Text.Replace("'", "")) & "%'"
        objTable = dvLoadDevices.ToTable
        ' Status exists only on this copied table and is filled row by row below.
        objTable.Columns.Add("Status")
        Dim toRemoveRows = New List(Of DataRow)()
        For Each dr As DataRow In objTable.Rows
            ' A null or unparsable LastPing keeps this 1900 default, so that device always counts
            ' as offline.
            Dim recentDate As DateTime = CDate("1900-01-01")
            Try

                Try
                    recentDate = CDate(dr.Item("LastPing"))
                Catch ex As Exception

                End Try


                ' More than 300 seconds since the last ping means offline. A ping 301 seconds ago
                ' gives offline, and one 300 seconds ago gives online. The formatted Now drops
                ' fractions of a second.
                If DateDiff(DateInterval.Second, recentDate, CDate(Now.ToString("dd-MMM-yyyy HH:mm:ss"))) > 300 Then

                    ' When the filter asks for online devices, offline rows are queued for removal
                    ' instead of being labelled.
                    If drpStatus.Text.ToLower.Contains("online") Then
                        toRemoveRows.Add(dr)

                    Else
                        dr.Item("Status") = "offline"
                    End If
                Else
                    If drpStatus.Text.ToLower.Contains("offline") Then
                        toRemoveRows.Add(dr)
                    Else
                        dr.Item("Status") = "online"
                    End If
                End If

            Catch ex As Exception

            End Try
        Next

        ' Rows are removed only after the loop, because removing them during the For Each over
        ' objTable.Rows would break that enumeration.
        For Each rd In toRemoveRows
            objTable.Rows.Remove(rd)
        Next

        Dg_Devices.DataSource = objTable

    End Sub

    Private Function EscapeLikeValue(value As String) As String
        ' For example, "50%" becomes "50[%]" and "[" becomes "[[]", so LIKE matches these
        ' characters literally.
        Return System.Text.RegularExpressions.Regex.Replace(value, "[\[\]*%]", "[$0]")
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ''''''' filtering '''''''''''''''''
        PopulateDataGrid()
    End Sub

    Private Sub AddToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToolStripMenuItem.Click
        ' The values set here are the same defaults that LoadForm applies before it copies a row.
        ' Id "0" goes with an editable serial number.
        Dim objfrmDevice As New frmDevice
        objfrmDevice.btnSubmit.Text = "Add"
        objfrmDevice.Text = "Add Device"
        objfrmDevice.Id = "0"
        objfrmDevice.txtSerialNumber.Enabled = True
        objfrmDevice.drpDirection.Text = "INOUT"
        objfrmDevice.drpIsAttendanceDevice.Text = "No"
        objfrmDevice.drpDeviceType.Text = "Non AI"
        LoadLocations(objfrmDevice)
        objfrmDevice.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' before the grid reloads.
        objfrmDevice.Dispose()
        PopulateDataGrid()
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        Dim objfrmDevice As New frmDevice
        objfrmDevice.btnSubmit.Text = "Edit"
        objfrmDevice.Text = "Edit Device"
        ' The serial number can be changed only when adding a device.
        objfrmDevice.txtSerialNumber.Enabled = False
        LoadLocations(objfrmDevice)
        LoadForm(objfrmDevice)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim objfrmDevice As New frmDevice
        objfrmDevice.btnSubmit.Text = "Delete"
        objfrmDevice.Text = "Delete Device"
        objfrmDevice.txtSerialNumber.Enabled = False
        LoadLocations(objfrmDevice)
        LoadForm(objfrmDevice)
    End Sub

    Private Sub LoadForm(objfrmDevice As frmDevice)
        ' Every read below takes its row from SelectedCells(0).RowIndex, so a selection is
        ' required first.
        If Dg_Devices.SelectedRows.Count = 0 Then
            MessageBox.Show("Please Select the Record", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        objfrmDevice.Id = Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("DeviceId").Value

        ' Each field has its own Try, so a missing column or a null value leaves that one field
        ' blank and the rest still load.
        Try
            objfrmDevice.txtSerialNumber.Text = Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("SerialNumber").Value
        Catch ex As Exception

        End Try
        Try
            objfrmDevice.txtDeviceName.Text = Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("DeviceName").Value
        Catch ex As Exception

        End Try
        Try
            objfrmDevice.txtTimeZone.Text = Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("TimeZone").Value
        Catch ex As Exception

        End Try
        Try
            objfrmDevice.txtActivationCode.Text = Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("ActivationCode").Value
        Catch ex As Exception

        End Try
        ' These defaults are set first, so a failed or unmatched read below leaves them in place.
        objfrmDevice.drpDirection.Text = "INOUT"
        objfrmDevice.drpIsAttendanceDevice.Text = "No"
        objfrmDevice.drpDeviceType.Text = "Non AI"

        Try
            objfrmDevice.drpDirection.Text = Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("DeviceDirection").Value
        Catch ex As Exception

        End Try
        Try
            ' Only "1" gives Yes, and any other value keeps No.
            If Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("IsAttendanceDevice").Value = "1" Then
                objfrmDevice.drpIsAttendanceDevice.Text = "Yes"
            End If
        Catch ex As Exception

        End Try
        Try
            If Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("DeviceType").Value = "AI" Then
                objfrmDevice.drpDeviceType.Text = "AI Device"
            End If
        Catch ex As Exception

        End Try

        Try
            ' This matches against the Id values, because LoadLocations set Id as the ValueMember.
            objfrmDevice.drpLocation.SelectedValue = Dg_Devices.Rows(Dg_Devices.SelectedCells(0).RowIndex).Cells("LocationId").Value
        Catch ex As Exception

        End Try


        objfrmDevice.ShowDialog()
        objfrmDevice.Dispose()
        PopulateDataGrid()

        ' After the reload the grid is searched for the dialog's Id so the same device can be
        ' reselected. Index 0 also serves as the not-found value, so a match on the first row sets
        ' no selection.
        Dim selectedRow As Int32 = 0
        For Each r As DataGridViewRow In Dg_Devices.Rows
            If objfrmDevice.Id = r.Cells("DeviceId").Value Then
                selectedRow = r.Index
            End If
        Next

        If selectedRow <> 0 Then
            Dg_Devices.Rows(selectedRow).Selected = True
        End If

    End Sub

    Private Sub LoadLocations(objfrmDevice As frmDevice)
        Dim objErrorObj As New ErrorObj
        Dim objTable As New DataTable
        ' The placeholder row with Id 0 is added after the fetch and is selected by default.
        Call LocationManagement.GetLocationsByUserId(objTable, "", "", objErrorObj, " asc")
        Dim row As DataRow
        row = objTable.NewRow()
        row("Id") = "0"
        row("Code") = "-- Select Location --"
        objTable.Rows.Add(row)
        ' When the fetch reports an error, the dropdown is left unbound.
        If objErrorObj.Message = "" Then
            objfrmDevice.drpLocation.DisplayMember = "Code"
            objfrmDevice.drpLocation.ValueMember = "Id"
            objfrmDevice.drpLocation.DataSource = objTable
            objfrmDevice.drpLocation.SelectedValue = "0"
        End If



    End Sub

    Private Sub Dg_Devices_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles Dg_Devices.DataBindingComplete
        For Each row As DataGridViewRow In sender.Rows
            ' Any Status other than "online", including an empty one, is coloured red.
            If row.Cells("Status").Value = "online" Then
                row.Cells("Status").Style.BackColor = Color.Green
            Else
                row.Cells("Status").Style.BackColor = Color.Red
            End If
        Next
    End Sub
End Class
