Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>The comp-off report.</summary>
    Partial Public Class CompOffManagement

        ''' <summary>
        ''' Fills Company and adds dtCompOffs to ds: the comp-offs dated FromDate..ToDate
        ''' ("yyyy-MM-dd") with Status ("" = all) of the employees EmployeeCode (comma list, "" = all)
        ''' whose base location is LocationId ("0" = all). Columns EmployeeCode, Date, EmployeeName,
        ''' Department, Designation, Duration, Status.
        ''' </summary>
        Public Shared Sub GetCompOffDataSet(Company As Company, ds As DataSet, LocationId As String, Status As String, EmployeeCode As String, FromDate As String, ToDate As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable("dtCompOffs")
            Try
                CompanyManagement.GetCompanyDetails(Company, err)
                DatabaseConnection.Fill(dt, "SELECT r.EmployeeCode, r.`Date`, e.EmployeeName, e.Department, e.Designation, r.Duration, r.Status " &
                    "FROM compoffs r JOIN employees e ON e.EmployeeCode = r.EmployeeCode LEFT JOIN locations l ON l.Id = e.AttendanceLocationId " &
                    "WHERE " & EmployeeFilter(0) & " AND (@p2 = '' OR r.Status = @p2) AND (@p3 = '' OR FIND_IN_SET(r.EmployeeCode, @p3)) AND r.`Date` BETWEEN @p4 AND @p5 " &
                    "ORDER BY r.`Date`" & SortDirection(SortOrder) & ", r.EmployeeCode",
                    If(LocationId, "0"), "", If(Status, ""), If(EmployeeCode, "").Trim(","c), FromDate, ToDate)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "EmployeeCode,Date,EmployeeName,Department,Designation,Duration,Status")
            ds.Tables.Add(dt)
        End Sub
    End Class
End Namespace
