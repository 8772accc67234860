Imports System.Globalization

Namespace Manage
    ''' <summary>Checks and query pieces the attendance Manage classes share.</summary>
    Friend Module AttendanceCommon

        ''' <summary>" DESC" when SortOrder says desc, else " ASC".</summary>
        Friend Function SortDirection(SortOrder As String) As String
            Return If(Trim(If(SortOrder, "")).ToLower() = "desc", " DESC", " ASC")
        End Function

        ''' <summary>True when text is a real date written "yyyy-MM-dd" (as the pages build it).</summary>
        Friend Function TryDate(text As String, ByRef value As Date) As Boolean
            Return Date.TryParseExact(If(text, "").Trim(), {"yyyy-MM-dd", "yyyy-M-d"}, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        ''' <summary>True when text is a time of day or a duration written "HH:mm" (00:00 to 23:59).</summary>
        Friend Function IsTime(text As String) As Boolean
            Dim t As DateTime
            Return DateTime.TryParseExact(If(text, "").Trim(), {"HH:mm", "H:mm"}, CultureInfo.InvariantCulture, DateTimeStyles.None, t)
        End Function

        ''' <summary>Adds the named columns that dt lacks, so callers can bind or add rows after an error.</summary>
        Friend Sub EnsureColumns(dt As DataTable, names As String)
            For Each name As String In names.Split(","c)
                If Not dt.Columns.Contains(name) Then dt.Columns.Add(name)
            Next
        End Sub

        ''' <summary>
        ''' "" when an employee with this code exists and has a base location within UserLocation
        ''' (comma list of location Codes, "" = all), else the message to show.
        ''' </summary>
        Friend Function CheckEmployee(EmployeeCode As String, UserLocation As String) As String
            If If(EmployeeCode, "").Trim() = "" Then Return "Please enter the Employee Code."
            Dim dt As New DataTable()
            DatabaseConnection.Fill(dt, "SELECT IFNULL(l.Code, '') AS Code FROM employees e LEFT JOIN locations l ON l.Id = e.AttendanceLocationId WHERE e.EmployeeCode = @p0", EmployeeCode.Trim())
            If dt.Rows.Count = 0 Then Return "Employee Code " & EmployeeCode & " not found."
            If Not InUserLocations(dt.Rows(0)("Code").ToString(), UserLocation) Then Return "No Permission."
            Return ""
        End Function

        ''' <summary>True when UserLocation is "" or lists the location Code.</summary>
        Friend Function InUserLocations(Code As String, UserLocation As String) As Boolean
            If If(UserLocation, "") = "" Then Return True
            Return UserLocation.Split(","c).Any(Function(c) c.Trim() <> "" AndAlso String.Equals(c.Trim(), Code, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The optional approver: "" when empty or an existing employee code, else the message.</summary>
        Friend Function CheckApprover(ApprovedByCode As String) As String
            If If(ApprovedByCode, "").Trim() = "" Then Return ""
            If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM employees WHERE EmployeeCode = @p0", ApprovedByCode.Trim())) = 0 Then
                Return "Approver Code " & ApprovedByCode & " not found."
            End If
            Return ""
        End Function

        ''' <summary>Id as a number; "" counts as 0 (new record).</summary>
        Friend Function RecordId(Id As Object) As Integer
            Dim text As String = Convert.ToString(Id).Trim()
            If text = "" Then Return 0
            Return CInt(text)
        End Function

        ''' <summary>
        ''' SQL condition on an employee row aliased e joined to its base location l: base location
        ''' LocationId ("0" = any) and within UserLocation. Binds @pN and @pN+1.
        ''' </summary>
        Friend Function EmployeeFilter(firstParam As Integer) As String
            Dim a As String = "@p" & firstParam, b As String = "@p" & (firstParam + 1)
            Return "(" & a & " IN ('0', '') OR e.AttendanceLocationId = " & a & ") AND (" & b & " = '' OR FIND_IN_SET(l.Code, " & b & "))"
        End Function

        ''' <summary>
        ''' The day requests of Table (compoffs or outduties) in Year with Status ("" = all) of employees
        ''' whose base location is LocationId ("0" = all) within UserLocation, with the columns their
        ''' list pages read; dates "yyyy-MM-dd".
        ''' </summary>
        Friend Function GetDayRequests(Table As String, LocationId As String, UserLocation As String, Year As String, Status As String, err As Data.Common.ErrorObj, SortOrder As String) As DataView
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(r.Id AS CHAR) AS Id, r.EmployeeCode, e.EmployeeName, IFNULL(l.Code, '') AS Location, DATE_FORMAT(r.`Date`, '%Y-%m-%d') AS `Date`, " &
                    "DATE_FORMAT(r.`Date`, '%Y-%m-%d') AS FDate, r.Duration, r.Status, DATE_FORMAT(r.AppliedDate, '%Y-%m-%d') AS AppliedDate, r.ApprovedByCode, IFNULL(a.EmployeeName, '') AS ApprovedBy, " &
                    "IFNULL(DATE_FORMAT(r.ApprovedDate, '%Y-%m-%d'), '') AS ApprovedDate, r.Remarks FROM " & Table & " r JOIN employees e ON e.EmployeeCode = r.EmployeeCode " &
                    "LEFT JOIN locations l ON l.Id = e.AttendanceLocationId LEFT JOIN employees a ON a.EmployeeCode = r.ApprovedByCode " &
                    "WHERE " & EmployeeFilter(0) & " AND YEAR(r.`Date`) = @p2 AND (@p3 = '' OR r.Status = @p3) ORDER BY r.`Date`" & SortDirection(SortOrder) & ", r.EmployeeCode",
                    If(LocationId, "0"), If(UserLocation, ""), If(Year, ""), If(Status, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Id,EmployeeCode,EmployeeName,Location,Date,FDate,Duration,Status,AppliedDate,ApprovedByCode,ApprovedBy,ApprovedDate,Remarks")
            Return New DataView(dt)
        End Function
    End Module
End Namespace
