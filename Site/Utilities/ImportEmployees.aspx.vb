' Reads an uploaded employee CSV and either adds or updates each employee, or deletes each one,
' depending on the purpose drop-down. Page_Load enforces the same AuthToken match between session
' and cookie, plus the ImportEmployees permission. btn_OK_Click checks the header line, turns each
' data row into an Employee and calls EmployeeManagement for that row with a final argument of
' True. Any error stops the run and names the file line. Only when every row gets through is the
' collected list sent again with False. The outcome is shown in lblSuccess and ltlMessage.
Imports System.Data.SqlClient
Imports System.Math
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Master
Imports System.IO
Imports eBioServerLibrary.Manage
Imports Microsoft.VisualBasic.FileIO
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin

Partial Class Utilities_ImportEmployees
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("ImportEmployees") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim strerror As String = ""
        Dim ErrorObj As New ErrorObj
        Dim strmessage As String = ""
        Dim CompList As New List(Of Employee)
        lblSuccess.Text = ""
        If fleup_Employee.HasFile Then
            ' A file name with more than one dot, such as a.b.csv, is rejected. The jump to
            ' InvalidFile also skips clearing the upload control's attributes.
            If CommonFunctions.CountCharacter(fleup_Employee.FileName, "."c) > 1 Then
                ltlMessage.Text = "<Font style='color:Red;' >Error:Multi extension file</font>"
                GoTo InvalidFile
            End If
            Dim ParserEmployees As New Microsoft.VisualBasic.FileIO.TextFieldParser(fleup_Employee.PostedFile.InputStream)
            With ParserEmployees
                .Delimiters = New String() {","}
                .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                'Loop through the fields in the file.
                Try
                    While Not .EndOfData
                        Dim EmpComp As New Employee
                        ' LineNumber is 1 only before the first read, so the header is compared as
                        ' a whole line and consumed by ReadLine. Any other header stops the import
                        ' before any employee call is made.
                        If .LineNumber = 1 Then
                            If Not .ReadLine = "EmployeeCode,EmployeeName,Base Location,Access Location,Role,Card Number,Verification Type,Expiry From,Expiry To,Group Id,FP Count,Face Count,AI Face Count,Palm Count" Then
                                Throw New Exception("Invalid File")
                            Else
                                Continue While
                            End If
                        End If
                        Dim RowLine As Long = .LineNumber
                        Dim currentRow As String() = .ReadFields()
                        ' Apostrophes and the ID= and CARD= prefixes are stripped, so ID=123
                        ' becomes 123. A row with fewer than seven fields throws here and ends the
                        ' import.
                        EmpComp.EmployeeCode = currentRow(0).Replace("'", "").Trim.Replace("ID=", "")
                        EmpComp.EmployeeName = currentRow(1).Replace("'", "").Trim
                        EmpComp.AttendanceLocation = currentRow(2).Replace("'", "").Trim
                        EmpComp.Location = currentRow(3).Replace("'", "").Trim
                        EmpComp.Role = currentRow(4).Replace("'", "").Trim
                        EmpComp.EmployeeRFIDNumber = currentRow(5).Replace("'", "").Trim.Replace("CARD=", "")
                        EmpComp.VerificationType = EmpComp.GetVeriFicationType(currentRow(6).Replace("'", "")).Trim
                        EmpComp.EmployeeDevicePassword = ""
                        ' These defaults stay whenever the expiry or group columns are missing or
                        ' cannot be converted, because each conversion below swallows its own
                        ' exception.
                        EmpComp.ExpiryFrom = "2000-01-01"
                        EmpComp.ExpiryTo = "3000-01-01"
                        EmpComp.GroupId = "1"
                        Try
                            ' A DateTime= prefix is removed before CDate, and the result is
                            ' rewritten as yyyy-MM-dd HH:mm:ss.
                            Dim ExpFrom As Date = CDate(currentRow(7).Replace("DateTime=", ""))
                            EmpComp.ExpiryFrom = ExpFrom.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
                        Catch ex As Exception

                        End Try
                        Try
                            Dim ExpTo As Date = CDate(currentRow(8).Replace("DateTime=", ""))
                            EmpComp.ExpiryTo = ExpTo.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
                        Catch ex As Exception

                        End Try
                        Try
                            EmpComp.GroupId = currentRow(9).Replace("'", "").Trim
                        Catch ex As Exception

                        End Try

                        ' One ErrorObj is shared by every call, so any message it holds when the
                        ' check below runs stops the import.
                        EmpComp.EmployeeId = EmployeeManagement.GetEmployeeIdByCode(EmpComp.EmployeeCode, ErrorObj)
                        If drp_Pupose.SelectedValue = "Add" Then
                            EmployeeManagement.AddUpdateEmployee(EmpComp, False, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrorObj, True)
                        Else
                            EmployeeManagement.DeleteEmployee(EmpComp.EmployeeCode, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrorObj, True)
                        End If
                        If Not ErrorObj.Message = "" Then
                            Throw New Exception("Line " & RowLine.ToString & " - " & ErrorObj.Message)
                        End If

                        CompList.Add(EmpComp)

                    End While

                    ' The second pass is reached only when every row passed the first. It repeats
                    ' the add/update or delete for the collected employees with False as the final
                    ' argument and stops at the first employee whose call leaves an error.
                    Dim i As Integer = 0
                    For i = 0 To CompList.Count - 1
                        If drp_Pupose.SelectedValue = "Add" Then
                            EmployeeManagement.AddUpdateEmployee(CompList(i), False, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrorObj, False)
                        Else
                            EmployeeManagement.DeleteEmployee(CompList(i).EmployeeCode, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ErrorObj, False)
                        End If
                        If Not ErrorObj.Message = "" Then
                            Throw New Exception("Employee " & CompList(i).EmployeeCode & " - " & ErrorObj.Message)
                        End If


                    Next

                    lblSuccess.Text = "Imported Successfully"
                Catch ex As Exception

                    strmessage = ex.Message
                Finally
                    lblSuccess.Visible = True
                    ltlMessage.Text = ""
                    ' A caught message, including the line or employee it names, is shown in red.
                    ' The parser is closed whether or not the import completed.
                    If strmessage <> "" Then
                        If lblSuccess.Text <> "" Then
                            lblSuccess.Text = lblSuccess.Text & " with "
                        End If
                        ltlMessage.Text = "<Font style='color:Red;' >Error:" & strmessage & "</font>"
                    End If
                    .Close()
                End Try
            End With
        Else
            ' Reached when no file was uploaded.
            ltlMessage.Text = "<Font style='color:Red;' >Error:Invalid File</font>"

        End If
        fleup_Employee.Attributes.Clear()
InvalidFile:
    End Sub

End Class
