Imports eBioServerLibrary

''' <summary>
''' Shows, tests and saves the library's connection settings: the settings file the web site reads
''' too (DatabaseConnection.SettingsFilePath).
''' </summary>
Public Class frmDatabaseSettings

    ''' <summary>
    ''' The settings dictionary must hold the Server, Port, Database, UserName and Password keys,
    ''' because indexing a missing key throws.
    ''' </summary>
    Private Sub frmDatabaseSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim settings As Dictionary(Of String, String) = DatabaseConnection.ReadSettings()
        ' Always selects the first provider, whatever Provider value the settings hold.
        drpProvider.SelectedIndex = 0
        txtServer.Text = settings("Server")
        txtPort.Text = settings("Port")
        txtDatabase.Text = settings("Database")
        txtUserName.Text = settings("UserName")
        txtPassword.Text = settings("Password")
    End Sub

    ''' <summary>
    ''' TestSqlDB returns "" on success and error text otherwise. Every field is trimmed except the
    ''' password, the same as in btnSave, so the values tested are the values saved.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim result As String = DatabaseConnection.TestSqlDB(drpProvider.Text, Trim(txtServer.Text), Trim(txtDatabase.Text), Trim(txtPort.Text), Trim(txtUserName.Text), txtPassword.Text)
        If result = "" Then
            MessageBox.Show("Connection Successful.")
        Else
            MessageBox.Show(result, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Starts from the stored settings, so any keys this form does not show are written back
        ' unchanged.
        Dim settings As Dictionary(Of String, String) = DatabaseConnection.ReadSettings()
        settings("Provider") = drpProvider.Text
        settings("Server") = Trim(txtServer.Text)
        settings("Port") = Trim(txtPort.Text)
        settings("Database") = Trim(txtDatabase.Text)
        settings("UserName") = Trim(txtUserName.Text)
        settings("Password") = txtPassword.Text
        ' SaveSettings writes the file that the web site also reads.
        DatabaseConnection.SaveSettings(settings)
        MessageBox.Show("Database Settings Saved Successfully.")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
