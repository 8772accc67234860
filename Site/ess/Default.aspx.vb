' Handles the employee self-service login form. It checks that the code and password fields hold
' text, then asks ESSManagement.GetLoginDetails to verify them. On success it stores the
' employee's name, id, location id and code in session and redirects to the dashboard. A
' "RememberMe" cookie fills in the employee code on later visits; it is written when the box is
' ticked and expired when it is not.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities

Public Class ess_Default
    Inherits System.Web.UI.Page

    Protected WithEvents txtEmployeeCode As TextBox
    Protected WithEvents txtPassword As TextBox
    Protected WithEvents chkRemember As HtmlInputCheckBox
    Protected WithEvents divError As HtmlGenericControl
    Protected WithEvents btnLogin As Button
    Protected WithEvents form1 As HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On a postback this runs before btnLogin_Click, so the session name is cleared on every
        ' request and is set again only by a successful login.
        Session("EmployeeName") = Nothing
        If Not IsPostBack Then
            divError.Visible = False

            'remember me cookies 
            If Request.Cookies("RememberMe") IsNot Nothing Then
                txtEmployeeCode.Text = Request.Cookies("RememberMe")("Username")
            Else
                chkRemember.Checked = False
            End If
        End If
    End Sub

    Protected Sub btnLogin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogin.Click
        Dim ErrorFlag As Boolean = False
        If txtEmployeeCode.Text.Replace("'", "") = "" Or txtEmployeeCode.Text.Replace("'", "").Trim() = " " Then ErrorFlag = True
        If txtPassword.Text = "" Or txtPassword.Text.Trim() = "" Then ErrorFlag = True
        If Not ErrorFlag Then
            Dim EmployeeName As String = ""
            Dim EmployeeId As String = ""
            Dim EmployeeLocationId As String = ""
            ' GetLoginDetails fills the three ByRef strings and returns an empty string on
            ' success; any other return value counts as a failed login.
            If Manage.ESSManagement.GetLoginDetails(txtEmployeeCode.Text.Replace("'", ""), EncryptPassword.getEncryptedPassword(txtPassword.Text), EmployeeId, EmployeeName, EmployeeLocationId) = "" Then
                Session("EmployeeName") = EmployeeName
                Session("EmployeeId") = EmployeeId
                Session("EmployeeLocationId") = EmployeeLocationId
                Session("EmployeeCode") = txtEmployeeCode.Text.Replace("'", "")
                If chkRemember.Checked Then
                    Dim cookie As New HttpCookie("RememberMe")
                    cookie("Username") = txtEmployeeCode.Text
                    cookie.Expires = DateTime.Now.AddDays(365)
                    Response.Cookies.Add(cookie)
                ElseIf Request.Cookies("RememberMe") IsNot Nothing Then
                    Dim cookie As New HttpCookie("RememberMe")
                    ' Sending a cookie with the same name and a past expiry makes the browser
                    ' discard its stored copy.
                    cookie.Expires = DateTime.Now.AddDays(-1)
                    Response.Cookies.Add(cookie)
                End If
            Else
                ErrorFlag = True
            End If
        End If
        If ErrorFlag Then
            divError.Visible = True
        Else
            Response.Redirect("Main.aspx?Page=Dashboard")
        End If
    End Sub
End Class
