Imports eBioServerLibrary

''' <summary>Add, edit or delete one employee; frmEmployees fills the controls and Id before showing it.</summary>
Public Class frmEmployee
    Public Id As String '-- Current employee Id

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        ' As in frmDevice, only the caption "Delete" deletes; any other caption saves.
        Dim objError As New Data.Common.ErrorObj
        If btnSubmit.Text = "Delete" Then
            Manage.EmployeeManagement.DeleteEmployee(Trim(txtEmployeeCode.Text), "", "", objError, False)
            If objError.Message <> "" Then
                MessageBox.Show(objError.Message)
            Else
                MessageBox.Show("Employee deleted successfully.")
                Me.Close()
            End If
            Exit Sub
        End If

        Dim objEmployee As New Data.Master.Employee
        objEmployee.EmployeeId = Id
        objEmployee.EmployeeCode = Trim(txtEmployeeCode.Text).Replace("'", "")
        objEmployee.EmployeeName = Trim(txtEmployeeName.Text).Replace("'", "")
        objEmployee.EmployeeRFIDNumber = Trim(txtCardNumber.Text).Replace("'", "")
        objEmployee.Role = drpDeviceRole.Text
        objEmployee.VerificationType = drpVerificationType.SelectedValue
        objEmployee.GroupId = Trim(txtGroupId.Text).Replace("'", "")
        objEmployee.ExpiryFrom = Trim(txtExpiryFrom.Text)
        objEmployee.ExpiryTo = Trim(txtExpiryTo.Text)
        objEmployee.AttendanceLocationId = drpLocation.SelectedValue
        ' The access locations are kept as their Codes, comma-separated, as frmEmployees reads them.
        Dim codes As New List(Of String)
        For Each item As Object In lstLocations.SelectedItems
            codes.Add(lstLocations.GetItemText(item))
        Next
        objEmployee.Location = String.Join(",", codes)

        Manage.EmployeeManagement.AddUpdateEmployee(objEmployee, False, "", "", objError, False)
        If objError.Message = "" Then
            MessageBox.Show("Employee " & If(Id = "0", "Added", "Updated") & " Successfully")
        Else
            MessageBox.Show(objError.Message)
        End If
    End Sub
End Class
