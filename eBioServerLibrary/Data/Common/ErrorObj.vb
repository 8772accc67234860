Namespace Data.Common
    ''' <summary>Carries the error of a library call back to the page: Message "" means success.</summary>
    Public Class ErrorObj
        Public Property Message As String = ""
    End Class
End Namespace
