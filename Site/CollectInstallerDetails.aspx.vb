Partial Class CollectInstallerDetails
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Removing any old IsAttendanceEnabled entry before adding the chosen value leaves the key
    ''' once in the root web.config, and the user is then sent to LogOut.aspx.
    ''' </summary>
    Protected Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click


        Try
            Dim config As System.Configuration.Configuration = System.Web.Configuration.WebConfigurationManager.OpenWebConfiguration("~")
            config.AppSettings.Settings.Remove("IsAttendanceEnabled")
            config.AppSettings.Settings.Add("IsAttendanceEnabled", drpIsAttendanceEnabled.SelectedValue)
            config.Save(System.Configuration.ConfigurationSaveMode.Modified)
            Response.Redirect("~/LogOut.aspx")
        Catch ex As Exception
            ' When the save fails, the user stays on the page and sees a browser alert.
            ClientScript.RegisterStartupScript(Me.GetType(), "SaveError", "alert('Attendance setting could not be saved.');", True)
        End Try

    End Sub

End Class
