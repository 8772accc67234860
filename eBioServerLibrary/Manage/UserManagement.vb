Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>System users: sign-in and the login token.</summary>
    Public Class UserManagement

        ''' <summary>
        ''' Looks the user up by user.Login and user.Password (already encrypted) and fills the same
        ''' object. UserId stays 0 when the pair is wrong. Returns "" or a message to show.
        ''' </summary>
        Public Shared Function GetLoginDetails(user As User, err As ErrorObj) As String
            Try
                Dim dt As New DataTable()
                DatabaseConnection.Fill(dt, "SELECT UserId, LoginName, Password, RoleName, Permissions, Locations, LocationIds, StrongPassword, BlockInvalidLogin, " &
                    "PasswordExpiryDays, DATE_FORMAT(PasswordSetOn, '%Y-%m-%d') AS PasswordSetOn FROM users WHERE LoginName = @p0 AND Password = @p1", user.Login, user.Password)
                If dt.Rows.Count = 0 Then
                    user.UserId = 0
                    Return ""
                End If
                Dim row As DataRow = dt.Rows(0)
                user.UserId = CInt(row("UserId"))
                user.Login = row("LoginName").ToString()
                user.Password = row("Password").ToString()
                user.RoleName = row("RoleName").ToString()
                user.PermissionList = row("Permissions").ToString()
                user.Location = row("Locations").ToString()
                user.LocationIds = row("LocationIds").ToString()
                user.StrongPassword = row("StrongPassword").ToString()
                user.BlockInvalidLogin = row("BlockInvalidLogin").ToString()
                user.Expiry = If(IsDBNull(row("PasswordSetOn")), "", row("PasswordExpiryDays").ToString() & "|" & row("PasswordSetOn").ToString())
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            Return ""
        End Function

        ''' <summary>Stores the token of the user's current sign-in.</summary>
        Public Shared Sub SetAuthToken(UserId As String, Token As String, err As ErrorObj)
            Try
                DatabaseConnection.Execute("UPDATE users SET AuthToken = @p1 WHERE UserId = @p0", UserId, Token)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The stored token of the user's current sign-in, "" when none.</summary>
        Public Shared Function GetAuthToken(UserId As String, err As ErrorObj) As String
            Try
                Return If(DatabaseConnection.Scalar("SELECT AuthToken FROM users WHERE UserId = @p0", UserId), "").ToString()
            Catch ex As Exception
                err.Message = ex.Message
                Return ""
            End Try
        End Function
    End Class
End Namespace
