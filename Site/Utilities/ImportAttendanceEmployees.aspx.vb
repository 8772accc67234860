' Imports employee records from an uploaded comma-separated file after checking the session token
' and the "ImportEmployeesA" permission on every load. The upload handler rejects file names with
' more than one dot and requires the first line to match a fixed 14-column header. It then reads
' the rows in two passes. Each row is first sent to AddUpdateEmployeeForAttendance with the final
' flag True and collected in a list. Only after the whole file reads without error is each
' collected employee sent again with the flag False. Any error stops the import and is shown
' HTML-encoded in red.
Imports System.IO
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data

Partial Class Utilities_ImportAttendanceEmployees
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Redirects to the logout page when the session token or the cookie token is missing or when
    ''' they differ. Response.Redirect with one argument ends the request, so the permission check
    ''' below runs only for a matching token pair.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            'Session Token and cookie token are same or not
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ImportEmployeesA") = False Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim _ValidFile As String = ""
        Dim _Message As String = ""
        Dim _EmployeeList As New List(Of eBioServerLibrary.Data.Master.Employee)
        Dim _ErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        lblSuccess.Text = ""
        If fleup_Employee.HasFile Then
            ' A name such as "emp.csv.exe" has two dots, so it is rejected before anything is
            ' read.
            If eBioServerLibrary.Utilities.CommonFunctions.CountCharacter(fleup_Employee.FileName(), CChar(".")) > 1 Then
                ltlMessage.Text = "<Font style='color:Red;' >Error:Multi extension file</font>"
                Exit Sub
            End If
            Dim _CsvParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(fleup_Employee.PostedFile.InputStream)
            With _CsvParser
                .Delimiters = {","}
                .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                Try
                    Dim _DelimLine As String()
                    While .EndOfData = False
                        Dim _Employee As New eBioServerLibrary.Data.Master.Employee
                        ' LineNumber is 1 only before the first read, so the header is compared
                        ' exactly once. Any difference in spelling, order or spacing throws
                        ' "Invalid File", and no rows are processed.
                        If .LineNumber = 1 Then
                            If .ReadLine() = "EmployeeCode,EmployeeName,Location,Department,Designation,Default Shift Code,Weekly Off 1,Weekly Off 2,Weekly Off 2 Weeks,All Attendance Punch,Reporting To,Work Status,Is Overtime Applicable,Password" = False Then
                                Throw New Exception("Invalid File")
                            End If
                        Else
                            ' This is captured before ReadFields because ReadFields advances
                            ' LineNumber, and the error message must name the line being
                            ' processed.
                            Dim _RowLine As Long = .LineNumber
                            ' A row with fewer than 14 fields makes one of the indexes below
                            ' throw. The catch block then reports that exception's message.
                            _DelimLine = .ReadFields
                            ' For example, "'ID=E001 " becomes "ID=E001 " after removing
                            ' apostrophes, "ID=E001" after the trim, and "E001" after removing the
                            ' prefix.
                            _Employee.EmployeeCode = _DelimLine(0).Replace("'", "").Trim.Replace("ID=", "")
                            _Employee.EmployeeName = _DelimLine(1).Replace("'", "").Trim
                            ' The same column fills both AttendanceLocation and Location.
                            _Employee.AttendanceLocation = _DelimLine(2).Replace("'", "").Trim
                            _Employee.Location = _DelimLine(2).Replace("'", "").Trim
                            _Employee.Department = _DelimLine(3).Replace("'", "").Trim
                            _Employee.Designation = _DelimLine(4).Replace("'", "").Trim
                            ' The columns from here to ReportingTo have apostrophes removed but
                            ' are not trimmed.
                            _Employee.DefaultShiftCode = _DelimLine(5).Replace("'", "")
                            _Employee.WeeklyOff1 = _DelimLine(6).Replace("'", "")
                            _Employee.WeeklyOff2 = _DelimLine(7).Replace("'", "")
                            _Employee.WeeklyOffDays = _DelimLine(8).Replace("'", "")
                            _Employee.AllPunchConsideration = _DelimLine(9).Replace("'", "")
                            _Employee.ReportingTo = _DelimLine(10).Replace("'", "").Replace("Codes=", "")
                            _Employee.WorkStatus = _DelimLine(11).Replace("'", "")
                            _Employee.OverTimeApplicable = _DelimLine(12).Replace("'", "")
                            ' The password is taken exactly as written, with no apostrophe removal
                            ' or trimming.
                            _Employee.Password = _DelimLine(13)
                            ' The id found for the code is set on the employee before the
                            ' add/update call, which uses it for this row.
                            _Employee.EmployeeId = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeIdByCode(_Employee.EmployeeCode, _ErrorObj)
                            ' The same ErrorObj is shared by every row. The first row that leaves
                            ' a message stops the loop, and the error names its file line.
                            eBioServerLibrary.Manage.EmployeeManagement.AddUpdateEmployeeForAttendance(_Employee, False, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CStr(CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), _ErrorObj, True)
                            If _ErrorObj.Message <> "" Then
                                Throw New Exception("Line " & _RowLine.ToString & " - " & _ErrorObj.Message)
                            End If
                            _EmployeeList.Add(_Employee)
                        End If
                    End While
                    ' This second pass runs only after every row passed the first pass. It repeats
                    ' the call with the final flag False, in file order.
                    For _EmpCount As Integer = 0 To _EmployeeList.Count - 1
                        eBioServerLibrary.Manage.EmployeeManagement.AddUpdateEmployeeForAttendance(_EmployeeList(_EmpCount), False, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CStr(CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), _ErrorObj, False)
                        If _ErrorObj.Message <> "" Then
                            Throw New Exception("Employee " & _EmployeeList(_EmpCount).EmployeeCode & " - " & _ErrorObj.Message)
                        End If
                    Next
                    lblSuccess.Text = "Imported Successfully"
                Catch ex As Exception
                    _Message = ex.Message
                Finally
                    ' Runs on both success and failure. The error literal is cleared, then
                    ' refilled only when a message was caught, with " with " appended to any
                    ' existing success text.
                    lblSuccess.Visible = True
                    ltlMessage.Text = ""
                    If _Message <> "" Then
                        If lblSuccess.Text <> "" Then
                            lblSuccess.Text = lblSuccess.Text & " with "
                        End If
                        ltlMessage.Text = "<Font style='color:Red;' >Error:" & Server.HtmlEncode(_Message) & "</font>"
                    End If
                    ' Closing here releases the parser whether or not an exception occurred.
                    _CsvParser.Close()
                End Try
            End With
        Else
            ltlMessage.Text = "<Font style='color:Red;' >Error:Invalid File</font>"
        End If
        fleup_Employee.Attributes.Clear()
    End Sub

End Class
