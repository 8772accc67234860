Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>
    ''' The dashboard's counts and lists for a day and a location ("0" = all), within the user's
    ''' locations (Location: comma list of codes, "" = all). An employee belongs to the location of
    ''' its AttendanceLocationId and is present when it has a punch in devicelogs from FromDate up to
    ''' (not including) ToDate; the others are absent. A device is online when its LastPing is at most
    ''' 300 seconds old (the desktop program's rule), else offline.
    ''' </summary>
    Partial Public Class DashboardManagement

        Private Const EmployeeScope As String = "FROM employees e LEFT JOIN locations loc ON loc.Id = e.AttendanceLocationId " &
            "WHERE (@p0 = '0' OR e.AttendanceLocationId = @p0) AND (@p1 = '' OR FIND_IN_SET(loc.Code, @p1)) "
        Private Const Punched As String = "EXISTS (SELECT 1 FROM devicelogs l WHERE l.EmployeeCode = e.EmployeeCode AND l.LogDate >= @p2 AND l.LogDate < @p3)"
        Private Const DeviceScope As String = "FROM devices d LEFT JOIN locations loc ON loc.Id = d.LocationId " &
            "WHERE (@p0 = '0' OR d.LocationId = @p0) AND (@p1 = '' OR FIND_IN_SET(loc.Code, @p1)) "
        Private Const Online As String = "(d.LastPing IS NOT NULL AND d.LastPing >= NOW() - INTERVAL 300 SECOND)"

        Public Shared Sub GetDashboard(FromDate As String, ToDate As String, LocationId As String, UserId As Integer, Location As String,
                                       ByRef Present As String, ByRef Absent As String, ByRef ActiveDevices As String, ByRef InActiveDevices As String, err As ErrorObj)
            Try
                Dim loc As String = If(LocationId, "0"), userLoc As String = If(Location, "")
                Dim total As Integer = CInt(DatabaseConnection.Scalar("SELECT COUNT(*) " & EmployeeScope, loc, userLoc))
                Dim here As Integer = CInt(DatabaseConnection.Scalar("SELECT COUNT(*) " & EmployeeScope & "AND " & Punched, loc, userLoc, FromDate, ToDate))
                Dim devices As Integer = CInt(DatabaseConnection.Scalar("SELECT COUNT(*) " & DeviceScope, loc, userLoc))
                Dim live As Integer = CInt(DatabaseConnection.Scalar("SELECT COUNT(*) " & DeviceScope & "AND " & Online, loc, userLoc))
                Present = here.ToString()
                Absent = (total - here).ToString()
                ActiveDevices = live.ToString()
                InActiveDevices = (devices - live).ToString()
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Status "Present" or "Absent": Id, EmployeeCode, EmployeeName, Location, FirstPunch, LastPunch, Direction (of the last punch).</summary>
        Public Shared Sub GetEmployeeByStatus(FromDate As String, ToDate As String, LocationId As String, UserId As Integer, Location As String, Status As String,
                                              ByRef dt As DataTable, err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT e.EmployeeId AS Id, e.EmployeeCode, e.EmployeeName, IFNULL(loc.Code, '') AS Location, " &
                    "IFNULL((SELECT DATE_FORMAT(MIN(l.LogDate), '%H:%i:%s') FROM devicelogs l WHERE l.EmployeeCode = e.EmployeeCode AND l.LogDate >= @p2 AND l.LogDate < @p3), '') AS FirstPunch, " &
                    "IFNULL((SELECT DATE_FORMAT(MAX(l.LogDate), '%H:%i:%s') FROM devicelogs l WHERE l.EmployeeCode = e.EmployeeCode AND l.LogDate >= @p2 AND l.LogDate < @p3), '') AS LastPunch, " &
                    "IFNULL((SELECT l.Direction FROM devicelogs l WHERE l.EmployeeCode = e.EmployeeCode AND l.LogDate >= @p2 AND l.LogDate < @p3 ORDER BY l.LogDate DESC LIMIT 1), '') AS Direction " &
                    EmployeeScope & "AND " & If(Status = "Absent", "NOT ", "") & Punched & " ORDER BY e.EmployeeCode",
                    If(LocationId, "0"), If(Location, ""), FromDate, ToDate)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Status "Online" or "Offline": DeviceId, DeviceName, SerialNumber, Location, LastPing, ActivationCode, Activated (Yes/No).</summary>
        Public Shared Sub GetDeviceByStatus(LocationId As String, UserId As Integer, Location As String, Status As String, ByRef dt As DataTable, err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT d.DeviceId, d.DeviceName, d.SerialNumber, IFNULL(loc.Code, '') AS Location, " &
                    "IFNULL(DATE_FORMAT(d.LastPing, '%Y-%m-%d %H:%i:%s'), '') AS LastPing, d.DeviceActivationCode AS ActivationCode, IF(d.DeviceActivationCode = '', 'No', 'Yes') AS Activated " &
                    DeviceScope & "AND " & If(Status = "Offline", "NOT ", "") & Online & " ORDER BY d.DeviceName",
                    If(LocationId, "0"), If(Location, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
