Imports eBioServerLibrary.Data.Common

Namespace Manage
    Partial Public Class LeaveTypeManagement

        ''' <summary>The Id of the leave type with this Code as text; "0" when there is none.</summary>
        Public Shared Function GetLeaveTypeId(Code As String, ByRef err As ErrorObj) As String
            Try
                Dim id As Object = DatabaseConnection.Scalar("SELECT Id FROM leavetypes WHERE Code = @p0", If(Code, "").Trim())
                If id Is Nothing Then Return "0"
                Return id.ToString()
            Catch ex As Exception
                err.Message = ex.Message
                Return "0"
            End Try
        End Function
    End Class
End Namespace
