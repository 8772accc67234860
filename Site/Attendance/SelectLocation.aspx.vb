Imports System.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Admin

Partial Class Attendance_SelectLocation
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reuses the same redirect logic as any other caller of GoToPage, so the report opens for
    ''' whatever location is currently selected in drpLocation.
    ''' </summary>
    Protected Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Call GoToPage()
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The session token must equal the AuthToken cookie value; if either one is missing or
        ' they differ, the user is sent to the logout page before anything else runs.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        If Not IsPostBack Then

            Dim dr As DataRow
            Dim dt As DataTable
            Dim ErrObj As New ErrorObj
            dt = New DataTable
            LocationManagement.GetLocationsByUserId(dt, DirectCast(Session("LoginUser"), User).Location, DirectCast(Session("LoginUser"), User).UserId, ErrObj, " asc")
            dr = dt.NewRow
            dr("Id") = "0"
            dr("Code") = "-- All Locations --"
            dt.Rows.Add(dr)
            If ErrObj.Message = "" Then
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = dt
                drpLocation.DataBind()
            Else
                lblError.Text = ErrObj.Message
            End If
            drpLocation.SelectedValue = "0"

        End If

    End Sub

#Region " Go To Page "

    Sub GoToPage()

        Dim dy, mth As String
        Dim yr As Integer
        Dim sPage As String

        yr = Now.Year
        mth = Now.Month
        ' Month and day are padded to two digits, so March 5 gives mth "03" and dy "05".
        If Now.Month < 10 Then mth = "0" + mth
        dy = Now.Day
        If Now.Day < 10 Then dy = "0" + dy

        sPage = "../Reports/AttendanceRegister.aspx?Location=" + drpLocation.SelectedValue + "&Year=" + CStr(yr) + "&Month=" + mth + "&Day=" + dy
        ' The delimiters ?, & and = become {, } and [, so the whole report URL travels as the
        ' single Page value of LoadingPage, and "Location=3&Year" becomes "Location[3}Year".
        sPage = sPage.Replace("?", "{")
        sPage = sPage.Replace("&", "}")
        sPage = sPage.Replace("=", "[")
        Response.Redirect("LoadingPage.aspx?Page=" + sPage)

    End Sub

#End Region

End Class
