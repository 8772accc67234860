Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>The ways a device verifies a person (fingerprint, card, face...).</summary>
    Public Class VerificationTypesManagement

        ''' <summary>Fills dt with Code (the type's number as text) and Name, by Code in SortOrder (" asc"/" desc").</summary>
        Public Shared Sub GetVerificationTypes(ByRef dt As DataTable, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(Id AS CHAR) AS Code, Name FROM verificationtypes ORDER BY Id" & SortDirection(SortOrder))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
