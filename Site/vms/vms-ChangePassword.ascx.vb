Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Manage

Public Class vms_ChangePassword
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Casts the request's profile to DefaultProfile; CType throws InvalidCastException if the
    ''' profile is of another type.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Messages are cleared only on the first load, because every postback that matters goes
    ''' through btnOK_Click, which clears them itself.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ltlSuccess.Text = ""
            ltlError.Text = ""
        End If
    End Sub

    Protected Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ltlSuccess.Text = ""
        ltlError.Text = ""

        ' One ErrorObj is shared by both library calls below, which is why its Message is reset
        ' before the second call.
        Dim objError As New ErrorObj

        ' The old password is encrypted the same way as the new one, so the check compares stored
        ' forms; VisitorDeskId is the session value set by the login page.
        If Not VisitorDeskManagement.IsCorrectPassword(Session("VisitorDeskId"), EncryptPassword.getEncryptedPassword(txtOldPassword.Text), objError) Then
            ltlError.Text = "Invalid Old Password."
            Exit Sub
        End If

        ' A blank or whitespace-only entry is rejected, but the untrimmed text is what gets
        ' encrypted and stored.
        If txtNewPassword.Text.Trim = "" Or txtNewPassword.Text.Trim = " " Then
            ltlError.Text = "Please enter New Password."
            Exit Sub
        End If

        If txtNewPassword.Text <> txtConfirmPassword.Text Then
            ltlError.Text = "New and Confirm Password donot match."
            Exit Sub
        End If

        ' This reset keeps any message left by IsCorrectPassword from being read as a
        ' ChangePassword failure.
        objError.Message = ""

        VisitorDeskManagement.ChangePassword(Session("VisitorDeskId"), EncryptPassword.getEncryptedPassword(txtNewPassword.Text), objError)

        ' Failure is detected only through a non-empty Message.
        If objError.Message <> "" Then
            ltlError.Text = objError.Message
        Else
            ltlSuccess.Text = "Password changed successfully."
        End If
    End Sub

    Protected Sub btnHome_Click(sender As Object, e As EventArgs) Handles btnHome.Click
        Response.Redirect("Main.aspx?Page=Dashboard")
    End Sub
End Class
