' Imports yearly leave limits for employees from an uploaded comma-delimited file. Page_Load
' checks the session token against the AuthToken cookie and the ImportLeaveLimits permission, and
' on first load fills the year list. The OK handler reads the header row to map columns to leave
' types, then validates each data row into EmployeeLeaveLimit items. Nothing is written until the
' whole file has parsed. Any error stops processing and is shown in red.
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Imports System.IO

Partial Public Class Utilities_ImportLeaveLimits
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both the session token and the cookie must exist and be equal, otherwise the client is
        ' sent to the logout page.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                'Force client to logout
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            'Force client to logout
            Response.Redirect("~/LogOut.aspx")
        End If

        If CType(Session.Item("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ImportLeaveLimits") Then
            If Not IsPostBack Then
                ' Now.Year is held as a String here and converted back for arithmetic, so if the
                ' current year is Y the list holds Y-3 through Y+2, six entries.
                Dim currentYear As String = Now.Year
                ddlYears.Items.Add(New ListItem(CStr(currentYear - 3), CStr(currentYear - 3)))

                ddlYears.Items.Add(New ListItem(CStr(currentYear - 2), CStr(currentYear - 2)))
                ddlYears.Items.Add(New ListItem(CStr(currentYear - 1), CStr(currentYear - 1)))
                ddlYears.Items.Add(New ListItem(currentYear, currentYear))
                ddlYears.Items.Add(New ListItem(CStr(currentYear + 1), CStr(currentYear + 1)))
                ddlYears.Items.Add(New ListItem(CStr(currentYear + 2), CStr(currentYear + 2)))
                ' A Year query value is applied only when it matches one of the six listed values,
                ' so SelectedValue is never set to an item that is not in the list.
                If Request.QueryString("Year") IsNot Nothing AndAlso ddlYears.Items.FindByValue(Request.QueryString("Year")) IsNot Nothing Then
                    currentYear = Request.QueryString("Year")
                End If
                ddlYears.SelectedValue = currentYear
            End If
        Else
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim ErrorMessage As String = ""
        Dim strMessage As String = ""
        Dim LeaveTypeIdList As New List(Of String)
        Dim Err As New ErrorObj
        Dim EmployeeId As String
        Dim EmployeeLeaveLimitList As New List(Of EmployeeLeaveLimit)
        lblSuccess.Text = ""
        If fleup_Employee.HasFile Then
            ' A file name with more than one dot is rejected before any parsing.
            If eBioServerLibrary.Utilities.CommonFunctions.CountCharacter(fleup_Employee.FileName, "."c) > 1 Then
                ltlMessage.Text = "<Font style='color:Red;' >Error:Multi extension file</font>"
                Exit Sub
            End If
            Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fleup_Employee.PostedFile.InputStream)
            With MyReader
                .Delimiters = New String() {","}
                .TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            End With
            Dim i As Integer = 0
            Dim pFields As String()
            Dim ltype_Column As String()
            Dim LeaveTypeId As String
            Dim limit_value As Decimal
            Dim ItemEmployeeLeaveLimit As EmployeeLeaveLimit
            Try
                While Not MyReader.EndOfData
                    ' The first row is the header, read with ReadLine and split on plain commas
                    ' rather than parsed with ReadFields. Columns 0 and 1 are skipped. From index
                    ' 2 onward each code is resolved to a leave type id in column order, so data
                    ' column i later pairs with LeaveTypeIdList(i - 2). An id of "0" aborts the
                    ' whole import.
                    If MyReader.LineNumber = 1 Then
                        ltype_Column = MyReader.ReadLine.Split(","c)
                        Dim m_date As String = ""
                        LeaveTypeId = "0"
                        For i = 2 To ltype_Column.Length - 1
                            LeaveTypeId = eBioServerLibrary.Manage.LeaveTypeManagement.GetLeaveTypeId(ltype_Column(i), Err)
                            If LeaveTypeId = "0" Then
                                Throw New Exception("Invalid Leave Code")
                            End If
                            LeaveTypeIdList.Add(LeaveTypeId)
                        Next
                    Else
                        ' LineNumber is captured before ReadFields because reading advances it,
                        ' and the captured value is used in the error messages.
                        Dim RowLine As Long = MyReader.LineNumber
                        pFields = MyReader.ReadFields()
                        ' Apostrophes are stripped from the employee code before both the lookup
                        ' and the accessibility check. An empty id means the code is unknown.
                        EmployeeId = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeIdByCode(pFields(0).Replace("'", ""), Err)
                        If EmployeeId = "" Then
                            Throw New Exception("Line " & RowLine.ToString & " - Invalid Employee Code")
                        End If
                        If Not eBioServerLibrary.Manage.EmployeeManagement.IsEmployeeAccessible(pFields(0).Replace("'", ""), CType(Session.Item("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CStr(CType(Session.Item("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId), Err) Then
                            Throw New Exception("Line " & RowLine.ToString & " - Employee not accessible")
                        End If
                        For i = 2 To pFields.Length - 1
                            Try
                                limit_value = CDec(pFields(i))
                            Catch ex As Exception
                                Throw New Exception("Line " & RowLine.ToString & " - Invalid Leave Limit Value")
                            End Try
                            ' Limits must be whole or half values, checked by doubling: 2.5
                            ' becomes 5 and passes, 2.25 becomes 4.5 and fails. The check runs
                            ' only when the text form contains a dot.
                            If limit_value.ToString.Contains(".") Then
                                If (limit_value * 2) <> Decimal.Truncate(limit_value * 2) Then
                                    Throw New Exception("Line " & RowLine.ToString & " - Invalid Leave Limit Value")
                                End If
                            End If
                            ItemEmployeeLeaveLimit = New EmployeeLeaveLimit
                            ItemEmployeeLeaveLimit.EmployeeId = EmployeeId
                            ' The limit is stored as text, and the year is taken from the dropdown
                            ' at the time of the click.
                            ItemEmployeeLeaveLimit.AllowedLimit = CStr(limit_value)
                            ItemEmployeeLeaveLimit.LeaveTypeId = LeaveTypeIdList(i - 2)
                            ItemEmployeeLeaveLimit.Year = ddlYears.SelectedValue
                            EmployeeLeaveLimitList.Add(ItemEmployeeLeaveLimit)
                        Next
                    End If
                End While

                ' Updates run in list order. An error from any update stops the rest, while items
                ' already written stay written.
                For i = 0 To EmployeeLeaveLimitList.Count - 1
                    eBioServerLibrary.Manage.EmployeeManagement.UpdateEmployeeLeaveLimit(EmployeeLeaveLimitList(i), Err)
                    If Err.Message <> "" Then
                        Throw New Exception(Err.Message)
                    End If
                Next
                lblSuccess.Text = "Imported Successfully"

            Catch ex As Exception
                ' The message is kept so the Finally block can display it.
                strMessage = ex.Message
            Finally
                lblSuccess.Visible = True
                ltlMessage.Text = ""

                If strMessage <> "" Then
                    If lblSuccess.Text <> "" Then
                        lblSuccess.Text &= " with "
                    End If
                    ltlMessage.Text = "<Font style='color:Red;' >Error:" & strMessage & "</font>"
                End If
                ' The reader is closed whether the import succeeded or failed.
                MyReader.Close()
            End Try
        Else
            ltlMessage.Text = "<Font style='color:Red;' >Error:Invalid File</font>"
        End If
        ' The upload control's attributes are cleared after every click, including when no file
        ' was given.
        fleup_Employee.Attributes.Clear()
    End Sub

End Class
