Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities

Namespace Manage
    ''' <summary>
    ''' Pay cycles and their payslips. An open cycle has a payslip for each employee with a salary
    ''' structure in effect on its To date (made when the cycle or its payslips are read); a
    ''' payslip's value of a component is its edited final value, else the structure's value. When a
    ''' cycle is set to "Freezed" its payslips and their values are fixed as they stand.
    ''' </summary>
    Partial Public Class PayCycleManagement

        Private Const PayslipFrom As String = " FROM payslips p JOIN paycycles c ON c.Id = p.PayCycleId JOIN employees e ON e.EmployeeId = p.EmployeeId " &
            "LEFT JOIN locations l ON l.Id = e.AttendanceLocationId "

        ''' <summary>The salary structure of payslip p (cycle c): the employee's latest on or before the To date.</summary>
        Private Const PayslipStructure As String = "(SELECT s.Id FROM salarystructures s WHERE s.EmployeeId = p.EmployeeId AND s.EffectiveDate <= c.ToDate ORDER BY s.EffectiveDate DESC LIMIT 1)"

        Private Const PayslipColumns As String = "Id,PayCycleId,EmployeeId,EmployeeCode,EmployeeName,Department,Designation,AttendanceLocation,PayCycle,PayDate,Status,Remarks"

        ''' <summary>
        ''' Fills dv (a new view) with the cycles whose pay date falls in Year: Id, Name, FromDate,
        ''' ToDate, PayDate ("yyyy-MM-dd"), Status, by From date in SortOrder; PayslipsKey is the
        ''' Id value of the cycle's Payslips.aspx link ("Name=..&amp;Id=..&amp;Year=.." encoded).
        ''' </summary>
        Public Shared Sub GetPayCycles(ByRef dv As DataView, Year As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(Id AS CHAR) AS Id, Name, DATE_FORMAT(FromDate, '%Y-%m-%d') AS FromDate, DATE_FORMAT(ToDate, '%Y-%m-%d') AS ToDate, " &
                    "DATE_FORMAT(PayDate, '%Y-%m-%d') AS PayDate, Status FROM paycycles WHERE YEAR(PayDate) = @p0 ORDER BY paycycles.FromDate" & SortDirection(SortOrder) & ", Id",
                    If(Year, "").Trim())
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Id,Name,FromDate,ToDate,PayDate,Status,PayslipsKey")
            For Each row As DataRow In dt.Rows
                row("PayslipsKey") = URLEncodeDecode.Encode("Name=" & row("Name").ToString() & "&Id=" & row("Id").ToString() & "&Year=" & If(Year, "").Trim())
            Next
            dv = New DataView(dt)
        End Sub

        ''' <summary>Adds the cycle when Id is 0, else updates it; setting "Freezed" fixes its payslips.</summary>
        Public Shared Sub AddUpdatePayCycle(Cycle As Data.Master.PayCycle, ByRef err As ErrorObj)
            Try
                Dim fromDate, toDate, payDate As Date
                Dim name As String = If(Cycle.Name, "").Trim()
                If name = "" Then
                    err.Message = "Please enter the Pay Cycle Name."
                ElseIf Not TryDate(Cycle.FromDate, fromDate) Then
                    err.Message = "Invalid From Date."
                ElseIf Not TryDate(Cycle.ToDate, toDate) Then
                    err.Message = "Invalid To Date."
                ElseIf Not TryDate(Cycle.PayDate, payDate) Then
                    err.Message = "Invalid Pay Date."
                ElseIf toDate < fromDate Then
                    err.Message = "To Date must not be before From Date."
                ElseIf Cycle.Status <> "Open" AndAlso Cycle.Status <> "Freezed" Then
                    err.Message = "Please select the Status."
                End If
                If err.Message <> "" Then Exit Sub
                Dim id As Integer = Cycle.Id
                Dim oldStatus As Object = Nothing
                If id <> 0 Then
                    oldStatus = DatabaseConnection.Scalar("SELECT Status FROM paycycles WHERE Id = @p0", id)
                    If oldStatus Is Nothing Then
                        err.Message = "Pay Cycle not found."
                        Exit Sub
                    End If
                End If
                Dim freezing As Boolean = Cycle.Status = "Freezed" AndAlso Convert.ToString(oldStatus) <> "Freezed"
                ' A cycle being frozen is saved open first, so that its payslips are made for its dates.
                Dim status As String = If(freezing, "Open", Cycle.Status)
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO paycycles (Name, FromDate, ToDate, PayDate, Status) VALUES (@p0, @p1, @p2, @p3, @p4)", name, fromDate, toDate, payDate, status)
                    id = CInt(DatabaseConnection.Scalar("SELECT MAX(Id) FROM paycycles WHERE Name = @p0", name))
                Else
                    DatabaseConnection.Execute("UPDATE paycycles SET Name = @p0, FromDate = @p1, ToDate = @p2, PayDate = @p3, Status = @p4 WHERE Id = @p5", name, fromDate, toDate, payDate, status, id)
                End If
                BuildPayslips()
                If freezing Then
                    DatabaseConnection.Execute("INSERT IGNORE INTO payslipcomponents (PayslipId, PayComponentId, FinalValue, Remarks) " &
                        "SELECT p.Id, ssc.PayComponentId, ssc.Value, '' FROM payslips p JOIN paycycles c ON c.Id = p.PayCycleId " &
                        "JOIN salarystructurecomponents ssc ON ssc.SalaryStructureId = " & PayslipStructure & " WHERE p.PayCycleId = @p0", id)
                    DatabaseConnection.Execute("UPDATE paycycles SET Status = 'Freezed' WHERE Id = @p0", id)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the cycle with its payslips.</summary>
        Public Shared Sub DeletePayCycle(Id As Integer, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM paycycles WHERE Id = @p0", Id) = 0 Then
                    err.Message = "Pay Cycle not found."
                    Exit Sub
                End If
                DatabaseConnection.Execute("DELETE pc FROM payslipcomponents pc JOIN payslips p ON p.Id = pc.PayslipId WHERE p.PayCycleId = @p0", Id)
                DatabaseConnection.Execute("DELETE FROM payslips WHERE PayCycleId = @p0", Id)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Makes the payslips of open cycles match the salary structures: one per employee with a
        ''' structure in effect on the cycle's To date, none for the others.
        ''' </summary>
        Private Shared Sub BuildPayslips()
            DatabaseConnection.Execute("INSERT IGNORE INTO payslips (PayCycleId, EmployeeId) SELECT DISTINCT c.Id, s.EmployeeId FROM paycycles c " &
                "JOIN salarystructures s ON s.EffectiveDate <= c.ToDate JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE c.Status <> 'Freezed'")
            DatabaseConnection.Execute("DELETE p FROM payslips p JOIN paycycles c ON c.Id = p.PayCycleId WHERE c.Status <> 'Freezed' AND NOT EXISTS " &
                "(SELECT 1 FROM salarystructures s JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE s.EmployeeId = p.EmployeeId AND s.EffectiveDate <= c.ToDate)")
            DatabaseConnection.Execute("DELETE pc FROM payslipcomponents pc LEFT JOIN payslips p ON p.Id = pc.PayslipId WHERE p.Id IS NULL")
        End Sub

        ''' <summary>
        ''' Fills dt with the payslips that match condition (over p, c, e, l): PayslipColumns (text
        ''' but PayDate), a column per component ("value" or "value|remarks"; DBNull when none),
        ''' GrossSalary and NetSalary.
        ''' </summary>
        Private Shared Sub FillPayslips(dt As DataTable, condition As String, order As String, values() As Object)
            DatabaseConnection.Fill(dt, "SELECT CAST(p.Id AS CHAR) AS Id, CAST(p.PayCycleId AS CHAR) AS PayCycleId, CAST(p.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, " &
                "e.EmployeeName, e.Department, e.Designation, IFNULL(l.Code, '') AS AttendanceLocation, c.Name AS PayCycle, c.PayDate, c.Status, p.Remarks" &
                PayslipFrom & "WHERE " & condition & " ORDER BY " & order, values)
            Dim componentValues As New DataTable()
            DatabaseConnection.Fill(componentValues, "SELECT CAST(p.Id AS CHAR) AS `Key`, CAST(k.Id AS CHAR) AS PayComponentId, " &
                "IF(pc.PayslipId IS NULL, ssc.Value, IF(pc.Remarks = '', pc.FinalValue, CONCAT(pc.FinalValue, '|', pc.Remarks))) AS Value" &
                PayslipFrom & "CROSS JOIN paycomponents k LEFT JOIN payslipcomponents pc ON pc.PayslipId = p.Id AND pc.PayComponentId = k.Id " &
                "LEFT JOIN salarystructurecomponents ssc ON ssc.PayComponentId = k.Id AND ssc.SalaryStructureId = " & PayslipStructure & " WHERE " & condition, values)
            AddComponentColumns(dt, "Id", componentValues)
        End Sub

        ''' <summary>
        ''' Fills dt with the payslips of the cycle for employees with base location LocationId ("0"
        ''' = all) within UserLocation, and EmployeeCode ("" = all), by EmployeeCode in SortOrder;
        ''' ComponentsKey is the Id value of the payslip's PayslipComponets.aspx link
        ''' ("Id=..&amp;PayCycleId=..&amp;Year=..&amp;Location=..&amp;PayCycleName=.." encoded).
        ''' </summary>
        Public Shared Sub GetPayslips(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, PayCycleId As String, ByRef err As ErrorObj, EmployeeCode As String, SortOrder As String)
            Try
                BuildPayslips()
                Dim cycleId As Integer
                Integer.TryParse(If(PayCycleId, "").Trim(), cycleId)
                FillPayslips(dt, "p.PayCycleId = @p0 AND " & EmployeeFilter(1) & " AND (@p3 = '' OR e.EmployeeCode = @p3)", "e.EmployeeCode" & SortDirection(SortOrder),
                    {cycleId, If(LocationId, "0"), If(UserLocation, ""), If(EmployeeCode, "").Trim()})
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, PayslipColumns & ",GrossSalary,NetSalary,ComponentsKey")
            For Each row As DataRow In dt.Rows
                row("ComponentsKey") = URLEncodeDecode.Encode("Id=" & row("Id").ToString() & "&PayCycleId=" & row("PayCycleId").ToString() & "&Year=" & CDate(row("PayDate")).Year &
                    "&Location=" & LocationId & "&PayCycleName=" & row("PayCycle").ToString())
            Next
        End Sub

        ''' <summary>
        ''' The employee's payslips of the cycles paid from FromDate to ToDate ("yyyy-MM-dd", both
        ''' included), by pay date. The last argument has no effect: the pages pass True (export) and
        ''' False (self-service), and its meaning is not in their code.
        ''' </summary>
        Public Shared Sub GetPayslipsByEmployeeId(ByRef dt As DataTable, FromDate As String, ToDate As String, EmployeeId As Object, ByRef err As ErrorObj, AllPayslips As Boolean)
            Try
                BuildPayslips()
                FillPayslips(dt, "p.EmployeeId = @p0 AND c.PayDate BETWEEN @p1 AND @p2", "c.PayDate, c.Id", {RecordId(EmployeeId), FromDate, ToDate})
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, PayslipColumns & ",GrossSalary,NetSalary")
        End Sub

        ''' <summary>
        ''' For the payslip of the cycle: dtPayslip gets one row (always; DBNull values when the
        ''' payslip is missing) with a column per component holding its value ("final" or
        ''' "final|remarks"), GrossSalary, NetSalary and Remarks; dtOriginal gets the values of the
        ''' salary structure it follows (no row when there is none); Status is the cycle's status.
        ''' </summary>
        Public Shared Sub GetPayslipDetailsbyId(PayslipId As String, PayCycleId As String, ByRef dtPayslip As DataTable, ByRef dtOriginal As DataTable, ByRef Status As String, ByRef err As ErrorObj)
            Try
                Dim payslip, cycle As Integer
                Integer.TryParse(If(PayslipId, "").Trim(), payslip)
                Integer.TryParse(If(PayCycleId, "").Trim(), cycle)
                FillPayslips(dtPayslip, "p.Id = @p0 AND p.PayCycleId = @p1", "p.Id", {payslip, cycle})
                If dtPayslip.Rows.Count = 0 Then
                    err.Message = "Payslip not found."
                    dtPayslip.Rows.Add(dtPayslip.NewRow())
                    Exit Sub
                End If
                Status = dtPayslip.Rows(0)("Status").ToString()
                DatabaseConnection.Fill(dtOriginal, "SELECT CAST(p.Id AS CHAR) AS Id FROM payslips p JOIN paycycles c ON c.Id = p.PayCycleId WHERE p.Id = @p0 AND " &
                    PayslipStructure & " IS NOT NULL", payslip)
                Dim originalValues As New DataTable()
                DatabaseConnection.Fill(originalValues, "SELECT CAST(p.Id AS CHAR) AS `Key`, CAST(ssc.PayComponentId AS CHAR) AS PayComponentId, ssc.Value " &
                    "FROM payslips p JOIN paycycles c ON c.Id = p.PayCycleId JOIN salarystructurecomponents ssc ON ssc.SalaryStructureId = " & PayslipStructure & " WHERE p.Id = @p0", payslip)
                AddComponentColumns(dtOriginal, "Id", originalValues)
            Catch ex As Exception
                err.Message = ex.Message
                If dtPayslip.Rows.Count = 0 Then dtPayslip.Rows.Add(dtPayslip.NewRow())
            End Try
        End Sub

        ''' <summary>Sets the payslip's final value and remarks of the component; "" on success, else the error.</summary>
        Public Shared Function UpdatePayslipComponent(PayslipId As String, PayComponentId As String, FinalValue As Decimal, Remarks As String) As String
            Try
                Dim payslip, component As Integer
                Integer.TryParse(If(PayslipId, "").Trim(), payslip)
                Integer.TryParse(If(PayComponentId, "").Trim(), component)
                Dim status As Object = DatabaseConnection.Scalar("SELECT c.Status FROM payslips p JOIN paycycles c ON c.Id = p.PayCycleId WHERE p.Id = @p0", payslip)
                If status Is Nothing Then Return "Payslip not found."
                If status.ToString() = "Freezed" Then Return "The Pay Cycle is freezed."
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM paycomponents WHERE Id = @p0", component)) = 0 Then Return "Pay Component not found."
                DatabaseConnection.Execute("INSERT INTO payslipcomponents (PayslipId, PayComponentId, FinalValue, Remarks) VALUES (@p0, @p1, @p2, @p3) " &
                    "ON DUPLICATE KEY UPDATE FinalValue = VALUES(FinalValue), Remarks = VALUES(Remarks)", payslip, component, FinalValue.ToString(Globalization.CultureInfo.InvariantCulture), If(Remarks, "").Replace("|", "/"))
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function
    End Class
End Namespace
