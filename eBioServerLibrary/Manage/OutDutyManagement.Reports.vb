Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>The out-duty report.</summary>
    Partial Public Class OutDutyManagement

        ''' <summary>
        ''' Fills Company and adds dtOutDuties to ds: the out-duties dated FromDate..ToDate
        ''' ("yyyy-MM-dd") with Status ("" = all) of the employees EmployeeCode (comma list, "" = all)
        ''' whose base location is LocationId ("0" = all). Columns EmployeeCode, Date, EmployeeName,
        ''' Department, Designation, Duration (minutes: "HH:mm", minutes, or a full or half day of
        ''' the company's full-day duration), Status.
        ''' </summary>
        Public Shared Sub GetOutDutyDataSet(Company As Company, ds As DataSet, LocationId As String, Status As String, EmployeeCode As String, FromDate As String, ToDate As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable("dtOutDuties")
            Try
                CompanyManagement.GetCompanyDetails(Company, err)
                DatabaseConnection.Fill(dt, "SELECT r.EmployeeCode, r.`Date`, e.EmployeeName, e.Department, e.Designation, r.Duration, r.Status " &
                    "FROM outduties r JOIN employees e ON e.EmployeeCode = r.EmployeeCode LEFT JOIN locations l ON l.Id = e.AttendanceLocationId " &
                    "WHERE " & EmployeeFilter(0) & " AND (@p2 = '' OR r.Status = @p2) AND (@p3 = '' OR FIND_IN_SET(r.EmployeeCode, @p3)) AND r.`Date` BETWEEN @p4 AND @p5 " &
                    "ORDER BY r.`Date`" & SortDirection(SortOrder) & ", r.EmployeeCode",
                    If(LocationId, "0"), "", If(Status, ""), If(EmployeeCode, "").Trim(","c), FromDate, ToDate)
                Dim fullDay As Integer = AttendanceManagement.OutDutyMinutes(Company.FullDayDuration, 8 * 60)
                If fullDay = 0 Then fullDay = 8 * 60
                dt.Columns("Duration").ReadOnly = False
                dt.Columns("Duration").MaxLength = -1
                For Each row As DataRow In dt.Rows
                    row("Duration") = CStr(AttendanceManagement.OutDutyMinutes(row("Duration").ToString(), fullDay))
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "EmployeeCode,Date,EmployeeName,Department,Designation,Duration,Status")
            ds.Tables.Add(dt)
        End Sub
    End Class
End Namespace
