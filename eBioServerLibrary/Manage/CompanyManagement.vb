Imports System.IO
Imports System.Reflection
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    Public Class CompanyManagement

        ''' <summary>The version of this library, which is the version of the schema it carries.</summary>
        Public Shared Function GetSoftwareVersion() As String
            Return GetType(CompanyManagement).Assembly.GetName().Version.ToString(3)
        End Function

        ''' <summary>
        ''' Applies the schema file carried in this library when the database's version differs from
        ''' GetSoftwareVersion. Every statement of the file can run again, so a partly upgraded
        ''' database is completed. Errors are left for the caller's next database call to report.
        ''' </summary>
        Public Shared Sub UpgradeSoftwareVersion()
            Try
                Dim version As Object = Nothing
                Try
                    version = DatabaseConnection.Scalar("SELECT SoftwareVersion FROM mastersettings WHERE Id = 1")
                Catch ex As MySqlConnector.MySqlException When ex.ErrorCode = MySqlConnector.MySqlErrorCode.NoSuchTable
                End Try
                If GetSoftwareVersion().Equals(version) Then Return
                Dim script As String
                Using reader As New StreamReader(GetType(CompanyManagement).Assembly.GetManifestResourceStream("eBioServer.sql"))
                    script = reader.ReadToEnd()
                End Using
                DatabaseConnection.Execute(script)
                DatabaseConnection.Execute("UPDATE mastersettings SET SoftwareVersion = @p0 WHERE Id = 1", GetSoftwareVersion())
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Fills wh in place from the stored webhook settings.</summary>
        Public Shared Sub GetWebhookDetails(wh As Webhook, err As ErrorObj)
            Try
                For Each p As PropertyInfo In GetType(Webhook).GetProperties()
                    Dim value As Object = DatabaseConnection.Scalar("SELECT Value FROM settings WHERE Name = @p0", p.Name)
                    If value IsNot Nothing Then p.SetValue(wh, value.ToString())
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
