Imports System.Reflection
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master

Namespace Manage
    Partial Public Class CompanyManagement

        ''' <summary>
        ''' Stores the webhook settings as rows named after the Webhook properties (those
        ''' GetWebhookDetails reads). An empty WebhookPassword keeps the stored one. The batch size
        ''' must be a whole number from 1 on, and an enabled webhook needs an http(s) URL.
        ''' </summary>
        Public Shared Sub UpdateWebhook(wh As Webhook, ByRef err As ErrorObj)
            Try
                Dim size As Integer
                Dim url As Uri = Nothing
                If Not Integer.TryParse(If(wh.WebhookBatchsize, ""), size) OrElse size < 1 Then
                    err.Message = "Invalid Batch Size."
                ElseIf wh.WebhookEnabled = "1" AndAlso Not (Uri.TryCreate(If(wh.WebhookURL, ""), UriKind.Absolute, url) AndAlso (url.Scheme = "http" OrElse url.Scheme = "https")) Then
                    err.Message = "Invalid URL."
                End If
                If err.Message <> "" Then Exit Sub
                For Each p As PropertyInfo In GetType(Webhook).GetProperties()
                    If p.Name = "WebhookLastSyncLogDate" Then Continue For
                    Dim value As String = If(Convert.ToString(p.GetValue(wh)), "")
                    If p.Name = "WebhookPassword" AndAlso value = "" Then Continue For
                    DatabaseConnection.Execute("REPLACE INTO settings (Name, Value) VALUES (@p0, @p1)", p.Name, value)
                Next
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The time of the latest punch posted to the webhook, "yyyy-MM-dd HH:mm:ss"; "2000-01-01 00:00:00" when none.</summary>
        Public Shared Function GetLastWebhookSyncDate() As String
            Return DeviceManagement.LastSynced("WebhookSynced")
        End Function

        ''' <summary>Counts every punch up to this time as posted to the webhook and every later one as not yet posted.</summary>
        Public Shared Sub SetLastWebhookSyncDate(SyncDate As String)
            DatabaseConnection.Execute("UPDATE devicelogs SET WebhookSynced = IF(LogDate <= @p0, 1, 0)", CDate(SyncDate))
        End Sub
    End Class
End Namespace
