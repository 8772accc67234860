' Imports a month of shift assignments, one CSV row per employee, from an uploaded file. Page_Load
' checks the AuthToken session value against its cookie and the ImportEmployeesShiftSchedule
' permission. On the first request it fills the year list and preselects year and month from the
' current date or the query string. btn_OK_Click checks the file name and the header line, then
' builds a ShiftSchedule for each row, checks the employee is accessible to the logged-in user and
' calls UpdateShiftSchedule with True. Only after every row passes does it call
' UpdateShiftSchedule again with False for each collected schedule, and the first failing row
' stops the import with its message shown.
Imports eBioServerLibrary
Imports eBioServerLibrary.Manage
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.IO.Stream
Imports eBioServerLibrary.Common
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities


Partial Class Utilities_ImportEmployeesShiftSchedule
	Inherits System.Web.UI.Page

	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
			If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
				Response.Redirect("~/LogOut.aspx")
			End If
		Else
			Response.Redirect("~/LogOut.aspx")
		End If

		If (CType(Session("LoginUser"), Data.Admin.User)).PermissionList.Contains("ImportEmployeesShiftSchedule") = False Then
			Response.Redirect("~/UserPermissions.aspx")
		Else
			If IsPostBack = False Then
				Dim iMonth As String
				Dim iyears As String
				iyears = Now.Year()
				iMonth = Now.Month()
				' Months below 10 get a leading zero, e.g. 5 becomes "05", so the value can match
				' a month list item and later form the date string in btn_OK_Click.
				If Now.Month() < 10 Then
					iMonth = "0" & iMonth
				End If

				If (Not Request.QueryString("Month") Is Nothing) Then
					iMonth = Request.QueryString("Month")
				End If

				' Six years are offered, three back to two ahead; in 2024 the list runs 2021 to
				' 2026, with iyears converted from string to number for the arithmetic.
				ddlYears.Items.Add(New System.Web.UI.WebControls.ListItem(iyears - 3, iyears - 3))
				ddlYears.Items.Add(New System.Web.UI.WebControls.ListItem(iyears - 2, iyears - 2))
				ddlYears.Items.Add(New System.Web.UI.WebControls.ListItem(iyears - 1, iyears - 1))
				ddlYears.Items.Add(New System.Web.UI.WebControls.ListItem(iyears, iyears))
				ddlYears.Items.Add(New System.Web.UI.WebControls.ListItem(iyears + 1, iyears + 1))
				ddlYears.Items.Add(New System.Web.UI.WebControls.ListItem(iyears + 2, iyears + 2))

				If (Not Request.QueryString("Year") Is Nothing) Then
					iyears = Request.QueryString("Year")
				End If
				' Query string values are applied only when they match an existing item, so an
				' unknown year or month leaves the default selection.
				If ddlYears.Items.FindByValue(iyears) IsNot Nothing Then
					ddlYears.SelectedValue = iyears
				End If
				If ddlMonth.Items.FindByValue(iMonth) IsNot Nothing Then
					ddlMonth.SelectedValue = iMonth
				End If
			End If

		End If

	End Sub

	Protected Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click


		Dim strMessage As String = ""
		Dim ErrorString As String = ""
		Dim ScheduleList As New List(Of Data.Master.ShiftSchedule)
		Dim Schedule As Data.Master.ShiftSchedule
		Dim Err As New Data.Common.ErrorObj
		lblSuccess.Text = ""


		If (fleup_Employee.HasFile) Then

			' Names with more than one dot, such as report.csv.exe, are rejected before the file
			' is read.
			If (CommonFunctions.CountCharacter(fleup_Employee.FileName, "."c) > 1) Then
				ltlMessage.Text = "<Font style='color:Red;' >" & "Error" & ":" & "Multi extension file" & "</font>"
				Exit Sub
			End If

            ' The parser reads straight from the upload stream and is closed in the Finally block
            ' whatever the outcome.
            Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fleup_Employee.PostedFile.InputStream)

            'Set the Parser Properties
            With MyReader
                .Delimiters = New String() {","}
                .TextFieldType = FileIO.FieldType.Delimited
            End With

            Try
                While Not MyReader.EndOfData
                    Schedule = New Data.Master.ShiftSchedule

                    ' LineNumber is 1 only before the first read, so the first line is consumed
                    ' whole with ReadLine and compared exactly against the 32-column header; any
                    ' difference aborts the import.
                    If MyReader.LineNumber = 1 Then ' First Line must be FileSignature
                        If (MyReader.ReadLine() <> "EmployeeCode,1,2,3,4,5,6,7,8,9,10,11,12,13,14,15,16,17,18,19,20,21,22,23,24,25,26,27,28,29,30,31") Then
                            Throw New Exception("Invalid File")
                        End If
                        Continue While
                    End If
                    'Process the fields in the current line
                    Dim RowLine As Long = MyReader.LineNumber
                    Dim Fields As String() = MyReader.ReadFields()

                    ' Every row gets the first day of the chosen month, e.g. year 2024 and month
                    ' "03" give "2024-03-01".
                    Schedule.ShiftDate = ddlYears.SelectedValue + "-" + ddlMonth.SelectedValue + "-01"
                    ' Each row needs at least 32 fields, the code plus days 1 to 31; a shorter row
                    ' makes Fields(31) throw, and the Catch shows that exception's message. Single
                    ' quotes are stripped and spaces trimmed from every value.
                    Schedule.EmployeeCode = Fields(0).Replace("'", "").Trim
                    Schedule.Day1 = Fields(1).Replace("'", "").Trim
                    Schedule.Day2 = Fields(2).Replace("'", "").Trim
                    Schedule.Day3 = Fields(3).Replace("'", "").Trim
                    Schedule.Day4 = Fields(4).Replace("'", "").Trim
                    Schedule.Day5 = Fields(5).Replace("'", "").Trim
                    Schedule.Day6 = Fields(6).Replace("'", "").Trim
                    Schedule.Day7 = Fields(7).Replace("'", "").Trim
                    Schedule.Day8 = Fields(8).Replace("'", "").Trim
                    Schedule.Day9 = Fields(9).Replace("'", "").Trim
                    Schedule.Day10 = Fields(10).Replace("'", "").Trim
                    Schedule.Day11 = Fields(11).Replace("'", "").Trim
                    Schedule.Day12 = Fields(12).Replace("'", "").Trim
                    Schedule.Day13 = Fields(13).Replace("'", "").Trim
                    Schedule.Day14 = Fields(14).Replace("'", "").Trim
                    Schedule.Day15 = Fields(15).Replace("'", "").Trim
                    Schedule.Day16 = Fields(16).Replace("'", "").Trim
                    Schedule.Day17 = Fields(17).Replace("'", "").Trim
                    Schedule.Day18 = Fields(18).Replace("'", "").Trim
                    Schedule.Day19 = Fields(19).Replace("'", "").Trim
                    Schedule.Day20 = Fields(20).Replace("'", "").Trim
                    Schedule.Day21 = Fields(21).Replace("'", "").Trim
                    Schedule.Day22 = Fields(22).Replace("'", "").Trim
                    Schedule.Day23 = Fields(23).Replace("'", "").Trim
                    Schedule.Day24 = Fields(24).Replace("'", "").Trim
                    Schedule.Day25 = Fields(25).Replace("'", "").Trim
                    Schedule.Day26 = Fields(26).Replace("'", "").Trim
                    Schedule.Day27 = Fields(27).Replace("'", "").Trim
                    Schedule.Day28 = Fields(28).Replace("'", "").Trim
                    Schedule.Day29 = Fields(29).Replace("'", "").Trim
                    Schedule.Day30 = Fields(30).Replace("'", "").Trim
                    Schedule.Day31 = Fields(31).Replace("'", "").Trim


                    ' Accessibility is judged against the logged-in user's location and user id
                    ' taken from the session.
                    If (eBioServerLibrary.Manage.EmployeeManagement.IsEmployeeAccessible(Schedule.EmployeeCode, CType(Session("LoginUser"), Data.Admin.User).Location, CType(Session("LoginUser"), Data.Admin.User).UserId, Err) = False) Then
                        ' RowLine is the row's line, kept before the read: LineNumber has
                        ' moved past the row by now, and is -1 after the last one.
                        Throw New Exception("Line " & RowLine.ToString & " - " & "Employee not accessible")
                    End If
                    Schedule.EmployeeId = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeIdByCode(Schedule.EmployeeCode, Err)

                    ' An empty id from the lookup means the code did not resolve, and the import
                    ' stops at this row.
                    If Schedule.EmployeeId <> "" Then
                        ' This first call passes True and runs for each row as it is read; a
                        ' reported error stops the import and names the row's line.
                        eBioServerLibrary.Manage.ShiftManagement.UpdateShiftSchedule(Schedule, Err, True)
                        If Err.Message <> "" Then
                            Throw New Exception("Line " & RowLine.ToString & " - " & Err.Message)
                        End If
                    Else
                        Throw New Exception("Line " & RowLine.ToString & " - " & "Employee Code inaaccessible.")
                    End If
                    ScheduleList.Add(Schedule)

                End While

                ' The second pass, with False, runs only when all rows got through the first pass;
                ' its errors carry no line number.
                For t As Integer = 0 To ScheduleList.Count - 1
                    eBioServerLibrary.Manage.ShiftManagement.UpdateShiftSchedule(ScheduleList(t), Err, False)
                    If Err.Message <> "" Then
                        Throw New Exception(Err.Message)
                    End If
                Next

                lblSuccess.Text = "Imported Successfully"
			Catch excep As Exception
				' Only the first failure's message is kept, because the exception leaves both
				' loops.
				ErrorString = excep.Message
			Finally

				' The label is always shown and the earlier message cleared, and the caught error
				' is then written in red.
				lblSuccess.Visible = True
				ltlMessage.Text = ""
				If ErrorString <> "" Then
					If lblSuccess.Text <> "" Then
						lblSuccess.Text = lblSuccess.Text & " with "
					End If
					ltlMessage.Text = "<Font style='color:Red;' >" & "Error" & ":" & ErrorString & "</font>"
				End If
				MyReader.Close()
			End Try

		Else
			ltlMessage.Text = "<Font style='color:Red;' >" & "Error" & ":" & "Invalid File" & "</font>"
		End If

		fleup_Employee.Attributes.Clear()

	End Sub


End Class
