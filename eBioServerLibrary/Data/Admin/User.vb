Namespace Data.Admin
    ''' <summary>A system user as the login and the pages keep it in Session("LoginUser").</summary>
    Public Class User
        Public Property UserId As Integer
        Public Property Login As String = ""
        Public Property Password As String = ""
        ''' <summary>The permission names; assigned from and read as the stored text "Name1,Name2,...".</summary>
        Public Property PermissionList As PermissionNames = New PermissionNames()
        ''' <summary>Comma list of location codes the user is limited to; "" = all.</summary>
        Public Property Location As String = ""
        Public Property LocationIds As String = ""
        Public Property RoleName As String = ""
        Public Property StrongPassword As String = "0"
        Public Property BlockInvalidLogin As String = "0"
        ''' <summary>"{period in days}|{date the password was set}", or "" for none.</summary>
        Public Property Expiry As String = ""
    End Class
End Namespace
