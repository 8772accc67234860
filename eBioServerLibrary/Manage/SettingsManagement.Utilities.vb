Imports eBioServerLibrary.Data.Common

Namespace Manage
    Partial Public Class SettingsManagement

        ''' <summary>Stores the parallel-database sync settings as rows ParalellDB0.. (slots left Nothing are not written).</summary>
        Public Shared Sub saveParalellDBSettings(settings() As String, ByRef err As ErrorObj)
            Try
                For i As Integer = 0 To UBound(settings)
                    If settings(i) Is Nothing Then Continue For
                    DatabaseConnection.Execute("REPLACE INTO settings (Name, Value) VALUES (@p0, @p1)", "ParalellDB" & i, settings(i))
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
