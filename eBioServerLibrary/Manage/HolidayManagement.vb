Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Holidays of one location, or of every location (LocationId 0).</summary>
    Partial Public Class HolidayManagement

        ''' <summary>
        ''' Holidays of Year for location LocationId ("0" = all; a location's list holds the
        ''' every-location holidays too) that the user may see (UserLocation: comma list of location
        ''' Codes, "" = all). Columns Id, Date ("dd-MM-yyyy"), Name, Location, FDate ("yyyy-MM-dd"),
        ''' LocationId; by date in SortOrder.
        ''' </summary>
        Public Shared Sub GetHolidays(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, Year As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(h.Id AS CHAR) AS Id, DATE_FORMAT(h.`Date`, '%d-%m-%Y') AS `Date`, h.Name, IFNULL(l.Code, 'All Locations') AS Location, " &
                    "DATE_FORMAT(h.`Date`, '%Y-%m-%d') AS FDate, CAST(h.LocationId AS CHAR) AS LocationId FROM holidays h LEFT JOIN locations l ON l.Id = h.LocationId " &
                    "WHERE YEAR(h.`Date`) = @p0 AND (@p1 IN ('0', '') OR h.LocationId = @p1 OR h.LocationId = 0) AND (@p2 = '' OR h.LocationId = 0 OR FIND_IN_SET(l.Code, @p2)) " &
                    "ORDER BY h.`Date`" & SortDirection(SortOrder) & ", h.Name", If(Year, ""), If(LocationId, "0"), If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Id,Date,Name,Location,FDate,LocationId")
            dv = New DataView(dt)
        End Sub

        ''' <summary>Adds the holiday when Id is "0", else updates it. One holiday per date and location.</summary>
        Public Shared Sub AddUpdateHoliday(Holiday As Holiday, ByRef err As ErrorObj)
            Try
                Dim id As Integer = RecordId(Holiday.Id)
                Dim day As Date
                Dim locationId As Integer = RecordId(Holiday.LocationId)
                If If(Holiday.Name, "").Trim() = "" Then
                    err.Message = "Please enter the Holiday Name."
                ElseIf Not TryDate(Holiday.HolidayDate, day) Then
                    err.Message = "Invalid Date " & Holiday.HolidayDate & "."
                ElseIf locationId <> 0 AndAlso CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM locations WHERE Id = @p0", locationId)) = 0 Then
                    err.Message = "Location not found."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM holidays WHERE `Date` = @p0 AND LocationId = @p1 AND Id <> @p2", day, locationId, id)) > 0 Then
                    err.Message = "A holiday on " & day.ToString("dd-MM-yyyy") & " already exists for this location."
                ElseIf id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO holidays (Name, LocationId, `Date`) VALUES (@p0, @p1, @p2)", Holiday.Name.Trim(), locationId, day)
                ElseIf DatabaseConnection.Execute("UPDATE holidays SET Name = @p0, LocationId = @p1, `Date` = @p2 WHERE Id = @p3", Holiday.Name.Trim(), locationId, day, id) = 0 Then
                    err.Message = "Holiday not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the holiday; a user limited to some locations may not delete another location's or an every-location holiday.</summary>
        Public Shared Sub DeleteHoliday(Id As Integer, UserLocation As String, ByRef err As ErrorObj)
            Try
                Dim dt As New DataTable()
                DatabaseConnection.Fill(dt, "SELECT h.LocationId, IFNULL(l.Code, '') AS Code FROM holidays h LEFT JOIN locations l ON l.Id = h.LocationId WHERE h.Id = @p0", Id)
                If dt.Rows.Count = 0 Then
                    err.Message = "Holiday not found."
                ElseIf If(UserLocation, "") <> "" AndAlso (CInt(dt.Rows(0)("LocationId")) = 0 OrElse Not InUserLocations(dt.Rows(0)("Code").ToString(), UserLocation)) Then
                    err.Message = "No Permission."
                Else
                    DatabaseConnection.Execute("DELETE FROM holidays WHERE Id = @p0", Id)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
