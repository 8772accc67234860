Namespace Data.Master
    ''' <summary>Webhook settings used by the sync loop and the Webhook page.</summary>
    Public Class Webhook
        ''' <summary>
        ''' Every setting is text with a default: the two switches start at "0", the type at
        ''' "Default" and the batch size at "100", so a reader must parse numbers itself.
        ''' </summary>
        Public Property WebhookEnabled As String = "0"
        Public Property WebhookType As String = "Default"
        Public Property WebhookURL As String = ""
        Public Property WebhookAPIKey As String = ""
        Public Property WebhookPassword As String = ""
        Public Property WebhookEnableEncryption As String = "0"
        Public Property WebhookBatchsize As String = "100"
        Public Property WebhookResponse As String = ""
        Public Property WebhookLastSyncLogDate As String = ""
    End Class
End Namespace
