Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Cards handed to visitors, their base location and the locations they give access to.</summary>
    Public Class VisitorCardManagement

        ''' <summary>
        ''' Names the columns EnsureColumns gives the table in GetVisitorCards; they match the
        ''' aliases that method's SELECT produces.
        ''' </summary>
        Private Const CardColumns As String = "Id,Name,CardNumber,Location,LocationId,BaseLocation,ExpiryFrom,ExpiryTo"

        ''' <summary>
        ''' Cards with base location LocationId ("0" or "" = all) within UserLocation (comma list of
        ''' location Codes, "" = all): Id, Name, CardNumber, Location (access Codes), LocationId,
        ''' BaseLocation (Code), ExpiryFrom, ExpiryTo ("yyyy-MM-dd"). The table takes added rows;
        ''' dv holds the columns even on an error.
        ''' </summary>
        Public Shared Sub GetVisitorCards(ByRef dv As DataView, LocationId As String, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            ' Created outside the Try so that EnsureColumns and the new DataView still get a table
            ' after Fill throws.
            Dim dt As New DataTable()
            Try
                ' @p0 of "0" or "" turns the base-location filter off. A card whose LocationId
                ' matches no location has a NULL l.Code, so FIND_IN_SET drops it whenever
                ' UserLocation is set, and it is listed with BaseLocation "" only for an unlimited
                ' user. For example, with UserLocation "HQ,BR1", a card based at Code BR1 gives
                ' FIND_IN_SET a result of 2 and is kept.
                DatabaseConnection.Fill(dt, "SELECT CAST(c.Id AS CHAR) AS Id, c.Name, c.CardNumber, c.Location, CAST(c.LocationId AS CHAR) AS LocationId, IFNULL(l.Code, '') AS BaseLocation, " &
                    "DATE_FORMAT(c.ExpiryFrom, '%Y-%m-%d') AS ExpiryFrom, DATE_FORMAT(c.ExpiryTo, '%Y-%m-%d') AS ExpiryTo " &
                    "FROM visitorcards c LEFT JOIN locations l ON l.Id = c.LocationId " &
                    "WHERE (@p0 IN ('0', '') OR c.LocationId = @p0) AND (@p1 = '' OR FIND_IN_SET(l.Code, @p1)) ORDER BY c.Name",
                    If(LocationId, "0"), If(UserLocation, ""))
            Catch ex As Exception
                ' The error is only recorded, and dt keeps whatever Fill loaded before it failed.
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, CardColumns)
            dv = New DataView(dt)
        End Sub

        ''' <summary>
        ''' Adds the card when Id is 0, else updates its details (name, number, access Codes in
        ''' Location, base location, expiry dates). FromWebService is not used here.
        ''' </summary>
        Public Shared Sub AddUpdateVisitorCard(Card As Data.Master.VisitorCard, FromWebService As Boolean, UserLocation As String, UserId As String, ByRef err As ErrorObj)
            Try
                ' These are parsed once here and reused by both the INSERT and the UPDATE below.
                Dim expiryFrom, expiryTo As Date
                If If(Card.Name, "").Trim() = "" Then
                    err.Message = "Please enter the Name."
                ElseIf Not Date.TryParse(Card.ExpiryFrom, expiryFrom) OrElse Not Date.TryParse(Card.ExpiryTo, expiryTo) OrElse expiryTo < expiryFrom Then
                    err.Message = "Invalid Expiry Dates"
                ElseIf Not VisitorLocationAllowed(ParseId(Card.LocationId), UserLocation) OrElse
                        (Card.Id <> 0 AndAlso Not VisitorLocationAllowed(DatabaseConnection.Scalar("SELECT LocationId FROM visitorcards WHERE Id = @p0", Card.Id), UserLocation)) Then
                    ' The new base location must lie within UserLocation, and for an existing card
                    ' so must its stored one, so a limited user can neither move a card in nor
                    ' move one out. ParseId gives -1 for bad text, which matches no location. That
                    ' fails here for a limited user and fails at the next check for an unlimited
                    ' one. A missing existing card also ends here for a limited user, because its
                    ' Scalar returns Nothing.
                    err.Message = "No Permission."
                ElseIf DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Id = @p0", ParseId(Card.LocationId)) Is Nothing Then
                    ' The base location must exist, so a LocationId of 0 is refused unless a
                    ' location has Id 0.
                    err.Message = "Please select Base Location"
                ElseIf If(Card.CardNumber, "") <> "" AndAlso CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM visitorcards WHERE CardNumber = @p0 AND Id <> @p1", Card.CardNumber, Card.Id)) > 0 Then
                    ' A blank CardNumber skips this check. Excluding Card.Id lets a card keep its
                    ' own number; a new card has Id 0 here.
                    err.Message = "Card Number " & Card.CardNumber & " already exists."
                ElseIf Card.Id = 0 Then
                    ' .Date drops any time part from the parsed expiry dates.
                    DatabaseConnection.Execute("INSERT INTO visitorcards (Name, CardNumber, LocationId, Location, ExpiryFrom, ExpiryTo) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                        Card.Name.Trim(), If(Card.CardNumber, ""), ParseId(Card.LocationId), If(Card.Location, ""), expiryFrom.Date, expiryTo.Date)
                ElseIf DatabaseConnection.Execute("UPDATE visitorcards SET Name = @p0, CardNumber = @p1, LocationId = @p2, Location = @p3, ExpiryFrom = @p4, ExpiryTo = @p5 WHERE Id = @p6",
                        Card.Name.Trim(), If(Card.CardNumber, ""), ParseId(Card.LocationId), If(Card.Location, ""), expiryFrom.Date, expiryTo.Date, Card.Id) = 0 Then
                    ' This is reached when no row has Card.Id, for instance for an unlimited user
                    ' whose card is gone.
                    err.Message = "VisitorCard not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Sets the locations the card gives access to: Card.Location holds their Codes,
        ''' comma-separated ("" = none). Each must be a location within UserLocation. CheckOnly
        ''' validates without saving.
        ''' </summary>
        Public Shared Sub UpdateVisitorCardAccess(Card As Data.Master.VisitorCard, UserLocation As String, UserId As String, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                ' The codes are trimmed, blanks are dropped, and duplicates are removed
                ' case-insensitively, keeping the first spelling. For example, " HQ, hq,,BR1"
                ' becomes HQ and BR1 and is saved as "HQ,BR1"; "" gives an empty list.
                Dim codes As List(Of String) = If(Card.Location, "").Split(","c).Select(Function(c) c.Trim()).Where(Function(c) c <> "").Distinct(StringComparer.OrdinalIgnoreCase).ToList()
                ' The card's own base location must be within UserLocation before any access code
                ' is checked.
                Dim cardLocation As Object = DatabaseConnection.Scalar("SELECT LocationId FROM visitorcards WHERE Id = @p0", Card.Id)
                If cardLocation Is Nothing Then
                    err.Message = "VisitorCard not found."
                    Return
                End If
                If Not VisitorLocationAllowed(cardLocation, UserLocation) Then
                    err.Message = "No Permission."
                    Return
                End If
                ' Each code must name an existing location within UserLocation. The first failure
                ' returns, so nothing is saved.
                For Each code As String In codes
                    Dim id As Object = DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", code)
                    If id Is Nothing Then
                        err.Message = "Location " & code & " not found."
                        Return
                    End If
                    If Not VisitorLocationAllowed(id, UserLocation) Then
                        err.Message = "No Permission."
                        Return
                    End If
                Next
                ' With CheckOnly, the same checks run and fill err, but the card is not written.
                If Not CheckOnly Then
                    DatabaseConnection.Execute("UPDATE visitorcards SET Location = @p0 WHERE Id = @p1", String.Join(",", codes), Card.Id)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the card; a user limited to locations (UserLocation) only deletes cards based there.</summary>
        Public Shared Sub DeleteVisitorCard(Id As Integer, UserLocation As String, UserId As String, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                ' Scalar gives Nothing when no card has this Id.
                Dim locationId As Object = DatabaseConnection.Scalar("SELECT LocationId FROM visitorcards WHERE Id = @p0", Id)
                If locationId Is Nothing Then
                    err.Message = "VisitorCard not found."
                ElseIf Not VisitorLocationAllowed(locationId, UserLocation) Then
                    err.Message = "No Permission."
                ElseIf Not CheckOnly Then
                    DatabaseConnection.Execute("DELETE FROM visitorcards WHERE Id = @p0", Id)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
