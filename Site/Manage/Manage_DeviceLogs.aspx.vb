Imports System.Data
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin

Public Class Manage_DeviceLogs
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents Header1 As Global.header
    Protected WithEvents MyHeader As Global.header
    Protected WithEvents ddlFromDate As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlToDate As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlMonth As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtYear As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnGo As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hidSourceID As Global.System.Web.UI.WebControls.HiddenField
    Protected LogDate As Global.Obout.Grid.Column
    Protected EmployeeCode As Global.Obout.Grid.Column
    Protected EmployeeName As Global.Obout.Grid.Column
    Protected DeviceName As Global.Obout.Grid.Column
    Protected Location As Global.Obout.Grid.Column
    Protected WorkCode As Global.Obout.Grid.Column
    Protected VerificationType As Global.Obout.Grid.Column
    Protected GPS As Global.Obout.Grid.Column
    Protected WithEvents tplDirection As Global.Obout.Grid.GridTemplate
    Protected WithEvents tplPhotoBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents Dg_DeviceLogs1 As Global.Obout.Grid.Grid
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ''Session Check
        Dim SessionToken, CookieToken As String
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            SessionToken = Session("AuthToken").ToString
            CookieToken = Request.Cookies("AuthToken").Value

            If Not SessionToken.Equals(CookieToken) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ''Check Permission
        CheckPermission()

        If Not IsPostBack Then

            ddlToDate.SelectedValue = Now.ToString("dd", System.Globalization.CultureInfo.InvariantCulture)
            ddlFromDate.SelectedValue = Now.ToString("dd", System.Globalization.CultureInfo.InvariantCulture)
            ddlMonth.SelectedValue = Now.ToString("MM", System.Globalization.CultureInfo.InvariantCulture)
            txtYear.Text = Now.ToString("yyyy", System.Globalization.CultureInfo.InvariantCulture)
            If Request.QueryString("FromDay") IsNot Nothing Then
                ddlFromDate.SelectedValue = Request.QueryString("FromDay")
            End If
            If Request.QueryString("ToDay") IsNot Nothing Then
                ddlToDate.SelectedValue = Request.QueryString("ToDay")
            End If
            If Request.QueryString("Month") IsNot Nothing Then
                ddlMonth.SelectedValue = Request.QueryString("Month")
            End If
            If Request.QueryString("Year") IsNot Nothing Then
                txtYear.Text = Request.QueryString("Year")
            End If

        Else

            Try
                If Not Request.Form(hidSourceID.UniqueID) = "" Then
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
        End If

        PopulateGrid()
    End Sub
    Sub CheckPermission()
        Dim CurrentUser As User = Session("LoginUser")
        If Not CurrentUser.PermissionList.Contains("DeviceLogs") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    Protected Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Response.Redirect("DeviceLogs.aspx?FromDay=" & ddlFromDate.SelectedValue & "&ToDay=" & ddlToDate.SelectedValue & "&Month=" & ddlMonth.SelectedValue & "&Year=" & txtYear.Text)
    End Sub

    Private Sub PopulateGrid()
        Dim FromDate, ToDate, strError As String
        strError = GetDates(FromDate, ToDate)
        Dim objError As New ErrorObj


        'Checks for any error
        If strError <> "" Then
            Dim scr As String = "<script language=JavaScript> alert('" & strError & "'); </script>"
            Page.RegisterStartupScript("regJSval", scr)
        Else

            Dim DeviceLogs As New DataTable
            DeviceManagement.GetDeviceLogs(DeviceLogs, "0", CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, FromDate, ToDate, objError)
            Dg_DeviceLogs1.DataSource = DeviceLogs
            Dg_DeviceLogs1.DataBind()
        End If
    End Sub

    Private Function GetDates(ByRef FromDate As String, ByRef ToDate As String) As String
        Try
            FromDate = CDate(txtYear.Text & "-" & ddlMonth.SelectedValue & "-" & ddlFromDate.SelectedValue).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            ToDate = CDate(txtYear.Text & "-" & ddlMonth.SelectedValue & "-" & ddlToDate.SelectedValue).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)

        Catch ex As Exception
            Return "Invalid Dates"
        End Try
        Return ""

    End Function

End Class
