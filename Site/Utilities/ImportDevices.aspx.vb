' Imports devices from an uploaded comma-separated file. Page_Load lets the page run only when the
' session and cookie auth tokens match and the logged-in user holds the ImportDevices permission.
' btn_OK_Click checks the header line, then makes two passes: each data row is passed to
' AddUpdateDevice with a final argument of True as soon as it is read. Only if every row gets
' through is a second pass made over the collected list with False. The first error at any point
' stops the import and is shown in ltlMessage.
Imports System.IO
Imports System.Drawing
Imports eBioServerLibrary

Public Class Utilities_ImportDevices
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents Header1 As header
    Protected WithEvents MyHeader As header
    Protected WithEvents fleup_Employee As System.Web.UI.WebControls.FileUpload
    Protected WithEvents lblSuccess As System.Web.UI.WebControls.Label
    Protected WithEvents ltlMessage As System.Web.UI.WebControls.Literal
    Protected WithEvents btn_OK As System.Web.UI.WebControls.Button
    Protected WithEvents wnd_AddUpdate As OboutInc.Window.Window
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both tokens must exist and be equal; Response.Redirect with one argument ends the
        ' request, so the permission check below runs only for a matching token.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Expects LoginUser to have been put in the session, since its PermissionList is read with
        ' no null check.
        Dim LoginUser As eBioServerLibrary.Data.Admin.User = DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)
        If Not LoginUser.PermissionList.Contains("ImportDevices") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim ErrorMessage As String = ""
        Dim Message As String = ""
        Dim DeviceList As New List(Of eBioServerLibrary.Data.Master.Device)
        Dim ErrObj As New eBioServerLibrary.Data.Common.ErrorObj
        lblSuccess.Text = ""
        If fleup_Employee.HasFile Then
            ' Only the number of dots in the name is checked: "devices.csv" passes and
            ' "devices.csv.txt" is rejected.
            If eBioServerLibrary.Utilities.CommonFunctions.CountCharacter(fleup_Employee.FileName, Convert.ToChar(".")) > 1 Then
                ltlMessage.Text = "<Font style='color:Red;' >Error:Multi extension file</font>"
                Exit Sub
            End If
            Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fleup_Employee.PostedFile.InputStream)
            With MyReader
                .Delimiters = New String() {","}
                .TextFieldType = FileIO.FieldType.Delimited
                Try
                    While Not MyReader.EndOfData
                        Dim DeviceInfoDetails As New eBioServerLibrary.Data.Master.Device
                        ' LineNumber is 1 only before the first line is read, so this branch
                        ' handles the header alone; it must match exactly, or the whole import
                        ' stops with "Invalid File".
                        If MyReader.LineNumber = 1 Then
                            Dim LineReader As String = MyReader.ReadLine()
                            If Not LineReader = "Device Name,Serial Number,Direction,Timezone,Location,Activation Code,Is Attendance Device" Then
                                Throw New Exception("Invalid File")
                            End If
                            Continue While
                        End If
                        Dim RowLine As Long = MyReader.LineNumber
                        ' At least seven fields are needed; a shorter row throws on indexing, and
                        ' the catch below reports that as the error.
                        Dim justRead As String() = MyReader.ReadFields()

                        ' Single quotes are stripped from every field, so 'Main Gate' becomes Main
                        ' Gate.
                        DeviceInfoDetails.DeviceName = justRead(0).Replace("'", "")
                        DeviceInfoDetails.SerialNumber = justRead(1).Replace("'", "")
                        DeviceInfoDetails.DeviceDirection = justRead(2).Replace("'", "")
                        DeviceInfoDetails.TimeZone = justRead(3).Replace("'", "")
                        DeviceInfoDetails.Location = justRead(4).Replace("'", "")
                        ' "Code=" is also removed, so Code=ABC123 is stored as ABC123.
                        DeviceInfoDetails.DeviceActivationCode = justRead(5).Replace("'", "").Replace("Code=", "")
                        DeviceInfoDetails.IsAttendanceDevice = justRead(6).Replace("'", "")

                        ' The serial number looks up the device's id. The same ErrObj is shared by
                        ' every call in both passes.
                        DeviceInfoDetails.DeviceId = eBioServerLibrary.Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceInfoDetails.SerialNumber, ErrObj)

                        eBioServerLibrary.Manage.DeviceManagement.AddUpdateDevice(DeviceInfoDetails, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrObj, True)

                        ' The first failing row stops the loop, so the second pass below never
                        ' runs for any row.
                        If ErrObj.Message <> "" Then
                            Throw New Exception("Line " + RowLine.ToString + " - " + ErrObj.Message)
                        End If

                        DeviceList.Add(DeviceInfoDetails)

                    End While
                    ' Reached only when every row got through the first pass; an error here stops
                    ' the remaining devices, but calls already made for earlier devices are not
                    ' undone.
                    For i As Integer = 0 To DeviceList.Count - 1
                        eBioServerLibrary.Manage.DeviceManagement.AddUpdateDevice(DeviceList(i), DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, DirectCast(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, ErrObj, False)
                        If ErrObj.Message <> "" Then
                            Throw New Exception("Device " + DeviceList(i).SerialNumber + " - " + ErrObj.Message)
                        End If
                    Next
                    lblSuccess.Text = "Imported Successfully"
                Catch ex As Exception
                    ErrorMessage = ex.Message
                Finally
                    lblSuccess.Visible = True
                    ltlMessage.Text = ""
                    If ErrorMessage <> "" Then
                        If lblSuccess.Text <> "" Then lblSuccess.Text += " with "
                        ' The text can hold a serial number from the uploaded file, so it is
                        ' HTML-encoded before going into the literal.
                        ltlMessage.Text = "<Font style='color:Red;' >Error:" + Server.HtmlEncode(ErrorMessage) + "</font>"
                    End If

                    ' Runs in Finally, so the parser is closed whether the import succeeded or
                    ' failed.
                    MyReader.Close()
                End Try
            End With
        Else
            ltlMessage.Text = "<Font style='color:Red;' >Error:Invalid File</font>"
        End If
        fleup_Employee.Attributes.Clear()


    End Sub
End Class
