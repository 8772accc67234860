Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Manage
Imports System.Globalization

Public Class vms_Default
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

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

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs on every request, postbacks included, so the display name is dropped until the next
        ' successful login sets it again.
        Session("VisitorDeskName") = Nothing
        If Not IsPostBack Then
            divError.Visible = False

            ' Prefills the name from the remember-me cookie; when that cookie exists, the checkbox
            ' keeps its markup default.
            If Not Request.Cookies("VMSRememberMe") Is Nothing Then
                Me.txtLoginName.Text = Request.Cookies("VMSRememberMe")("Username")
            Else
                chkRemember.Checked = False
            End If

        End If
    End Sub

    Protected Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Dim uuid As String = ""
        Try
            If Not Request.QueryString("UUID") Is Nothing Then
                Dim myKey As String
                ' The key is the current server date written as year, day, then month, so a UUID
                ' value decrypts only on the same calendar day it was encrypted.
                myKey = Now.ToString("yyyyddMM", CultureInfo.InvariantCulture)
                Dim myEncryptedData As String
                ' Reverses the URL-safe substitutions to restore Base64 characters: '.' becomes
                ' '+', '_' becomes '/' and '-' becomes '='.
                myEncryptedData = Request.QueryString("UUID").ToString().Replace(".", "+").Replace("_", "/").Replace("-", "=")
                uuid = Encryption64.Decrypt(myEncryptedData, myKey)

                ' The decrypted UUID is kept for a year, so later logins without the query string
                ' can still use the cookie branch below.
                Dim UUIDCookie As New HttpCookie("VMSUUID")
                UUIDCookie("UUID") = uuid
                UUIDCookie.Expires = DateTime.Now.AddDays(365)
                Response.Cookies.Add(UUIDCookie)

            ElseIf Not Request.Cookies("VMSUUID") Is Nothing Then
                uuid = Request.Cookies("VMSUUID")("UUID")
            End If
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try

        ' Without a UUID, the same error panel as for bad credentials is shown.
        If uuid = "" Then
            divError.Visible = True
            Exit Sub
        End If

        Dim blnError As Boolean = False
        ' Apostrophes are stripped, so a name made only of them counts as empty; the stripped name
        ' is also what goes to GetLoginDetails.
        If txtLoginName.Text.Replace("'", "") = "" Or txtLoginName.Text.Replace("'", "").Trim = " " Then
            blnError = True
        End If

        If txtPassword.Text = "" Or txtPassword.Text.Trim = "" Then
            blnError = True
        End If

        If Not blnError Then
            Dim UserName As String = ""
            Dim VisitorDeskID As String = ""
            Dim visitorDeskLocationId As String = ""
            ' An empty return string means success; only then are the ID, name and location copied
            ' into session.
            Dim strError As String = VisitorDeskManagement.GetLoginDetails(uuid, txtLoginName.Text.Replace("'", ""), EncryptPassword.getEncryptedPassword(txtPassword.Text), VisitorDeskID, UserName, visitorDeskLocationId)

            If strError = "" Then
                Session("VisitorDeskName") = UserName
                ' The change-password control reads VisitorDeskId from this session entry.
                Session("VisitorDeskId") = VisitorDeskID
                Session("VisitorDeskLocationId") = visitorDeskLocationId

                If chkRemember.Checked Then
                    Dim rememberCookie As New HttpCookie("VMSRememberMe")
                    ' The raw typed name is stored, apostrophes included.
                    rememberCookie("Username") = Me.txtLoginName.Text
                    rememberCookie.Expires = DateTime.Now.AddDays(365)
                    Response.Cookies.Add(rememberCookie)
                Else
                    If Not Request.Cookies("VMSRememberMe") Is Nothing Then
                        ' Sending the cookie again with a past expiry makes the browser delete it.
                        Dim rememberCookie As New HttpCookie("VMSRememberMe")
                        rememberCookie.Expires = DateTime.Now.AddDays(-1)
                        Response.Cookies.Add(rememberCookie)
                    End If
                End If
            Else
                blnError = True
            End If
        End If
        ' Every failure reaches this one generic panel, so the user never learns which check
        ' failed.
        If blnError Then
            divError.Visible = True
            Exit Sub
        Else
            Response.Redirect("Main.aspx?Page=Dashboard")
            Exit Sub
        End If

    End Sub
End Class
