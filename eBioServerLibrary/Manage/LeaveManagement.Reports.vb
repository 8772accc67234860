Imports System.Globalization
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>The leave reports: leave records and the yearly leave summary.</summary>
    Partial Public Class LeaveManagement

        ''' <summary>
        ''' Fills Company and adds dtLeaves to ds: the leaves touching FromDate..ToDate ("yyyy-MM-dd")
        ''' with Status ("" = all) of the employees EmployeeCode (comma list, "" = all) whose base
        ''' location is LocationId ("0" = all). Columns EmployeeCode, FromDate, ToDate, EmployeeName,
        ''' Department, Designation, LeaveTypeCode, Duration, Status.
        ''' </summary>
        Public Shared Sub GetLeavesDataSet(Company As Company, ds As DataSet, LocationId As String, Status As String, EmployeeCode As String, FromDate As String, ToDate As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable("dtLeaves")
            Try
                CompanyManagement.GetCompanyDetails(Company, err)
                DatabaseConnection.Fill(dt, "SELECT r.EmployeeCode, r.FromDate, r.ToDate, e.EmployeeName, e.Department, e.Designation, IFNULL(t.Code, '') AS LeaveTypeCode, r.Duration, r.Status " &
                    "FROM leaves r JOIN employees e ON e.EmployeeCode = r.EmployeeCode LEFT JOIN locations l ON l.Id = e.AttendanceLocationId LEFT JOIN leavetypes t ON t.Id = r.LeaveTypeId " &
                    "WHERE " & EmployeeFilter(0) & " AND (@p2 = '' OR r.Status = @p2) AND (@p3 = '' OR FIND_IN_SET(r.EmployeeCode, @p3)) AND r.FromDate <= @p5 AND r.ToDate >= @p4 " &
                    "ORDER BY r.FromDate" & SortDirection(SortOrder) & ", r.EmployeeCode",
                    If(LocationId, "0"), "", If(Status, ""), If(EmployeeCode, "").Trim(","c), FromDate, ToDate)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "EmployeeCode,FromDate,ToDate,EmployeeName,Department,Designation,LeaveTypeCode,Duration,Status")
            ds.Tables.Add(dt)
        End Sub

        ''' <summary>
        ''' Fills Company and adds to ds dtEmployees (EmployeeId, EmployeeCode, EmployeeName,
        ''' Department, Designation of EmployeeCodes, a comma list, "" = all, with base location
        ''' LocationId, "0" or "" = all), the leave types, the approved leaves of the attendance year
        ''' LeaveYear (from the company's attendance month and day), the employees' leave limits of
        ''' LeaveYear (Utilities/ImportLeaveLimits.aspx) and an empty dtLeaveSummary.
        ''' </summary>
        Public Shared Sub GetLeaveSummaryDataSet(Company As Company, ds As DataSet, LocationId As String, EmployeeCodes As String, LeaveYear As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dtEmployees As New DataTable("dtEmployees"), dtLeaveTypes As New DataTable("dtLeaveTypes"), dtLeaves As New DataTable("dtLeaves"), dtLeaveLimits As New DataTable("dtLeaveLimits")
            Dim dtSummary As New DataTable("dtLeaveSummary")
            EnsureColumns(dtSummary, "LeaveTypeCode,LeavesAlloted,LeavesTaken,LeavesBalance")
            Try
                CompanyManagement.GetCompanyDetails(Company, err)
                Dim first As Date = LeaveYearStart(Company, LeaveYear)
                ds.ExtendedProperties("LeaveYearStart") = first
                Dim employees As String = "FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId WHERE " & EmployeeFilter(0) & " AND (@p2 = '' OR FIND_IN_SET(e.EmployeeCode, @p2))"
                Dim values As Object() = {If(LocationId, "0"), "", If(EmployeeCodes, "").Trim(","c), first, first.AddYears(1).AddDays(-1)}
                DatabaseConnection.Fill(dtEmployees, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName, e.Department, e.Designation " & employees &
                    " ORDER BY e.EmployeeCode" & SortDirection(SortOrder), values)
                DatabaseConnection.Fill(dtLeaveTypes, "SELECT Id, Code FROM leavetypes ORDER BY Code")
                DatabaseConnection.Fill(dtLeaves, "SELECT CAST(e.EmployeeId AS CHAR) AS EmployeeId, r.LeaveTypeId, r.FromDate, r.ToDate, r.Duration FROM leaves r JOIN employees e ON e.EmployeeCode = r.EmployeeCode " &
                    "WHERE r.Status = 'Approved' AND r.FromDate <= @p4 AND r.ToDate >= @p3 AND e.EmployeeCode IN (SELECT e.EmployeeCode " & employees & ")", values)
                DatabaseConnection.Fill(dtLeaveLimits, "SELECT CAST(k.EmployeeId AS CHAR) AS EmployeeId, k.LeaveTypeId, k.AllowedLimit FROM employeeleavelimits k " &
                    "WHERE k.`Year` = YEAR(@p3) AND k.EmployeeId IN (SELECT e.EmployeeId " & employees & ")", values)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dtEmployees, "EmployeeId,EmployeeCode,EmployeeName,Department,Designation")
            ds.Tables.Add(dtEmployees)
            ds.Tables.Add(dtLeaveTypes)
            ds.Tables.Add(dtLeaves)
            ds.Tables.Add(dtLeaveLimits)
            ds.Tables.Add(dtSummary)
        End Sub

        ''' <summary>
        ''' Appends to dtLeaveSummary one row per leave type for the employee: the days allotted in
        ''' LeaveYear (the employee's leave limit that Utilities/ImportLeaveLimits.aspx stores, 0 when
        ''' none), the days of approved leave taken within the attendance year (a half day counts
        ''' 0.5), and the balance.
        ''' </summary>
        Public Shared Sub CalculateLeaveSummary(Company As Company, dtLeaveSummary As DataTable, EmployeeId As String, ds As DataSet, LeaveYear As String)
            Dim first As Date = If(ds.ExtendedProperties.ContainsKey("LeaveYearStart"), CDate(ds.ExtendedProperties("LeaveYearStart")), LeaveYearStart(Company, LeaveYear))
            Dim last As Date = first.AddYears(1).AddDays(-1)
            For Each leaveType As DataRow In ds.Tables("dtLeaveTypes").Rows
                Dim taken As Double = 0
                For Each leave As DataRow In ds.Tables("dtLeaves").Rows
                    If leave("EmployeeId").ToString() = EmployeeId AndAlso leave("LeaveTypeId").ToString() = leaveType("Id").ToString() Then
                        Dim days As Integer = (If(CDate(leave("ToDate")) < last, CDate(leave("ToDate")), last) - If(CDate(leave("FromDate")) > first, CDate(leave("FromDate")), first)).Days + 1
                        taken += days * If(leave("Duration").ToString().Contains("Half"), 0.5, 1)
                    End If
                Next
                Dim allotted As Double = 0
                For Each limit As DataRow In ds.Tables("dtLeaveLimits").Rows
                    If limit("EmployeeId").ToString() = EmployeeId AndAlso limit("LeaveTypeId").ToString() = leaveType("Id").ToString() Then allotted = CDbl(limit("AllowedLimit"))
                Next
                dtLeaveSummary.Rows.Add(leaveType("Code").ToString(), allotted.ToString(CultureInfo.InvariantCulture), taken.ToString(CultureInfo.InvariantCulture),
                                        (allotted - taken).ToString(CultureInfo.InvariantCulture))
            Next
        End Sub

        ''' <summary>The first day of attendance year LeaveYear: the company's attendance month and day.</summary>
        Private Shared Function LeaveYearStart(Company As Company, LeaveYear As String) As Date
            Dim month, day As Integer
            If Not Integer.TryParse(Company.AttendanceMonth, month) OrElse month < 1 OrElse month > 12 Then month = 1
            If Not Integer.TryParse(Company.AttendanceDay, day) OrElse day < 1 Then day = 1
            Return New Date(CInt(LeaveYear), month, Math.Min(day, Date.DaysInMonth(CInt(LeaveYear), month)))
        End Function
    End Class
End Namespace
