Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>System users: the list, adding, editing and deleting them, and changing a password.</summary>
    Partial Public Class UserManagement

        ''' <summary>
        ''' Fills dt with the users a user limited to Location (comma list of location codes, "" = all)
        ''' may see: all users when Location is "", else the users whose locations all lie in Location.
        ''' </summary>
        Public Shared Sub GetUsers(dt As DataTable, Location As String, err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT UserId, LoginName, RoleName, Locations, LocationIds, Permissions, StrongPassword, BlockInvalidLogin FROM users ORDER BY LoginName")
                If If(Location, "") <> "" Then
                    Dim allowed As New HashSet(Of String)(Location.Split(","c).Select(Function(s) s.Trim()), StringComparer.OrdinalIgnoreCase)
                    For Each row As DataRow In dt.Select()
                        Dim codes As String = row("Locations").ToString()
                        If codes = "" OrElse Not codes.Split(","c).All(Function(c) allowed.Contains(c.Trim())) Then row.Delete()
                    Next
                    dt.AcceptChanges()
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Adds the user; user.Password is already encrypted.</summary>
        Public Shared Sub AddUser(user As User, err As ErrorObj)
            Try
                If Trim(user.Login) = "" Then
                    err.Message = "Please enter Login Name."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM users WHERE LoginName = @p0", user.Login)) > 0 Then
                    err.Message = "Login Name " & user.Login & " already exists."
                Else
                    DatabaseConnection.Execute("INSERT INTO users (LoginName, Password, RoleName, Permissions, Locations, LocationIds, StrongPassword, BlockInvalidLogin, PasswordSetOn) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, CURDATE())",
                        user.Login, user.Password, If(user.RoleName, ""), If(user.PermissionList, ""), If(user.Location, ""), If(user.LocationIds, ""),
                        If(user.StrongPassword, "0"), If(user.BlockInvalidLogin, "0"))
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        Public Shared Sub DeleteUser(UserId As Integer, err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM users WHERE UserId = @p0", UserId) = 0 Then err.Message = "User not found."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>dv gets the user's row: Locations, LoginName, RoleName, Permissions, StrongPassword, BlockInvalidLogin.</summary>
        Public Shared Sub GetUserDetails(ByRef dv As DataView, err As ErrorObj, UserId As String)
            Dim dt As New DataTable()
            Try
                Dim id As Integer
                Integer.TryParse(UserId, id)
                DatabaseConnection.Fill(dt, "SELECT UserId, LoginName, RoleName, Permissions, Locations, LocationIds, StrongPassword, BlockInvalidLogin FROM users WHERE UserId = @p0", id)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            dv = New DataView(dt)
        End Sub

        ''' <summary>
        ''' Saves the user's details. user.Password is the password as typed: "" keeps the stored one,
        ''' any other value is stored encrypted.
        ''' </summary>
        Public Shared Sub UpdateUser(user As User, LoginUser As User, err As ErrorObj)
            Try
                If Trim(user.Login) = "" Then
                    err.Message = "Please enter Login Name."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM users WHERE LoginName = @p0 AND UserId <> @p1", user.Login, user.UserId)) > 0 Then
                    err.Message = "Login Name " & user.Login & " already exists."
                Else
                    If DatabaseConnection.Execute("UPDATE users SET LoginName = @p1, RoleName = @p2, Permissions = @p3, Locations = @p4, LocationIds = @p5, StrongPassword = @p6, BlockInvalidLogin = @p7 WHERE UserId = @p0",
                        user.UserId, user.Login, If(user.RoleName, ""), If(user.PermissionList, ""), If(user.Location, ""), If(user.LocationIds, ""),
                        If(user.StrongPassword, "0"), If(user.BlockInvalidLogin, "0")) = 0 Then
                        err.Message = "User not found."
                    ElseIf If(user.Password, "") <> "" Then
                        DatabaseConnection.Execute("UPDATE users SET Password = @p1, PasswordSetOn = CURDATE() WHERE UserId = @p0",
                            user.UserId, Utilities.EncryptPassword.getEncryptedPassword(user.Password))
                    End If
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' True when user holds a permission, or for a LoginUser limited to locations a location id,
        ''' that LoginUser lacks. The numbered group boxes of the users pages' permission tree are no
        ''' permissions.
        ''' </summary>
        Public Shared Function GrantsBeyond(user As User, LoginUser As User) As Boolean
            Return user.PermissionList.Except(LoginUser.PermissionList).Any(Function(name) Not IsNumeric(name)) OrElse
                (LoginUser.Location <> "" AndAlso user.LocationIds.Split(","c).Except(LoginUser.LocationIds.Split(","c)).Any())
        End Function

        ''' <summary>True when EncryptedPassword is the user's stored password.</summary>
        Public Shared Function IsCorrectPassword(UserId As Integer, EncryptedPassword As String, err As ErrorObj) As Boolean
            Try
                Return CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM users WHERE UserId = @p0 AND Password = @p1", UserId, If(EncryptedPassword, ""))) > 0
            Catch ex As Exception
                err.Message = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>Stores the already encrypted password; "" (a password of spaces only) is refused.</summary>
        Public Shared Sub ChangePassword(UserId As Integer, EncryptedPassword As String, err As ErrorObj)
            Try
                If If(EncryptedPassword, "") = "" Then
                    err.Message = "Please enter New Password."
                ElseIf DatabaseConnection.Execute("UPDATE users SET Password = @p1, PasswordSetOn = CURDATE() WHERE UserId = @p0", UserId, EncryptedPassword) = 0 Then
                    err.Message = "User not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
