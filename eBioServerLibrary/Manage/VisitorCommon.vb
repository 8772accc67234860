Namespace Manage
    ''' <summary>Checks the visitor Manage classes share.</summary>
    Friend Module VisitorCommon

        ''' <summary>True when UserLocation (comma list of location Codes) is "" or lists the location with this Id.</summary>
        Friend Function VisitorLocationAllowed(LocationId As Object, UserLocation As String) As Boolean
            If If(UserLocation, "") = "" Then Return True
            Dim code As Object = DatabaseConnection.Scalar("SELECT Code FROM locations WHERE Id = @p0", LocationId)
            If code Is Nothing Then Return False
            Return UserLocation.Split(","c).Any(Function(c) String.Equals(c.Trim(), code.ToString(), StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The number in text, or -1 when it is not a whole number of 0 or more.</summary>
        Friend Function ParseId(text As Object) As Integer
            Dim n As Integer
            If Integer.TryParse(Convert.ToString(text).Trim(), n) AndAlso n >= 0 Then Return n
            Return -1
        End Function
    End Module
End Namespace
