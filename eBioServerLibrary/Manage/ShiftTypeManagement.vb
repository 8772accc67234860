Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    ''' <summary>Shift types (table shifttypes); LocationId 0 = every location.</summary>
    Partial Public Class ShiftTypeManagement

        ''' <summary>
        ''' The column names match the aliases selected by GetShiftTypes. They are used to add any
        ''' missing columns when the query fails.
        ''' </summary>
        Private Const ShiftTypeColumns As String = "Id,Code,Name,Location,LocationId,BeginTime,EndTime,PartialDayBeginTime,PartialDayEndTime,PartialDay,FullDayDuration,PartialDayDuration,PunchBeginBefore,PunchEndAfter"

        ''' <summary>
        ''' Shift types of location LocationId ("0" = all; a location's list holds the every-location
        ''' ones too) that the user may see, by Code in SortOrder. dv holds the columns even on an error.
        ''' </summary>
        Public Shared Sub GetShiftTypes(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj, SortOrder As String)
            ' dt is declared outside the Try so EnsureColumns can still give dv the columns after
            ' an error.
            Dim dt As New DataTable()
            Try
                ' Passing "0" or "" for the location lists every type. Any other location id lists
                ' that location's types plus those with LocationId 0. A non-empty UserLocation
                ' also keeps LocationId 0 rows and those whose location code is in its
                ' comma-separated list, matched with FIND_IN_SET. A LocationId with no matching
                ' locations row shows "All Locations".
                DatabaseConnection.Fill(dt, "SELECT CAST(s.Id AS CHAR) AS Id, s.Code, s.Name, IFNULL(l.Code, 'All Locations') AS Location, CAST(s.LocationId AS CHAR) AS LocationId, s.BeginTime, s.EndTime, " &
                    "s.PartialDayBeginTime, s.PartialDayEndTime, s.PartialDay, s.FullDayDuration, s.PartialDayDuration, s.PunchBeginBefore, s.PunchEndAfter " &
                    "FROM shifttypes s LEFT JOIN locations l ON l.Id = s.LocationId WHERE (@p0 IN ('0', '') OR s.LocationId = @p0 OR s.LocationId = 0) " &
                    "AND (@p1 = '' OR s.LocationId = 0 OR FIND_IN_SET(l.Code, @p1)) ORDER BY s.Code" & SortDirection(SortOrder), If(LocationId, "0"), If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, ShiftTypeColumns)
            dv = New DataView(dt)
        End Sub

        ''' <summary>Adds the shift type when Id is "0", else updates it. Times and durations are "HH:mm"; the partial-day ones only when PartialDay is a weekday.</summary>
        Public Shared Sub AddUpdateShiftType(ShiftType As ShiftType, ByRef err As ErrorObj)
            Try
                Dim id As Integer = RecordId(ShiftType.Id)
                Dim locationId As Integer = RecordId(ShiftType.LocationId)
                Dim code As String = If(ShiftType.Code, "").Trim()
                ' PartialDay counts as set only when it is neither Nothing, "None" nor "". For
                ' example, "Saturday" makes the partial-day fields required.
                Dim hasPartialDay As Boolean = If(ShiftType.PartialDay, "None") <> "None" AndAlso If(ShiftType.PartialDay, "") <> ""
                ' The checks run in order, and only the first failing check's message is reported.
                ' The database lookups run only after all field checks pass.
                If code = "" Then
                    err.Message = "Please enter the Shift Code."
                ElseIf If(ShiftType.Name, "").Trim() = "" Then
                    err.Message = "Please enter the Shift Name."
                ElseIf Not IsTime(ShiftType.BeginTime) OrElse Not IsTime(ShiftType.EndTime) Then
                    err.Message = "Invalid Begin or End Time (HH:mm)."
                ElseIf Not IsTime(ShiftType.FullDayDuration) Then
                    err.Message = "Invalid Full Day Duration (HH:mm)."
                ElseIf Not IsTime(ShiftType.PunchBeginBefore) OrElse Not IsTime(ShiftType.PunchEndAfter) Then
                    err.Message = "Invalid Punch Begin Before or Punch End After (HH:mm)."
                ElseIf hasPartialDay AndAlso (Not IsTime(ShiftType.PartialDayBeginTime) OrElse Not IsTime(ShiftType.PartialDayEndTime) OrElse Not IsTime(ShiftType.PartialDayDuration)) Then
                    err.Message = "Invalid Partial Day Begin Time, End Time or Duration (HH:mm)."
                ElseIf locationId <> 0 AndAlso CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM locations WHERE Id = @p0", locationId)) = 0 Then
                    err.Message = "Location not found."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM shifttypes WHERE Code = @p0 AND Id <> @p1", code, id)) > 0 Then
                    err.Message = "Shift Code " & code & " already exists."
                End If
                If err.Message <> "" Then Exit Sub
                ' The values are ordered as @p0 to @p12. Id comes last and is used only by the
                ' UPDATE's WHERE clause. Without a partial day, the partial-day times and duration
                ' are stored as "" and PartialDay as "None", whatever was entered.
                Dim values As Object() = {code, ShiftType.Name.Trim(), locationId, ShiftType.BeginTime.Trim(), ShiftType.EndTime.Trim(),
                    If(hasPartialDay, ShiftType.PartialDayBeginTime.Trim(), ""), If(hasPartialDay, ShiftType.PartialDayEndTime.Trim(), ""), If(hasPartialDay, ShiftType.PartialDay, "None"),
                    ShiftType.FullDayDuration.Trim(), If(hasPartialDay, ShiftType.PartialDayDuration.Trim(), ""), ShiftType.PunchBeginBefore.Trim(), ShiftType.PunchEndAfter.Trim(), id}
                ' Id 0 adds a new type; any other Id updates the existing one.
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO shifttypes (Code, Name, LocationId, BeginTime, EndTime, PartialDayBeginTime, PartialDayEndTime, PartialDay, FullDayDuration, " &
                        "PartialDayDuration, PunchBeginBefore, PunchEndAfter) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)", values)
                Else
                    ' The current code is read before the update so a rename can be carried over
                    ' afterwards. Nothing here means the Id matches no stored type.
                    Dim oldCode As Object = DatabaseConnection.Scalar("SELECT Code FROM shifttypes WHERE Id = @p0", id)
                    If oldCode Is Nothing Then
                        err.Message = "Shift Type not found."
                        Exit Sub
                    End If
                    DatabaseConnection.Execute("UPDATE shifttypes SET Code = @p0, Name = @p1, LocationId = @p2, BeginTime = @p3, EndTime = @p4, PartialDayBeginTime = @p5, " &
                        "PartialDayEndTime = @p6, PartialDay = @p7, FullDayDuration = @p8, PartialDayDuration = @p9, PunchBeginBefore = @p10, PunchEndAfter = @p11 WHERE Id = @p12", values)
                    ' A renamed code stays the code of the employees and schedule days that used it.
                    If oldCode.ToString() <> code Then
                        ' Here @p0 is the old code and @p1 the new one. The two updates run as
                        ' separate statements after the shift type update.
                        DatabaseConnection.Execute("UPDATE employees SET DefaultShiftCode = @p1 WHERE DefaultShiftCode = @p0", oldCode.ToString(), code)
                        DatabaseConnection.Execute("UPDATE shiftschedule SET ShiftCode = @p1 WHERE ShiftCode = @p0", oldCode.ToString(), code)
                    End If
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Deletes the shift type unless an employee's default shift or a schedule day uses it; a
        ''' user limited to some locations may not delete another location's or an every-location one.
        ''' </summary>
        Public Shared Sub DeleteShiftType(Id As Integer, UserLocation As String, ByRef err As ErrorObj)
            Try
                Dim dt As New DataTable()
                ' A single query fetches the code for the in-use check plus the location id and
                ' code for the permission check. LocationCode is "" for a type whose location has
                ' no matching row.
                DatabaseConnection.Fill(dt, "SELECT s.Code, s.LocationId, IFNULL(l.Code, '') AS LocationCode FROM shifttypes s LEFT JOIN locations l ON l.Id = s.LocationId WHERE s.Id = @p0", Id)
                If dt.Rows.Count = 0 Then
                    err.Message = "Shift Type not found."
                ElseIf If(UserLocation, "") <> "" AndAlso (CInt(dt.Rows(0)("LocationId")) = 0 OrElse Not InUserLocations(dt.Rows(0)("LocationCode").ToString(), UserLocation)) Then
                    err.Message = "No Permission."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT (SELECT COUNT(*) FROM employees WHERE DefaultShiftCode = @p0) + (SELECT COUNT(*) FROM shiftschedule WHERE ShiftCode = @p0)", dt.Rows(0)("Code").ToString())) > 0 Then
                    err.Message = "Shift Type " & dt.Rows(0)("Code").ToString() & " is in use."
                Else
                    ' The delete runs only after the type is found, the user is permitted, and the
                    ' code is unused.
                    DatabaseConnection.Execute("DELETE FROM shifttypes WHERE Id = @p0", Id)
                End If
            Catch ex As Exception
                ' Any exception, including one from the lookups, is reported through err.Message.
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
