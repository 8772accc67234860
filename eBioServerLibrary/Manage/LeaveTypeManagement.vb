Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Leave types (Casual, Sick, ...).</summary>
    Partial Public Class LeaveTypeManagement

        ''' <summary>Every leave type: Id, Code, Description, by Code in SortOrder. dv holds the columns even on an error.</summary>
        Public Shared Sub GetLeaveTypes(ByRef dv As DataView, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable()
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(Id AS CHAR) AS Id, Code, Description FROM leavetypes ORDER BY Code" & SortDirection(SortOrder))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Id,Code,Description")
            dv = New DataView(dt)
        End Sub
    End Class
End Namespace
