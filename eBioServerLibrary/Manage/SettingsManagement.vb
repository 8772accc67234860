Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Stored settings, kept as name/value rows of table settings.</summary>
    Public Class SettingsManagement

        ''' <summary>Fills settings(0..UBound) from the rows Prefix0, Prefix1, ...; missing rows give "".</summary>
        Private Shared Sub FillIndexed(Prefix As String, settings() As String, err As ErrorObj)
            Try
                Dim dt As New DataTable()
                DatabaseConnection.Fill(dt, "SELECT Name, Value FROM settings WHERE Name LIKE @p0", Prefix & "%")
                For i As Integer = 0 To UBound(settings)
                    Dim rows() As DataRow = dt.Select("Name = '" & Prefix & i & "'")
                    settings(i) = If(rows.Length > 0, rows(0)("Value").ToString(), "")
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The parallel-database sync settings, in the layout the sync loop reads.</summary>
        Public Shared Sub GetParalellDBSettings(settings() As String, err As ErrorObj)
            FillIndexed("ParalellDB", settings, err)
        End Sub

        ''' <summary>The daily file-upload settings, in the layout the sync loop reads.</summary>
        Public Shared Sub GetFileUploadSettings(settings() As String, err As ErrorObj)
            FillIndexed("FileUpload", settings, err)
        End Sub
    End Class
End Namespace
