Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Utilities.Enumeration

Namespace Manage
    ''' <summary>The web-service login (settings rows APIUserName, APICode) and the database settings file.</summary>
    Partial Public Class SettingsManagement

        ''' <summary>The web-service user name; the code is not given back.</summary>
        Public Shared Sub GetAPISettings(ByRef UserName As String, err As ErrorObj)
            Try
                UserName = If(DatabaseConnection.Scalar("SELECT Value FROM settings WHERE Name = 'APIUserName'"), "").ToString()
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Stores the web-service login: the user name as given, the code encrypted as user passwords
        ''' are. An empty code keeps the stored one, since the page never shows it.
        ''' </summary>
        Public Shared Sub saveAPISettings(UserName As String, Code As String, err As ErrorObj)
            Try
                DatabaseConnection.Execute("INSERT INTO settings (Name, Value) VALUES ('APIUserName', @p0) ON DUPLICATE KEY UPDATE Value = @p0", If(UserName, "").Trim())
                If If(Code, "") <> "" Then
                    DatabaseConnection.Execute("INSERT INTO settings (Name, Value) VALUES ('APICode', @p0) ON DUPLICATE KEY UPDATE Value = @p0", Utilities.EncryptPassword.getEncryptedPassword(Code))
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' The settings file's connection. Provider is the stored name ("MY SQL"); for it Authentication
        ''' and Port both hold the port. X is not used.
        ''' </summary>
        Public Shared Sub GetDBSettings(ByRef Provider As String, ByRef DataSource As String, ByRef DatabaseName As String, ByRef Authentication As String,
                                        ByRef IsWindowsAuthentication As Boolean, ByRef UserName As String, ByRef Password As String, ByRef Port As String, X As String, err As ErrorObj)
            Try
                Dim s As Dictionary(Of String, String) = DatabaseConnection.ReadSettings()
                Provider = s("Provider")
                DataSource = s("Server")
                DatabaseName = s("Database")
                Port = s("Port")
                Authentication = s("Port")
                IsWindowsAuthentication = False
                UserName = s("UserName")
                Password = s("Password")
                If DatabaseConnection.ProviderOf(Provider) <> DatabaseProvider.MySql Then err.Message = "The database settings name no supported provider."
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Writes the connection into the settings file; for "MY SQL" AuthOrPort is the port.</summary>
        Public Shared Sub SaveSqlDBSettings(Provider As String, Server As String, Database As String, AuthOrPort As String, UserName As String, Password As String, err As ErrorObj)
            Try
                If DatabaseConnection.ProviderOf(Provider) <> DatabaseProvider.MySql Then
                    err.Message = "Provider " & Provider & " is not supported."
                    Exit Sub
                End If
                Dim s As Dictionary(Of String, String) = DatabaseConnection.ReadSettings()
                s("Provider") = Provider
                s("Server") = If(Server, "")
                s("Port") = If(AuthOrPort, "")
                s("Database") = If(Database, "")
                s("UserName") = If(UserName, "")
                s("Password") = If(Password, "")
                DatabaseConnection.SaveSettings(s)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
