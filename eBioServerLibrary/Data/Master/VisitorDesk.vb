Namespace Data.Master
    ''' <summary>A visitor desk (a reception kiosk): its device UUID, its sign-in and its location.</summary>
    Public Class VisitorDesk
        ''' <summary>0 for a new desk.</summary>
        Public Property Id As Integer
        ''' <summary>The desk device's number; the web service's ValidateVisitorDesk makes its token from it.</summary>
        Public Property UUID As String = ""
        Public Property Name As String = ""
        Public Property LoginName As String = ""
        ''' <summary>As EncryptPassword.getEncryptedPassword stores it; "" keeps the stored one on update.</summary>
        Public Property Password As String = ""
        ''' <summary>"0" = every location.</summary>
        Public Property LocationId As String = "0"
    End Class
End Namespace
