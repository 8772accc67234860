Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities

Namespace Manage
    ''' <summary>
    ''' Salary structures: an employee's value for each pay component from an effective date on.
    ''' GrossSalary and NetSalary follow from the values (PayrollCommon).
    ''' </summary>
    Partial Public Class SalaryStructureManagement

        Private Const StructureFrom As String = " FROM salarystructures s JOIN employees e ON e.EmployeeId = s.EmployeeId LEFT JOIN locations l ON l.Id = e.AttendanceLocationId "

        ''' <summary>Fills dt with the structures matching condition (over s, e, l), their component values, gross and net.</summary>
        Private Shared Sub FillStructures(dt As DataTable, condition As String, order As String, values() As Object)
            DatabaseConnection.Fill(dt, "SELECT CAST(s.Id AS CHAR) AS Id, CAST(s.EmployeeId AS CHAR) AS EmployeeId, e.EmployeeCode, e.EmployeeName, " &
                "IFNULL(l.Code, '') AS AttendanceLocation, s.EffectiveDate, s.Remarks" & StructureFrom & "WHERE " & condition & " ORDER BY " & order, values)
            Dim componentValues As New DataTable()
            DatabaseConnection.Fill(componentValues, "SELECT CAST(s.Id AS CHAR) AS `Key`, CAST(ssc.PayComponentId AS CHAR) AS PayComponentId, ssc.Value" &
                StructureFrom & "JOIN salarystructurecomponents ssc ON ssc.SalaryStructureId = s.Id WHERE " & condition, values)
            AddComponentColumns(dt, "Id", componentValues)
        End Sub

        ''' <summary>
        ''' Fills dv (a new view) with the structures effective in Year of employees with base location
        ''' LocationId ("0" = all) within UserLocation: Id, EmployeeId, EmployeeCode, EmployeeName,
        ''' AttendanceLocation, EffectiveDate ("yyyy-MM-dd"), Remarks, a column per component,
        ''' GrossSalary, NetSalary; by effective date in SortOrder, then EmployeeCode. ComponentsKey
        ''' is the Id value of the structure's SalaryStructureComponents.aspx link
        ''' ("Id=..&amp;Location=..&amp;Year=.." encoded).
        ''' </summary>
        Public Shared Sub GetSalaryStructures(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, Year As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable()
            Try
                FillStructures(dt, "YEAR(s.EffectiveDate) = @p0 AND " & EmployeeFilter(1), "s.EffectiveDate" & SortDirection(SortOrder) & ", e.EmployeeCode",
                    {If(Year, "").Trim(), If(LocationId, "0"), If(UserLocation, "")})
                dt.Columns("EffectiveDate").ColumnName = "EffectiveDateValue"
                dt.Columns.Add("EffectiveDate", GetType(String))
                For Each row As DataRow In dt.Rows
                    row("EffectiveDate") = CDate(row("EffectiveDateValue")).ToString("yyyy-MM-dd")
                Next
                dt.Columns.Remove("EffectiveDateValue")
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Id,EmployeeId,EmployeeCode,EmployeeName,AttendanceLocation,EffectiveDate,Remarks,GrossSalary,NetSalary,ComponentsKey")
            For Each row As DataRow In dt.Rows
                row("ComponentsKey") = URLEncodeDecode.Encode("Id=" & row("Id").ToString() & "&Location=" & LocationId & "&Year=" & If(Year, "").Trim())
            Next
            dv = New DataView(dt)
        End Sub

        ''' <summary>Adds the structure when Id is 0, else updates it; the employee (by code) must be within UserLocation.</summary>
        Public Shared Sub AddUpdateSalaryStructure(Salary As Data.Master.SalaryStructure, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Try
                Dim effectiveDate As Date
                Dim code As String = If(Salary.EmployeeCode, "").Trim()
                err.Message = CheckEmployee(code, UserLocation)
                If err.Message = "" AndAlso Not TryDate(Salary.EffectiveDate, effectiveDate) Then err.Message = "Invalid Effective Date."
                If err.Message <> "" Then Exit Sub
                Dim employeeId As Integer = CInt(DatabaseConnection.Scalar("SELECT EmployeeId FROM employees WHERE EmployeeCode = @p0", code))
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM salarystructures WHERE EmployeeId = @p0 AND EffectiveDate = @p1 AND Id <> @p2", employeeId, effectiveDate, Salary.Id)) > 0 Then
                    err.Message = "Employee " & code & " already has a Salary Structure effective on " & effectiveDate.ToString("dd MMM yyyy", Globalization.CultureInfo.InvariantCulture) & "."
                ElseIf Salary.Id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO salarystructures (EmployeeId, EffectiveDate, Remarks) VALUES (@p0, @p1, @p2)", employeeId, effectiveDate, If(Salary.Remarks, ""))
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM salarystructures WHERE Id = @p0", Salary.Id)) = 0 Then
                    err.Message = "Salary Structure not found."
                Else
                    DatabaseConnection.Execute("UPDATE salarystructures SET EmployeeId = @p0, EffectiveDate = @p1, Remarks = @p2 WHERE Id = @p3", employeeId, effectiveDate, If(Salary.Remarks, ""), Salary.Id)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the structure with its component values.</summary>
        Public Shared Sub DeleteSalaryStructure(Id As Integer, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM salarystructures WHERE Id = @p0", Id) = 0 Then
                    err.Message = "Salary Structure not found."
                    Exit Sub
                End If
                DatabaseConnection.Execute("DELETE FROM salarystructurecomponents WHERE SalaryStructureId = @p0", Id)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Fills dt with one row (always; DBNull values when the structure is missing): Id,
        ''' EmployeeCode, EmployeeName, EffectiveDate, Remarks, a column per component, GrossSalary, NetSalary.
        ''' </summary>
        Public Shared Sub GetSalaryStructureDetailsbyId(SalaryStructureId As String, ByRef dt As DataTable, ByRef err As ErrorObj)
            Try
                Dim id As Integer
                Integer.TryParse(If(SalaryStructureId, "").Trim(), id)
                FillStructures(dt, "s.Id = @p0", "s.Id", {id})
                If dt.Rows.Count = 0 Then
                    err.Message = "Salary Structure not found."
                    dt.Rows.Add(dt.NewRow())
                End If
            Catch ex As Exception
                err.Message = ex.Message
                If dt.Rows.Count = 0 Then dt.Rows.Add(dt.NewRow())
            End Try
        End Sub

        ''' <summary>Sets the structure's value of the component; "" removes it.</summary>
        Public Shared Sub UpdateSalaryStructureComponent(SalaryStructureId As String, PayComponentId As String, Value As String, ByRef err As ErrorObj)
            Try
                Dim id, component As Integer
                Integer.TryParse(If(SalaryStructureId, "").Trim(), id)
                Integer.TryParse(If(PayComponentId, "").Trim(), component)
                If CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM salarystructures WHERE Id = @p0", id)) = 0 Then
                    err.Message = "Salary Structure not found."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM paycomponents WHERE Id = @p0", component)) = 0 Then
                    err.Message = "Pay Component not found."
                ElseIf If(Value, "").Trim() = "" Then
                    DatabaseConnection.Execute("DELETE FROM salarystructurecomponents WHERE SalaryStructureId = @p0 AND PayComponentId = @p1", id, component)
                Else
                    DatabaseConnection.Execute("INSERT INTO salarystructurecomponents (SalaryStructureId, PayComponentId, Value) VALUES (@p0, @p1, @p2) " &
                        "ON DUPLICATE KEY UPDATE Value = VALUES(Value)", id, component, Value.Trim())
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Fills dt with the employee's structure in effect on OnDate ("yyyy-MM-dd"; no row when
        ''' none): Id, EffectiveDate (a date), Remarks, a column per component, GrossSalary, NetSalary (text).
        ''' </summary>
        Public Shared Sub GetSalaryStructureByEmployeeId(ByRef dt As DataTable, OnDate As String, EmployeeId As Object, ByRef err As ErrorObj)
            Try
                FillStructures(dt, "s.Id = (SELECT s2.Id FROM salarystructures s2 WHERE s2.EmployeeId = @p0 AND s2.EffectiveDate <= @p1 ORDER BY s2.EffectiveDate DESC LIMIT 1)",
                    "s.Id", {RecordId(EmployeeId), OnDate})
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
