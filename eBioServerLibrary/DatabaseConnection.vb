Imports System.IO
Imports MySqlConnector
Imports eBioServerLibrary.Utilities.Enumeration

''' <summary>
''' Opens the database. The connection settings live in one settings file that the web site and
''' the desktop program both read: the path in the environment variable EBIOSERVER_SETTINGS, else
''' eBioServer.settings in the common application data folder. Lines are Name=Value.
''' </summary>
Public Class DatabaseConnection

    Public Shared Function SettingsFilePath() As String
        Dim path As String = Environment.GetEnvironmentVariable("EBIOSERVER_SETTINGS")
        If String.IsNullOrEmpty(path) Then
            path = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "eBioServer", "eBioServer.settings")
        End If
        Return path
    End Function

    ''' <summary>Provider, Server, Port, Database, UserName, Password from the settings file ("" when absent).</summary>
    Public Shared Function ReadSettings() As Dictionary(Of String, String)
        Dim settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each name As String In {"Provider", "Server", "Port", "Database", "UserName", "Password"}
            settings(name) = ""
        Next
        If File.Exists(SettingsFilePath()) Then
            For Each line As String In File.ReadAllLines(SettingsFilePath())
                Dim at As Integer = line.IndexOf("="c)
                If at > 0 Then settings(line.Substring(0, at).Trim()) = line.Substring(at + 1)
            Next
        End If
        Return settings
    End Function

    Public Shared Sub SaveSettings(settings As Dictionary(Of String, String))
        Dim folder As String = Path.GetDirectoryName(SettingsFilePath())
        If folder <> "" Then Directory.CreateDirectory(folder)
        File.WriteAllLines(SettingsFilePath(), settings.Select(Function(s) s.Key & "=" & s.Value).ToArray())
    End Sub

    Public Shared Function ProviderOf(Provider As String) As DatabaseProvider
        If Provider IsNot Nothing AndAlso Provider.ToUpperInvariant().Contains("MY SQL") Then Return DatabaseProvider.MySql
        Return DatabaseProvider.Unsupported
    End Function

    Private Shared Function BuildConnectionString(Server As String, Port As String, Database As String, UserName As String, Password As String) As String
        Dim builder As New MySqlConnectionStringBuilder()
        builder.Server = Server
        Dim portNumber As UInteger
        If UInteger.TryParse(Port, portNumber) Then builder.Port = portNumber
        builder.Database = Database
        builder.UserID = UserName
        builder.Password = Password
        builder.AllowUserVariables = True
        builder.ConvertZeroDateTime = True
        Return builder.ConnectionString
    End Function

    ''' <summary>An open connection to the database the settings file names.</summary>
    Public Shared Function GetConnection() As MySqlConnection
        Dim s As Dictionary(Of String, String) = ReadSettings()
        If ProviderOf(s("Provider")) <> DatabaseProvider.MySql Then
            Throw New InvalidOperationException("The database settings in " & SettingsFilePath() & " name no supported provider.")
        End If
        Dim con As New MySqlConnection(BuildConnectionString(s("Server"), s("Port"), s("Database"), s("UserName"), s("Password")))
        con.Open()
        Return con
    End Function

    ''' <summary>Returns "" when a connection with these details opens, else the error text.</summary>
    Public Shared Function TestSqlDB(Provider As String, Server As String, Database As String, Authentication As String, UserName As String, Password As String) As String
        Try
            If ProviderOf(Provider) <> DatabaseProvider.MySql Then Return "Provider " & Provider & " is not supported."
            Dim port As String = Authentication
            If Not IsNumeric(port) Then port = ReadSettings()("Port")
            Using con As New MySqlConnection(BuildConnectionString(Server, port, Database, UserName, Password))
                con.Open()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Private Shared Function NewCommand(con As MySqlConnection, sql As String, values() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, con)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>Runs sql with the values bound to @p0, @p1, ... and returns the rows changed.</summary>
    Public Shared Function Execute(sql As String, ParamArray values() As Object) As Integer
        Using con As MySqlConnection = GetConnection(), cmd As MySqlCommand = NewCommand(con, sql, values)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The first column of the first row, or Nothing when there is no row.</summary>
    Public Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using con As MySqlConnection = GetConnection(), cmd As MySqlCommand = NewCommand(con, sql, values)
            Dim value As Object = cmd.ExecuteScalar()
            If IsDBNull(value) Then Return Nothing
            Return value
        End Using
    End Function

    ''' <summary>Fills dt in place with the rows of sql.</summary>
    Public Shared Sub Fill(dt As DataTable, sql As String, ParamArray values() As Object)
        Using con As MySqlConnection = GetConnection(), cmd As MySqlCommand = NewCommand(con, sql, values), da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
    End Sub

End Class
