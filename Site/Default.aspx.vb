Imports eBioServerLibrary
Imports System.IO
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Utilities.Enumeration
Imports eBioServerLibrary.Data
Imports System.Security.Cryptography
Imports System.Web

Partial Public Class _Default
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared, so a single value is held for the whole application rather than one per page
    ''' instance or user.
    ''' </summary>
    Public Shared Diff As Integer
    Public noncekey As String = ""

    ''' <summary>
    ''' On a first visit with no session token, the response is marked not to be cached or kept in
    ''' history, and any AuthToken cookie is expired. When a session token is present, the whole
    ''' session is cleared, so opening the login page ends an earlier login.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Session("AuthToken") Is Nothing Then

                Response.AddHeader("Pragma", "no-cache")
                Response.CacheControl = "no-cache"
                Response.Cache.SetAllowResponseInBrowserHistory(False)
                Response.Cache.SetCacheability(HttpCacheability.NoCache)
                Response.Cache.SetNoStore()
                Response.Expires = -1

                ClientScript.RegisterClientScriptBlock(Me.GetType(), "signout", "DisableHistory()", True)
                Response.Cookies("AuthToken").Value = String.Empty
                ' An Expires date in the past makes the browser delete the cookie. Twenty months
                ' back stays in the past even if the clocks differ somewhat.
                Response.Cookies("AuthToken").Expires = DateTime.Now.AddMonths(-20)
            Else
                ClearSession()
            End If

            ' autocomplete "off" asks the browser not to store or prefill the password box.
            Txt_Password.Attributes.Add("autocomplete", "off")
        End If
    End Sub

    ''' <summary>
    ''' Abandon ends the session once the request is done. Only the cookies that the request
    ''' actually sent are then overwritten with empty, already-expired values.
    ''' </summary>
    Public Sub ClearSession()
        Session.Clear()
        Session.Abandon()
        Session.RemoveAll()

        If Request.Cookies("ASP.NET_SessionId") IsNot Nothing Then
            Response.Cookies("ASP.NET_SessionId").Value = String.Empty
            Response.Cookies("ASP.NET_SessionId").Expires = DateTime.Now.AddMonths(-20)
        End If

        If Request.Cookies("AuthToken") IsNot Nothing Then
            Response.Cookies("AuthToken").Value = String.Empty
            Response.Cookies("AuthToken").Expires = DateTime.Now.AddMonths(-20)
        End If

    End Sub


    ''' <summary>
    ''' Login runs in a fixed order: version upgrade, field checks, captcha, password decoding,
    ''' credential lookup, license check, expiry check, and only then the session token. Each
    ''' failure before the credential lookup clears the session, so no earlier login survives the
    ''' attempt.
    ''' </summary>
    Protected Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        Manage.CompanyManagement.UpgradeSoftwareVersion()

        Dim Err As New eBioServerLibrary.Data.Common.ErrorObj()
        Dim loginUser As New eBioServerLibrary.Data.Admin.User()

        If Trim(txt_LoginName.Text) = "" Then
            lbl_InValidError.Text = "Error:-Please Enter Login Name."

            ClearSession()
            Exit Sub
        End If

        ' Login names containing a single quote are refused outright.
        If txt_LoginName.Text.Contains("'") Then
            lbl_InValidError.Text = "Error:-Invalid Login Name."
            ClearSession()
            Exit Sub
        End If

        If Txt_Password.Text = "" Then
            lbl_InValidError.Text = "Error:-Please Enter Password."
            ClearSession()
            Exit Sub
        End If

        Try
            ' An empty entry, a wrong code and an exception from validation all end the same way,
            ' with "InValid code" and a cleared session.
            If txtCaptcha.Text.Trim() <> "" Then
                Captcha1.ValidateCaptcha(txtCaptcha.Text.Trim())
                If (Captcha1.UserValidated = True) Then
                    lbl_InValidError.ForeColor = Drawing.Color.Green
                    lbl_InValidError.Text = ""
                Else
                    lbl_InValidError.ForeColor = Drawing.Color.Red
                    lbl_InValidError.Text = "InValid code"
                    ClearSession()
                    Exit Sub
                End If
            Else
                lbl_InValidError.Text = "InValid code"
                ClearSession()
                Exit Sub
            End If
        Catch ex As Exception
            lbl_InValidError.Text = "InValid code"
            ClearSession()
            Exit Sub

        End Try

        Dim EncPass = Txt_Password.Text
        Dim base64EncodedBytes As Byte() = Nothing
        Try
            ' The password box must hold Base64 text; anything else raises FormatException and is
            ' reported as bad credentials. The decoded bytes are read as UTF-8, so "YWJj" becomes
            ' "abc".
            base64EncodedBytes = System.Convert.FromBase64String(EncPass)
        Catch ex As FormatException
            ClearSession()
            lbl_InValidError.Text = "Can't Login, Invalid UserName or Password."
            Exit Sub
        End Try
        Dim Password As String = System.Text.Encoding.UTF8.GetString(base64EncodedBytes)

        loginUser.Login = txt_LoginName.Text
        loginUser.Password = ""
        ' Only the output of getEncryptedPassword for the plain password is set on the user for
        ' the lookup.
        loginUser.Password = eBioServerLibrary.Utilities.EncryptPassword.getEncryptedPassword(Password)
        loginUser.UserId = 0
        ' GetLoginDetails reports problems in two ways: a returned string, shown as is, and
        ' Err.Message, shown with an "Error:-" prefix. Neither path clears the session. UserId was
        ' set to 0 above, so a value other than 0 afterwards marks a matched user.
        Dim str As String = eBioServerLibrary.Manage.UserManagement.GetLoginDetails(loginUser, Err)
        If str <> "" Then
            lbl_InValidError.Text = str
            Return
        End If
        If Err.Message <> "" Then
            lbl_InValidError.Text = "Error:-" + Err.Message
            Return
        End If
        Dim IsValidLicense As Boolean
        If (loginUser.UserId <> 0) Then

            Dim MastSett As New eBioServerLibrary.Data.Admin.MasterSettings
            eBioServerLibrary.Manage.MasterSettingsManagement.GetMasterSettingsDetails(MastSett, Err, True)
            ' When the decrypted text contains ";", its second ";"-separated part becomes the key,
            ' so "a;b;c" gives "b". Otherwise the stored value is left unchanged.
            Dim DecryptedTxt As String = eBioServerLibrary.Utilities.Encryption64.Decrypt(MastSett.LiecenecKey, "<license-key-passphrase>")
            If DecryptedTxt.Contains(";") Then
                MastSett.LiecenecKey = DecryptedTxt.Split(";"c)(1)
            End If
            ' ValidateLicenseKey reads MasterSettings from the session, so the settings must be
            ' stored before it is called.
            Session.Add("MasterSettings", MastSett)
            IsValidLicense = ValidateLicenseKey()
            If IsValidLicense = True Then
                If Err.Message <> "" Then
                    lbl_InValidError.Text = Err.Message
                    Exit Sub
                End If

                ' When a cloud expiry date is found, only the expiry window is shown. No LoginUser
                ' or AuthToken is set on that path.
                Dim EvalMsg As String = IsSoftwareExpired()
                If EvalMsg <> "" Then
                    lbl_Evalution.Text = "Your cloud hosting service has been expired on<br/> <b>" + EvalMsg + "</b>.<br/>Kindly renew."
                    ShowCloudConfirmMessage("")
                Else
                    ' A fresh GUID becomes the AuthToken. It is stored in session, passed to
                    ' SetAuthToken for the user and sent as a cookie; pages such as Employees.aspx
                    ' compare the session value with the cookie on every request.
                    Session.Add("LoginUser", loginUser)
                    Dim DefaultPage As String = ""
                    DefaultPage = loginUser.Password.ToString()
                    Session("VerifyUser") = ""
                    Dim objGuid = System.Guid.NewGuid()
                    Session("AuthToken") = objGuid.ToString()
                    eBioServerLibrary.Manage.UserManagement.SetAuthToken(CStr(loginUser.UserId), objGuid.ToString(), Err)
                    Response.Cookies.Add(New HttpCookie("AuthToken", objGuid.ToString()))
                    Response.Redirect("Main.aspx?FromLogin=1")
                End If
            Else
                ' Without a valid license the user still gets a session and a token, but the
                ' license window is shown instead of a redirect.
                Session.Add("LoginUser", loginUser)
                Dim objGuid = System.Guid.NewGuid()
                Session("AuthToken") = objGuid.ToString()
                Response.Cookies.Add(New HttpCookie("AuthToken", objGuid.ToString()))

                If ShowConfirmMessage("Please Update your license key") = True Then
                End If
            End If


        Else
            'clearing the login session
            ClearSession()

            lbl_InValidError.Text = "Can't Login, Invalid UserName or Password."
        End If

    End Sub

    ''' <summary>
    ''' True when the session's "rnumb" value, followed by DBPassword lower-cased and trimmed,
    ''' equals Password lower-cased and trimmed. For example, "12" and "AbC" match a Password of "
    ''' 12ABC ". An empty user name or password gives False.
    ''' </summary>
    Private Function Check(ByVal Username As String, ByVal Password As String, ByVal DBPassword As String) As Boolean
        If Username = "" OrElse Password = "" Then Return False

        Return Convert.ToString(Session("rnumb")) + DBPassword.ToLower().Trim = Password.ToLower().Trim()
    End Function


    ''' <summary>
    ''' Returns True when ValidateLicense accepts the key and activation code and IsCloud is True.
    ''' In every other case, including an accepted non-cloud license, the stored IsValidLicense flag
    ''' decides.
    ''' </summary>
    Private Function ValidateLicenseKey() As Boolean
        Dim NoOfdev As Integer
        Dim NoOfusr As Integer
        Dim IsCloud As Boolean
        Dim IsValidLicense As Boolean = CType(Session("MasterSettings"), Data.Admin.MasterSettings).IsValidLicense
        Dim licenseKey As String = CType(Session("MasterSettings"), Data.Admin.MasterSettings).LiecenecKey
        Dim ActivationCode As String = CType(Session("MasterSettings"), Data.Admin.MasterSettings).ActivationCode
        Dim IsLicenseValid As Boolean = Manage.MasterSettingsManagement.ValidateLicense(licenseKey, ActivationCode, NoOfdev, NoOfusr, IsCloud, False)
        If IsLicenseValid And IsCloud Then
            Return True
        Else
            Return IsValidLicense
        End If

    End Function

    ''' <summary>
    ''' Makes the license window render and open when the page loads, and always returns True.
    ''' </summary>
    Public Function ShowConfirmMessage(ByVal Msg As Object) As Boolean
        wnd_UpdateLicesnseMessageWindow.Visible = True
        wnd_UpdateLicesnseMessageWindow.VisibleOnLoad = True

        Return True
    End Function

    ''' <summary>
    ''' Makes the cloud expiry window render and open when the page loads.
    ''' </summary>
    Public Function ShowCloudConfirmMessage(ByVal Msg As Object) As Boolean
        wnd_EvalutionPeriodMessageWindow.Visible = True
        wnd_EvalutionPeriodMessageWindow.VisibleOnLoad = True

    End Function

    ''' <summary>
    ''' The "IsExpired" session value is set before the redirect, so AboutUs.aspx can read it.
    ''' Redirect ends the response, so Return is never reached.
    ''' </summary>
    Protected Sub Btn_LicenseYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_LicenseYes.Click
        Session("IsExpired") = "11"
        Response.Redirect("AboutUs.aspx")
        Return

    End Sub

    ''' <summary>
    ''' Returns an empty string unless the expiry file next to the application exists and can be
    ''' read. Any read or parse failure is swallowed and also leaves the result empty.
    ''' </summary>
    Private Function IsSoftwareExpired() As String
        Dim strExpiry As String = ""
        Dim strpath As String = AppDomain.CurrentDomain.BaseDirectory + "\CloudExpirayDate.txt"
        If File.Exists(strpath) Then
            ' Attributes such as read-only or hidden are reset to Normal before the file is read.
            File.SetAttributes(strpath, FileAttributes.Normal)
            Try
                ''Changes done for checking the file whether second line is there if yes then just skip the reading of the file (28/DEc/2020)
                ''If second line is there indicates that User run the back dated version so dont allow to read the file
                Dim fileLen As Integer = File.ReadAllLines(strpath).Length
                If fileLen <= 1 Then
                    Dim fileReader As StreamReader = File.OpenText(strpath)
                    Dim txt As String = fileReader.ReadLine()
                    fileReader.Close()
                    fileReader.Dispose()
                    ' The literal text "yyyy-MM-dd" means that no date is set, so nothing is
                    ' parsed.
                    If txt <> "yyyy-MM-dd" Then
                        ' The date parses to midnight, so any date up to and including tomorrow is
                        ' earlier than now plus one day and counts as expired. A date two days
                        ' ahead does not.
                        If CDate(txt) < Now.AddDays(1) Then
                            strExpiry = CDate(txt).ToString("dd-MMM-yyyy")
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
        Return strExpiry

    End Function

    ''' <summary>
    ''' Only hides the window. The expiry path created no session, so the user stays logged out.
    ''' </summary>
    Protected Sub btn_EvalutionOk_Click(sender As Object, e As EventArgs) Handles btn_EvalutionOk.Click
        wnd_EvalutionPeriodMessageWindow.Visible = False
        wnd_EvalutionPeriodMessageWindow.VisibleOnLoad = False
    End Sub
End Class
