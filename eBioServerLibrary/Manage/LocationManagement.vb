Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Locations (sites) that devices and employees belong to.</summary>
    Public Class LocationManagement

        ''' <summary>
        ''' Fills dt with Id, Code, Description of the locations the user may see (UserLocation: comma
        ''' list of Codes, "" = all), by Code in SortOrder (" asc"/" desc"). Id comes as text, as the
        ''' drop-downs' placeholder "0" is. dt has Id and Code even on an error.
        ''' </summary>
        Public Shared Sub GetLocationsByUserId(ByRef dt As DataTable, UserLocation As String, UserId As String, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(Id AS CHAR) AS Id, Code, Description FROM locations WHERE @p0 = '' OR FIND_IN_SET(Code, @p0) ORDER BY Code" &
                    SortDirection(SortOrder), If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
                For Each name As String In {"Id", "Code", "Description"}
                    If Not dt.Columns.Contains(name) Then dt.Columns.Add(name)
                Next
            End Try
        End Sub

        ''' <summary>Adds the location when Id is "0", else updates its Code and Description.</summary>
        Public Shared Sub AddUpdateLocation(Location As Data.Master.Location, ByRef err As ErrorObj)
            Try
                If Location.Code = "" Then
                    err.Message = "Please enter the Location Code."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM locations WHERE Code = @p0 AND Id <> @p1", Location.Code, CInt(Location.Id))) > 0 Then
                    err.Message = "Location Code " & Location.Code & " already exists."
                ElseIf CInt(Location.Id) = 0 Then
                    DatabaseConnection.Execute("INSERT INTO locations (Code, Description) VALUES (@p0, @p1)", Location.Code, Location.Description)
                Else
                    DatabaseConnection.Execute("UPDATE locations SET Code = @p0, Description = @p1 WHERE Id = @p2", Location.Code, Location.Description, CInt(Location.Id))
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the location unless a device or an employee still belongs to it.</summary>
        Public Shared Sub DeleteLocation(Id As String, ByRef err As ErrorObj)
            Try
                If CInt(DatabaseConnection.Scalar("SELECT (SELECT COUNT(*) FROM devices WHERE LocationId = @p0) + (SELECT COUNT(*) FROM employees WHERE AttendanceLocationId = @p0)", CInt(Id))) > 0 Then
                    err.Message = "The location is in use by devices or employees."
                ElseIf DatabaseConnection.Execute("DELETE FROM locations WHERE Id = @p0", CInt(Id)) = 0 Then
                    err.Message = "Location not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
