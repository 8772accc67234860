' Shows and saves the application's database connection settings to users who hold the
' "DatabaseSettings" permission. On the first request, the page fills the authentication list and
' then the stored settings. Postbacks from the two drop-downs switch rows and boxes without
' reloading anything. The provider choice decides the meaning of one value: for a provider
' containing "MY SQL" it is the port, otherwise the authentication type. Saving, testing and
' loading all read or write that value the same way. A successful save sends the parent page to
' LogOut.
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data

Public Class DatabaseSettings
    Inherits System.Web.UI.Page

    Protected WithEvents Header1 As Global.header
    Protected WithEvents MyHeader As Global.header
    Protected WithEvents Lbl_ProviderName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Drp_SqlDatabaseType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents lbl_DatabaseServer As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Txt_DatabaseServer As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Lbl_DatabaseName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Txt_DatabaseName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Lbl_AuthenticationType As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Drp_AuthenticationType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents trAuth As Global.System.Web.UI.HtmlControls.HtmlTableRow
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Txt_PortNumber As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents trPortNumber As Global.System.Web.UI.HtmlControls.HtmlTableRow
    Protected WithEvents Lbl_DatabaseUserName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Txt_DatabaseUserName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Lbl_DatabaseCode As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Txt_DatabaseCode As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btn_TestDB As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Btn_Save As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Lbl_Error As Global.System.Web.UI.WebControls.Label
    Protected WithEvents DatabaseSettingsDialog As Global.OboutInc.Window.Window
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' The token check matches the change-password page. The permission check then sends users
    ''' without "DatabaseSettings" to UserPermissions.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("AuthToken") IsNot Nothing Then
            If Request.Cookies("AuthToken") IsNot Nothing Then
                If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                    Response.Redirect("~/LogOut.aspx")
                End If
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        If Not DirectCast(Session("LoginUser"), Admin.User).PermissionList.Contains("DatabaseSettings") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not IsPostBack Then

                ' The authentication list must hold both items before LoadDatabaseDetails selects
                ' one by value. Setting SelectedValue to a value that is not in a bound list
                ' throws.
                LoadAuthenticationDetail()
                LoadDatabaseDetails()

            End If
        End If


    End Sub
  
    ''' <summary>
    ''' For MySQL the port goes into the authentication argument, which LoadDatabaseDetails reads
    ''' back into the port box.
    ''' </summary>
    Protected Sub btn_Save_Click(sender As Object, e As EventArgs) Handles Btn_Save.Click
        Dim SqlAuthentication As String
        If Drp_SqlDatabaseType.SelectedItem.Value.Contains("MY SQL") Then
            SqlAuthentication = Txt_PortNumber.Text
        Else
            SqlAuthentication = Drp_AuthenticationType.SelectedValue
        End If
        Dim err As New Common.ErrorObj
        eBioServerLibrary.Manage.SettingsManagement.SaveSqlDBSettings(Drp_SqlDatabaseType.SelectedItem.Value, Txt_DatabaseServer.Text, Txt_DatabaseName.Text, SqlAuthentication, Txt_DatabaseUserName.Text, Txt_DatabaseCode.Text, err)

        If err.Message <> "" Then
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" & err.Message

        Else
            Lbl_Error.ForeColor = System.Drawing.Color.Blue
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Database Updated Successfully"
            ' After a successful save, the script sends the enclosing page, not only the dialog,
            ' to LogOut.
            Response.Write("<script type='text/javascript'>window.parent.location.href='../LogOut.aspx'</script>")
        End If
    End Sub


    ''' <summary>
    ''' The stored settings are read into these locals, and the form is filled from them. The dialog
    ''' is made visible first, so the dialog also opens when an error is shown.
    ''' </summary>
    Sub LoadDatabaseDetails()
        Dim DBProvider As String = ""
        Dim DbAuthentication As String = ""
        Dim DBPort As String = ""
        Dim DatabaseSourceName As String = ""
        Dim DatabaseName As String = ""
        Dim DatabaseUserName As String = ""
        Dim DatabasePassword As String = ""
        Dim IsWindowsAuthentication As Boolean
        Dim ErrorMessage As New Common.ErrorObj
        eBioServerLibrary.Manage.SettingsManagement.GetDBSettings(DBProvider, DatabaseSourceName, DatabaseName, DbAuthentication, IsWindowsAuthentication, DatabaseUserName, DatabasePassword, DBPort, "", ErrorMessage)
        DatabaseSettingsDialog.Visible = True

        DatabaseSettingsDialog.VisibleOnLoad = True
        ' An error is shown only when the stored provider is "MS SQL Server". For any other
        ' provider, the fields are filled even if GetDBSettings reported an error.
        If ErrorMessage.Message <> "" And DBProvider = "MS SQL Server" Then
            Lbl_Error.Visible = True
            Lbl_Error.Text = ErrorMessage.Message
        Else
            ' The provider is matched on the list item's display text. The current item is
            ' deselected first because a single-select DropDownList fails to render with two
            ' selected items.
            Dim ProviderItem As ListItem = Drp_SqlDatabaseType.Items.FindByText(DBProvider)
            If ProviderItem IsNot Nothing Then
                Drp_SqlDatabaseType.SelectedItem.Selected = False
                ProviderItem.Selected = True
            End If
            Lbl_Error.Visible = False
            Lbl_Error.Text = ""
            Txt_DatabaseServer.Text = DatabaseSourceName
            Txt_DatabaseName.Text = DatabaseName
            Txt_DatabaseUserName.Text = DatabaseUserName
            Txt_DatabaseCode.Text = DatabasePassword
            ' For MySQL the stored authentication value is the port. It goes into the port box,
            ' and the authentication row is hidden.
            If DBProvider.Contains("MY SQL") Then
                Txt_PortNumber.Text = DbAuthentication
                trPortNumber.Visible = True
                trAuth.Visible = False
            Else
                Drp_AuthenticationType.SelectedValue = DbAuthentication
                ' Calling the shared handler here enables or disables the credential boxes to
                ' match the loaded authentication type.
                Drp_AuthenticationType_Changed()
                trPortNumber.Visible = False
                trAuth.Visible = True
            End If
        End If

       
    End Sub

    ''' <summary>
    ''' The list is bound from plain strings, so each item's text and value are the same. The
    ''' comparisons elsewhere on the page rely on these two exact strings.
    ''' </summary>
    Sub LoadAuthenticationDetail()
        Dim data(1) As String
        Dim cnt As Integer = 0

        data(0) = "Windows Authentication"
        data(1) = "Sql Server Authentication"

        Dim authenticationTypes As String() = data

        Drp_AuthenticationType.DataSource = authenticationTypes

        Drp_AuthenticationType.DataBind()
    End Sub
    ''' <summary>
    ''' Any value other than "Windows Authentication" selects SQL Server authentication and enables
    ''' the credential boxes.
    ''' </summary>
    Sub LoadAuthenticationDetail(Authentication As String)
        If Authentication = "Windows Authentication" Then
            Drp_AuthenticationType.SelectedValue = "Windows Authentication"
            Txt_DatabaseUserName.Enabled = False
            Txt_DatabaseCode.Enabled = False
        Else
            Drp_AuthenticationType.SelectedValue = "Sql Server Authentication"
            Txt_DatabaseUserName.Enabled = True
            Txt_DatabaseCode.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The label is made visible first because both outcomes write to it. Testing saves nothing.
    ''' For a ListControl, Drp_AuthenticationType.Text returns the selected value.
    ''' </summary>
    Protected Sub btn_TestDB_Click(sender As Object, e As EventArgs) Handles btn_TestDB.Click
        Lbl_Error.Visible = True

        Dim Result As String = ""
        ' An empty result means the connection opened. For MySQL the port is passed in the
        ' authentication argument, as Save does.
        Result = eBioServerLibrary.DatabaseConnection.TestSqlDB(Drp_SqlDatabaseType.SelectedItem.Value, Txt_DatabaseServer.Text, Txt_DatabaseName.Text, If(Drp_SqlDatabaseType.SelectedItem.Value.Contains("MY SQL"), Txt_PortNumber.Text, Drp_AuthenticationType.Text), Txt_DatabaseUserName.Text, Txt_DatabaseCode.Text)
        If Result <> "" Then
            Lbl_Error.Text = "Error:-" & Result
        Else
            Lbl_Error.ForeColor = System.Drawing.Color.Blue
            Lbl_Error.Text = "Connection established Successfully."
        End If
    End Sub

    Protected Sub Drp_SqlDatabaseType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drp_SqlDatabaseType.SelectedIndexChanged
       
        ' Both dialog properties are set again, so the window stays shown after this postback.
        DatabaseSettingsDialog.Visible = True
   

        DatabaseSettingsDialog.VisibleOnLoad = True
        ' The same "MY SQL" test as in Save and Load decides whether the port row or the
        ' authentication row is shown.
        If Drp_SqlDatabaseType.SelectedItem.Value.Contains("MY SQL") Then
            trPortNumber.Visible = True
            trAuth.Visible = False
        Else
            trPortNumber.Visible = False
            trAuth.Visible = True
        End If
    End Sub

    Protected Sub Drp_AuthenticationType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drp_AuthenticationType.SelectedIndexChanged
        Drp_AuthenticationType_Changed()
    End Sub

    ''' <summary>
    ''' This is shared by the drop-down event and LoadDatabaseDetails. Windows authentication
    ''' disables the user name and password boxes, and any other value enables them.
    ''' </summary>
    Sub Drp_AuthenticationType_Changed()
        If Drp_AuthenticationType.SelectedValue = "Windows Authentication" Then
            Txt_DatabaseUserName.Enabled = False
            Txt_DatabaseCode.Enabled = False
        Else
            Txt_DatabaseUserName.Enabled = True
            Txt_DatabaseCode.Enabled = True
        End If
    End Sub

End Class
