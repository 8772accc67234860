' Lists the payslips for one pay structure in a grid, filtered by a location dropdown. On each
' request the session token is first checked against the cookie token, and then permissions hide
' the grid's action columns. On the first load the location list is filled, and on every load the
' grid is rebound. The structure Id and the year travel inside the encoded "Id" query string,
' which the reset and back buttons reuse when they build their redirect URLs.
Imports eBioServerLibrary.Manage.LocationManagement
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage.PayCycleManagement
Imports System.Math
Imports Obout.Grid

Partial Public Class Payroll_Payslips
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The user is sent to logout when either token is missing or the two values differ.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If


        ' This runs before the hidden-field check, so the permission redirect and column hiding
        ' apply even to requests that exit early.
        CheckPermission()

        Try
            ' A non-empty hidden source value skips the dropdown setup and the grid binding, and
            ' any exception while reading it is ignored.
            If Request.Form(hidSourceID.UniqueID) <> "" Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If Not IsPostBack Then


            Dim objUsersError As New ErrorObj
            Dim dt As New DataTable
            GetLocationsByUserId(dt, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objUsersError, " asc")
            Dim drNew As DataRow
            drNew = dt.NewRow()
            drNew("Id") = "0"
            drNew("Code") = "-- All Locations --"
            dt.Rows.Add(drNew)

            If objUsersError.Message = "" Then
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = dt
                drpLocation.DataBind()
            End If

            ' The query value is applied only when a matching item exists, because setting
            ' SelectedValue to an absent value throws.
            If Not Request.QueryString("Location") Is Nothing AndAlso drpLocation.Items.FindByValue(Request.QueryString("Location")) IsNot Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If
        End If

        ' Runs on postbacks too, so the grid always follows the dropdown's current selection.
        PopulateDatagrid()
    End Sub

    Public Sub CheckPermission()
        If CType(Session("LoginUser"), User).PermissionList.Contains("ViewPayslips") = False Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            'Hide and show stuff according to permissions
            Dim intCount As Integer

            ' Without this permission the Edit column is hidden, and the loop stops at the first
            ' column headed "Edit".
            If CType(Session("LoginUser"), User).PermissionList.Contains("EditPayslips") = False Then
                intCount = 0
                Do Until intCount = Dg_List.Columns.Count
                    If Dg_List.Columns(intCount).HeaderText = "Edit" Then
                        Dg_List.Columns(intCount).HeaderText = ""
                        Dg_List.Columns(intCount).Visible = False
                        Exit Do
                    End If
                    intCount += 1
                Loop
            End If

            If CType(Session("LoginUser"), User).PermissionList.Contains("EditPayslips") = False Then
                intCount = 0
                Do Until intCount = Dg_List.Columns.Count
                    If Dg_List.Columns(intCount).HeaderText = "Delete" Then
                        Dg_List.Columns(intCount).HeaderText = ""
                        Dg_List.Columns(intCount).Visible = False
                        Exit Do
                    End If
                    intCount += 1
                Loop
            End If

            ' Blanks the header text of any remaining Edit or Delete column, so visible action
            ' columns show no heading.
            intCount = 0
            Do Until intCount = Dg_List.Columns.Count
                If Dg_List.Columns(intCount).HeaderText = "Delete" Or Dg_List.Columns(intCount).HeaderText = "Edit" Then
                    Dg_List.Columns(intCount).HeaderText = ""
                End If
                intCount += 1
            Loop
        End If

    End Sub

    Private Sub PopulateDatagrid()
        Dim objError As New ErrorObj

        Dim StructureId As String
        ' The Id query value is decoded into a nested query string, and the structure Id is read
        ' from it.
        StructureId = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Id")

        Dim dtData As New DataTable
        GetPayslips(dtData, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, StructureId, objError, "", " asc")

        ' On error the grid is not rebound.
        If objError.Message <> "" Then
            Return
        End If

        Dg_List.DataSource = dtData
        Dg_List.DataBind()

    End Sub

    Protected Sub btlReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btlReset.Click
        ' Reloads the page with the same encoded Id and the chosen location, which discards the
        ' postback state.
        Response.Redirect("Payslips.aspx?Id=" + Request.QueryString("Id") + "&Location=" + drpLocation.SelectedValue)
    End Sub

    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        Dim strYear As String
        ' Reads the year from the same decoded Id string, so the user returns to that year's pay
        ' cycles.
        strYear = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Year")
        Response.Redirect("PayCycles.aspx?Year=" + strYear)
    End Sub
End Class
