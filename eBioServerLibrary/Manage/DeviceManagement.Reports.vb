Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>The punch report.</summary>
    Partial Public Class DeviceManagement

        ''' <summary>
        ''' Fills Company and adds dtPunches to ds: the punches of FromDate..ToDate ("yyyy-MM-dd",
        ''' whole days) on devices whose name contains DeviceName ("" = all) of the employees
        ''' EmployeeCode (comma list, "" = all). The employee-wise report takes the employees' punches
        ''' (base location LocationId, "0" = all) by employee and time; the device-wise report takes
        ''' every punch of the devices at LocationId by device and time. Columns EmployeeCode,
        ''' LogDate, EmployeeName, Department, Designation, DeviceName, LastPing, VerificationType,
        ''' DeviceDirection, Direction.
        ''' </summary>
        Public Shared Sub GetLDevicePunchesDataSet(Company As Company, ds As DataSet, LocationId As String, DeviceName As String, EmployeeCode As String, FromDate As String, ToDate As String,
                                                   IsEmployeeReport As Boolean, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable("dtPunches")
            Try
                CompanyManagement.GetCompanyDetails(Company, err)
                Dim location As String = If(IsEmployeeReport, "e.AttendanceLocationId", "v.LocationId")
                Dim order As String = If(IsEmployeeReport, "d.EmployeeCode, d.LogDate", "v.DeviceName, d.LogDate")
                DatabaseConnection.Fill(dt, "SELECT d.EmployeeCode, d.LogDate, IFNULL(e.EmployeeName, '') AS EmployeeName, IFNULL(e.Department, '') AS Department, " &
                    "IFNULL(e.Designation, '') AS Designation, IFNULL(v.DeviceName, '') AS DeviceName, v.LastPing, IFNULL(t.Name, CAST(d.VerificationType AS CHAR)) AS VerificationType, " &
                    "IFNULL(v.DeviceDirection, 'DEVICE') AS DeviceDirection, d.Direction FROM devicelogs d LEFT JOIN devices v ON v.DeviceId = d.DeviceId " &
                    "LEFT JOIN employees e ON e.EmployeeCode = d.EmployeeCode LEFT JOIN verificationtypes t ON t.Id = d.VerificationType " &
                    "WHERE (@p0 IN ('0', '') OR " & location & " = @p0) AND (@p1 = '' OR REPLACE(v.DeviceName, ' ', '') LIKE CONCAT('%', @p1, '%')) " &
                    "AND (@p2 = '' OR FIND_IN_SET(d.EmployeeCode, @p2)) AND d.LogDate >= @p3 AND d.LogDate < DATE_ADD(@p4, INTERVAL 1 DAY)" &
                    If(IsEmployeeReport, " AND e.EmployeeId IS NOT NULL", "") & " ORDER BY " & order & SortDirection(SortOrder),
                    If(LocationId, "0"), If(DeviceName, ""), If(EmployeeCode, "").Trim(","c), FromDate, ToDate)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "EmployeeCode,LogDate,EmployeeName,Department,Designation,DeviceName,LastPing,VerificationType,DeviceDirection,Direction")
            ds.Tables.Add(dt)
        End Sub
    End Class
End Namespace
