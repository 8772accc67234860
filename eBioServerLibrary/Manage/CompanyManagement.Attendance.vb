Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>The company settings (one row of table company).</summary>
    Partial Public Class CompanyManagement

        ''' <summary>
        ''' The single settings row that both methods use. GetCompanyDetails selects it and
        ''' UpdateCompany updates it by this CompanyId, so the table must already hold this row;
        ''' otherwise the update changes nothing and reports no error.
        ''' </summary>
        Private Const CompanyRow As String = "1"

        ''' <summary>Fills Company in place from the stored settings.</summary>
        Public Shared Sub GetCompanyDetails(Company As Company, ByRef err As ErrorObj)
            Try
                Dim dt As New DataTable()
                ' Logo goes through IFNULL so a missing logo reads as "". The other columns are
                ' copied with ToString, so a NULL in any of them also becomes "".
                DatabaseConnection.Fill(dt, "SELECT CompanyName, IFNULL(Logo, '') AS Logo, AttendanceDay, AttendanceMonth, WorkBeginTime, WorkEndTime, DuplicatePunchSeconds, " &
                    "PunchBeginBefore, PunchEndAfter, FullDayDuration FROM company WHERE CompanyId = @p0", CompanyRow)
                ' With no row, Company keeps whatever values it already held, and only err.Message
                ' tells the caller.
                If dt.Rows.Count = 0 Then
                    err.Message = "Company details not found."
                    Exit Sub
                End If
                ' Every field is copied as text, in the same string form that UpdateCompany
                ' writes.
                Dim row As DataRow = dt.Rows(0)
                Company.Name = row("CompanyName").ToString()
                Company.Logo = row("Logo").ToString()
                Company.AttendanceDay = row("AttendanceDay").ToString()
                Company.AttendanceMonth = row("AttendanceMonth").ToString()
                Company.WorkBeginTime = row("WorkBeginTime").ToString()
                Company.WorkEndTime = row("WorkEndTime").ToString()
                Company.DuplicatePunchSeconds = row("DuplicatePunchSeconds").ToString()
                Company.PunchBeginBefore = row("PunchBeginBefore").ToString()
                Company.PunchEndAfter = row("PunchEndAfter").ToString()
                Company.FullDayDuration = row("FullDayDuration").ToString()
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Checks and stores every field of Company, the logo text whole.</summary>
        Public Shared Sub UpdateCompany(Company As Company, ByRef err As ErrorObj)
            Try
                ' The stored values are the CStr forms of these parsed numbers, not the raw input.
                ' For example, an AttendanceDay of " 07 " passes Integer.TryParse and is stored as
                ' "7".
                Dim day, month, seconds As Integer
                If If(Company.Name, "").Trim() = "" Then
                    ' The checks run in this order, and only the first one that fails sets the
                    ' message.
                    err.Message = "Please enter the Company Name."
                ElseIf Not Integer.TryParse(Company.AttendanceDay, day) OrElse day < 1 OrElse day > 28 Then
                    err.Message = "Invalid Attendance Day."
                ElseIf Not Integer.TryParse(Company.AttendanceMonth, month) OrElse month < 1 OrElse month > 12 Then
                    err.Message = "Invalid Attendance Month."
                ElseIf Not IsTime(Company.WorkBeginTime) OrElse Not IsTime(Company.WorkEndTime) Then
                    err.Message = "Invalid Work Begin or End Time (HH:mm)."
                ElseIf Not IsTime(Company.PunchBeginBefore) OrElse Not IsTime(Company.PunchEndAfter) Then
                    err.Message = "Invalid Punch Begin Before or Punch End After (HH:mm)."
                ElseIf Not IsTime(Company.FullDayDuration) Then
                    err.Message = "Invalid Full Day Duration (HH:mm)."
                ElseIf Not Integer.TryParse(Company.DuplicatePunchSeconds, seconds) OrElse seconds < 0 Then
                    ' Zero seconds is accepted; only negative or non-numeric values are rejected.
                    err.Message = "Invalid Duplicate Punch Duration (seconds)."
                End If
                ' A message already set by the caller also stops the save here.
                If err.Message <> "" Then Exit Sub
                ' Name and the time fields are stored trimmed. Logo is stored whole, and a Nothing
                ' logo becomes "".
                DatabaseConnection.Execute("UPDATE company SET CompanyName = @p1, Logo = @p2, AttendanceDay = @p3, AttendanceMonth = @p4, WorkBeginTime = @p5, WorkEndTime = @p6, " &
                    "DuplicatePunchSeconds = @p7, PunchBeginBefore = @p8, PunchEndAfter = @p9, FullDayDuration = @p10 WHERE CompanyId = @p0",
                    CompanyRow, Company.Name.Trim(), If(Company.Logo, ""), CStr(day), CStr(month), Company.WorkBeginTime.Trim(), Company.WorkEndTime.Trim(),
                    CStr(seconds), Company.PunchBeginBefore.Trim(), Company.PunchEndAfter.Trim(), Company.FullDayDuration.Trim())
            Catch ex As Exception
                ' Database failures come back in err.Message instead of being thrown.
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
