Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Visitor desks: the kiosks that record visits, and their sign-in.</summary>
    Public Class VisitorDeskManagement

        ''' <summary>What the web service's ValidateVisitorDesk takes off the UUID before it encrypts it.</summary>
        Private Const TokenOffset As Long = 1234567

        ''' <summary>
        ''' Signs a desk in: Token is the decrypted desk token (the desk's UUID less the offset the
        ''' web service takes off), LoginName and EncPassword its sign-in. Returns "" and fills the
        ''' desk's Id, Name and LocationId when all three match one desk, else the message.
        ''' </summary>
        Public Shared Function GetLoginDetails(Token As String, LoginName As String, EncPassword As String, ByRef VisitorDeskId As String, ByRef DeskName As String, ByRef LocationId As String) As String
            Try
                Dim number As Long
                If Not Long.TryParse(If(Token, "").Trim(), number) Then Return "Invalid Visitor Desk."
                Dim dt As New DataTable()
                DatabaseConnection.Fill(dt, "SELECT Id, UUID, Name, LocationId FROM visitordesks WHERE LoginName = @p0 AND Password = @p1", If(LoginName, ""), If(EncPassword, ""))
                For Each row As DataRow In dt.Rows
                    Dim uuid As Long
                    If Long.TryParse(row("UUID").ToString(), uuid) AndAlso uuid = number + TokenOffset Then
                        VisitorDeskId = row("Id").ToString()
                        DeskName = row("Name").ToString()
                        LocationId = row("LocationId").ToString()
                        Return ""
                    End If
                Next
                Return "Invalid Login Name or Password."
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Shared Function IsCorrectPassword(VisitorDeskId As String, EncPassword As String, ByRef err As ErrorObj) As Boolean
            Try
                Return CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM visitordesks WHERE Id = @p0 AND Password = @p1", ParseId(VisitorDeskId), If(EncPassword, ""))) > 0
            Catch ex As Exception
                err.Message = ex.Message
                Return False
            End Try
        End Function

        Public Shared Sub ChangePassword(VisitorDeskId As String, EncPassword As String, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("UPDATE visitordesks SET Password = @p0 WHERE Id = @p1", If(EncPassword, ""), ParseId(VisitorDeskId)) = 0 Then
                    err.Message = "Visitor Desk not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Desks at location LocationId ("0" or "" = all) within UserLocation (comma list of
        ''' location Codes, "" = all): Id, UUID, Name, Location (Code, "" for every location),
        ''' LocationId, LoginName. dv holds the columns even on an error.
        ''' </summary>
        Public Shared Sub GetVisitorDesks(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(d.Id AS CHAR) AS Id, d.UUID, d.Name, IFNULL(l.Code, '') AS Location, CAST(d.LocationId AS CHAR) AS LocationId, d.LoginName " &
                    "FROM visitordesks d LEFT JOIN locations l ON l.Id = d.LocationId " &
                    "WHERE (@p0 IN ('0', '') OR d.LocationId = @p0) AND (@p1 = '' OR FIND_IN_SET(l.Code, @p1)) ORDER BY d.Name",
                    If(LocationId, "0"), If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Id,UUID,Name,Location,LocationId,LoginName")
            dv = New DataView(dt)
        End Sub

        ''' <summary>
        ''' Adds the desk when Id is 0, else updates it; a Password of "" keeps the stored one. The
        ''' UUID must be a whole number (the web service makes the desk token from it) and, like the
        ''' login name, belong to no other desk.
        ''' </summary>
        Public Shared Sub AddUpdateVisitorDesk(Desk As Data.Master.VisitorDesk, ByRef err As ErrorObj)
            Try
                Dim uuid As Integer
                If Desk.Name = "" Then
                    err.Message = "Please enter the Name."
                ElseIf Not Integer.TryParse(Desk.UUID, uuid) Then
                    err.Message = "UUID must be a number."
                ElseIf Desk.LoginName = "" Then
                    err.Message = "Please enter the Login Name."
                ElseIf Desk.Id = 0 AndAlso Desk.Password = "" Then
                    err.Message = "Please enter the Password."
                ElseIf ParseId(Desk.LocationId) <> 0 AndAlso DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Id = @p0", ParseId(Desk.LocationId)) Is Nothing Then
                    err.Message = "Location not found."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM visitordesks WHERE UUID = @p0 AND Id <> @p1", Desk.UUID, Desk.Id)) > 0 Then
                    err.Message = "UUID " & Desk.UUID & " already exists."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM visitordesks WHERE LoginName = @p0 AND Id <> @p1", Desk.LoginName, Desk.Id)) > 0 Then
                    err.Message = "Login Name " & Desk.LoginName & " already exists."
                ElseIf Desk.Id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO visitordesks (UUID, Name, LocationId, LoginName, Password) VALUES (@p0, @p1, @p2, @p3, @p4)",
                        Desk.UUID, Desk.Name, ParseId(Desk.LocationId), Desk.LoginName, Desk.Password)
                ElseIf DatabaseConnection.Execute("UPDATE visitordesks SET UUID = @p0, Name = @p1, LocationId = @p2, LoginName = @p3, Password = IF(@p4 = '', Password, @p4) WHERE Id = @p5",
                        Desk.UUID, Desk.Name, ParseId(Desk.LocationId), Desk.LoginName, Desk.Password, Desk.Id) = 0 Then
                    err.Message = "Visitor Desk not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the desk; a user limited to locations (UserLocation) only deletes desks there.</summary>
        Public Shared Sub DeleteVisitorDesk(Id As Integer, UserLocation As String, ByRef err As ErrorObj)
            Try
                Dim locationId As Object = DatabaseConnection.Scalar("SELECT LocationId FROM visitordesks WHERE Id = @p0", Id)
                If locationId Is Nothing Then
                    err.Message = "Visitor Desk not found."
                ElseIf Not VisitorLocationAllowed(locationId, UserLocation) Then
                    err.Message = "No Permission."
                Else
                    DatabaseConnection.Execute("DELETE FROM visitordesks WHERE Id = @p0", Id)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
