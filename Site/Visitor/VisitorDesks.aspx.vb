Imports eBioServerLibrary.Data

''' <summary>
''' Code-behind for a page that lists visitor desks for a chosen location in an Obout grid. It hides
''' the grid's edit and delete columns according to the user's permissions, and it adds, updates or
''' deletes desks from values held in the page's flyout form controls.
''' </summary>
Public Class Visitor_VisitorDesks
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents MyHeader As header
    Protected WithEvents lblError As System.Web.UI.WebControls.Label
    Protected WithEvents drpLocation As System.Web.UI.WebControls.DropDownList
    Protected WithEvents btlReset As System.Web.UI.WebControls.Button
    ''' <summary>
    ''' When this hidden field is posted with a value, Page_Load returns before binding the grid.
    ''' </summary>
    Protected WithEvents hidSourceID As System.Web.UI.WebControls.HiddenField
    Protected Id As Obout.Grid.Column
    Protected UUID As Obout.Grid.Column
    Protected Name As Obout.Grid.Column
    Protected Location As Obout.Grid.Column
    Protected LocationId As Obout.Grid.Column
    Protected LoginName As Obout.Grid.Column
    Protected WithEvents tplEditBtn As Obout.Grid.GridTemplate
    Protected WithEvents tplAddBtn As Obout.Grid.GridTemplate
    Protected WithEvents Dg_List As Obout.Grid.Grid
    Protected WithEvents txt_UUID As System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_Name As System.Web.UI.WebControls.TextBox
    Protected WithEvents drpBaseLocation As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_LoginName As System.Web.UI.WebControls.TextBox
    Protected WithEvents txt_Password As System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Holds the Id of the desk being edited or deleted. A value of 0 marks a new desk in
    ''' AddOrUpdateVisitorDeskDetails.
    ''' </summary>
    Protected WithEvents Hdn_Id As System.Web.UI.WebControls.HiddenField
    Protected WithEvents Lbl_InvalidError As System.Web.UI.WebControls.Label
    Protected WithEvents Flyout1 As OboutInc.Flyout2.Flyout
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session token must exist and equal the cookie token on every request, otherwise the
        ' user is sent to the logout page.
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Runs on every request, so the edit and delete columns are hidden again before the grid
        ' is bound.
        CheckPermission()
        Try
            ' Any exception from reading the form is swallowed, and the page then carries on with
            ' the normal load.
            If Request.Form(hidSourceID.UniqueID) <> "" Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        If Not IsPostBack Then
            Dim emptyRow As DataRow
            Dim Error_Desc As New eBioServerLibrary.Data.Common.ErrorObj
            Dim dtLocations As New DataTable
            eBioServerLibrary.Manage.LocationManagement.GetLocationsByUserId(dtLocations, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, Error_Desc, " asc")
            ' The "All Locations" row with Id 0 is appended after the fetched rows, so it shows
            ' last in both dropdowns. Both dropdowns bind to this same table.
            emptyRow = dtLocations.NewRow()
            emptyRow("Id") = "0"
            emptyRow("Code") = "-- All Locations --"
            dtLocations.Rows.Add(emptyRow)
            ' When the location lookup reports an error, neither dropdown is bound.
            If Error_Desc.Message <> "" Then
            Else
                drpBaseLocation.DataTextField = "Code"
                drpBaseLocation.DataValueField = "Id"
                drpBaseLocation.DataSource = dtLocations
                drpBaseLocation.DataBind()
                'Set drpLocation    
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = dtLocations
                drpLocation.DataBind()
            End If
            drpBaseLocation.SelectedValue = "0"
            ' The Location query value comes from the reset redirect. It is applied only if the
            ' dropdown has an item with that value, otherwise the filter falls back to "0" (all
            ' locations).
            If Request.QueryString("Location") IsNot Nothing AndAlso drpLocation.Items.FindByValue(Request.QueryString("Location")) IsNot Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If
        End If
        ' Rebinds on postbacks too, so the grid always reflects the current drpLocation selection.
        PopulateDatagrid()
    End Sub
    ''' <summary>
    ''' A user without the view permission is redirected away. Missing edit or delete permissions
    ''' hide the first column whose header text is "Edit" or "Delete". The final loop blanks any of
    ''' those headers still visible, and it must run last because the hide loops find their columns
    ''' by that header text.
    ''' </summary>
    Sub CheckPermission()
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewVisitorDesks") = False Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditVisitorDesks") = False Then
                For i = 0 To Dg_List.Columns.Count - 1
                    If Dg_List.Columns(i).HeaderText = "Edit" Then
                        Dg_List.Columns(i).HeaderText = ""
                        Dg_List.Columns(i).Visible = False
                        Exit For
                    End If
                Next
            End If
            If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteVisitorDesks") = False Then
                For i = 0 To Dg_List.Columns.Count - 1
                    If Dg_List.Columns(i).HeaderText = "Delete" Then
                        Dg_List.Columns(i).HeaderText = ""
                        Dg_List.Columns(i).Visible = False
                        Exit For
                    End If
                Next
            End If
            For i = 0 To Dg_List.Columns.Count - 1
                If Dg_List.Columns(i).HeaderText = "Delete" Or Dg_List.Columns(i).HeaderText = "Edit" Then
                    Dg_List.Columns(i).HeaderText = ""
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Asks for desks at the selected location ("0" for all), scoped by the logged-in user's
    ''' Location and UserId. The grid is bound to a table copied from the returned view, and nothing
    ''' is bound when the view has no table or an error is reported.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim Error_Desc As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dvVisitorDesks As New DataView
        eBioServerLibrary.Manage.VisitorDeskManagement.GetVisitorDesks(dvVisitorDesks, drpLocation.SelectedValue, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).UserId, Error_Desc)
        If dvVisitorDesks.Table Is Nothing = False Then
            If Error_Desc.Message <> "" Then
            Else
                Dg_List.DataSource = dvVisitorDesks.ToTable
                Dg_List.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' New records take the same path as updates, which tells them apart by Hdn_Id.
    ''' </summary>
    Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateVisitorDeskDetails(e)
    End Sub
    ''' <summary>
    ''' Reads the desk from the flyout controls rather than from e.Record. The outcome, success
    ''' included, is returned to the grid through e.Record("Error").
    ''' </summary>
    Sub AddOrUpdateVisitorDeskDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim Action As String
        Dim VisitorDesk As New eBioServerLibrary.Data.Master.VisitorDesk
        Dim Error_Desc As New eBioServerLibrary.Data.Common.ErrorObj
        VisitorDesk.Id = Hdn_Id.Value
        VisitorDesk.UUID = Trim(txt_UUID.Text).Replace("'", "")
        VisitorDesk.Name = Trim(txt_Name.Text).Replace("'", "")
        VisitorDesk.LoginName = Trim(txt_LoginName.Text).Replace("'", "")
        VisitorDesk.Password = txt_Password.Text
        VisitorDesk.LocationId = drpBaseLocation.SelectedValue
        ' A blank password stays blank. Otherwise only the encrypted form is passed on to
        ' AddUpdateVisitorDesk.
        If VisitorDesk.Password <> "" Then
            VisitorDesk.Password = eBioServerLibrary.Utilities.EncryptPassword.getEncryptedPassword(VisitorDesk.Password)
        End If
        ' A user tied to a Location cannot assign a desk to "All Locations". For example, a user
        ' with Location "5" who picks Id 0 gets "No Permission." and nothing is saved.
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location <> "" AndAlso VisitorDesk.LocationId = "0" Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        Action = "Updated"
        ' Adding needs no extra permission here, but updating needs EditVisitorDesks. For example,
        ' Hdn_Id "0" gives "Added", while "12" gives "Updated" only for users who hold that
        ' permission.
        If VisitorDesk.Id = 0 Then
            Action = "Added"
        ElseIf CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditVisitorDesks") = False Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        eBioServerLibrary.Manage.VisitorDeskManagement.AddUpdateVisitorDesk(VisitorDesk, Error_Desc)

        If Error_Desc.Message <> "" Then
            e.Record("Error") = Error_Desc.Message
        Else
            e.Record("Error") = "Visitor Desk " & Action & " Successfully."

        End If
    End Sub
    ''' <summary>
    ''' Takes the desk Id from Hdn_Id and passes the user's Location to the delete call. The
    ''' permission is checked first, so users without DeleteVisitorDesks change nothing.
    ''' </summary>
    Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim Error_Desc As New eBioServerLibrary.Data.Common.ErrorObj
        Dim DeskId As Integer
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteVisitorDesks") = False Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        DeskId = Hdn_Id.Value
        eBioServerLibrary.Manage.VisitorDeskManagement.DeleteVisitorDesk(DeskId, CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location, Error_Desc)
        If Error_Desc.Message <> "" Then
            e.Record("Error") = Error_Desc.Message
        Else
            e.Record("Error") = "Visitor Desk Deleted Successfully. "
        End If
    End Sub

    ''' <summary>
    ''' Reloads the page as a fresh request that carries the current location filter, which
    ''' Page_Load restores from the query string.
    ''' </summary>
    Protected Sub btlReset_Click(sender As Object, e As EventArgs) Handles btlReset.Click
        Response.Redirect("VisitorDesks.aspx?Location=" & drpLocation.SelectedValue)
    End Sub
End Class
