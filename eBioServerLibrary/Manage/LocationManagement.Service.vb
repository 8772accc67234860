Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Location members the SOAP web service calls.</summary>
    Partial Public Class LocationManagement

        ''' <summary>The Id of the location with this Code; 0 when none has it (and for "", meaning all locations).</summary>
        Public Shared Function GetLocationId(LocationCode As String, ByRef err As ErrorObj) As Integer
            Try
                If String.IsNullOrEmpty(LocationCode) Then Return 0
                Dim id As Object = DatabaseConnection.Scalar("SELECT Id FROM locations WHERE Code = @p0", LocationCode)
                If id Is Nothing Then Return 0
                Return CInt(id)
            Catch ex As Exception
                err.Message = ex.Message
                Return 0
            End Try
        End Function
    End Class
End Namespace
