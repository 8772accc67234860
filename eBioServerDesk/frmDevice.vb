' Edits or deletes the device whose Id the form holds. The Submit button's caption picks the path:
' "Delete" removes the device, and any other caption adds or updates it from the input fields.
' Both paths report the library's ErrorObj message, or show a success notice when that message is
' empty.
Imports eBioServerLibrary

Public Class frmDevice
    ''' <summary>
    ''' Converted to Integer for delete, and tested against 0 to tell an add from an update.
    ''' </summary>
    Public Id As String '-- Current device Id
    Private Sub frmDevice_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        ' Exit Sub at the end of this block stops a delete from falling through into the save
        ' code.
        If btnSubmit.Text = "Delete" Then
            Dim DeviceId As Integer = Id
            Dim objError As New Data.Common.ErrorObj
            Manage.DeviceManagement.DeleteDeviceById(DeviceId, objError)
            ' An empty message means success; only then does the form close.
            If objError.Message <> "" Then
                MessageBox.Show(objError.Message)
            Else
                MessageBox.Show("Device deleted successfully.")
                Me.Close()
            End If
            Exit Sub
        End If
        Dim objError1 As New Data.Common.ErrorObj
        Dim objEnroll As New Data.Master.Device

        Dim strfrom As String = ""


        objEnroll.DeviceId = Id
        ' Single quotes are removed from every typed text value before saving.
        objEnroll.DeviceName = Trim(txtDeviceName.Text).Replace("'", "")
        objEnroll.SerialNumber = Trim(txtSerialNumber.Text).Replace("'", "")
        objEnroll.DeviceDirection = drpDirection.Text
        objEnroll.TimeZone = Trim(txtTimeZone.Text).Replace("'", "")
        objEnroll.DeviceActivationCode = Trim(txtActivationCode.Text).Replace("'", "")
        objEnroll.LocationId = drpLocation.SelectedValue
        objEnroll.Location = drpLocation.Text
        ' The defaults "0" and "" stay unless the dropdowns read exactly "Yes" or "AI Device".
        objEnroll.IsAttendanceDevice = "0"
        objEnroll.DeviceType = ""
        If drpIsAttendanceDevice.Text = "Yes" Then
            objEnroll.IsAttendanceDevice = "1"
        End If
        If drpDeviceType.Text = "AI Device" Then
            objEnroll.DeviceType = "AI"

        End If
        ' For example, Id 0 shows "Device Added Successfully"; any other Id shows "Updated".
        If objEnroll.DeviceId <> 0 Then
            strfrom = "Updated"
        Else
            strfrom = "Added"
        End If

        ' Unlike delete, the form stays open after a save.
        Manage.DeviceManagement.AddUpdateDevice(objEnroll, "", "", objError1, False)
        If objError1.Message = "" Then
            MessageBox.Show("Device " & strfrom & " Successfully")
        Else
            MessageBox.Show(objError1.Message)
        End If
    End Sub
End Class
