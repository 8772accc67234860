Imports System.Web.UI
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Manage

Partial Class Visitor_VisitorCards
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Load first checks that the AuthToken value in the session matches the AuthToken cookie,
    ''' and sends the user to LogOut.aspx on a mismatch or when either one is missing. It then
    ''' applies permissions and fills the location lists on the first request only. Finally it binds
    ''' the grid on every request that gets that far.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        CheckPermission()

        ' When the posted hidSourceID field has a value, the request ends here, so neither the
        ' location lists nor the grid are rebound.
        Try
            If Not Request.Form(hidSourceID.UniqueID) = "" Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        If Not IsPostBack Then
            Dim _ErrorObj As New ErrorObj
            Dim _DataTable As New DataTable
            LocationManagement.GetLocationsByUserId(_DataTable, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, _ErrorObj, " asc")
            ' Hdn_Locations receives each location code followed by a comma; codes A and B give
            ' "A,B,".
            For Each row In _DataTable.Rows
                Hdn_Locations.Value = Hdn_Locations.Value & row("Code") & ","
            Next
            ' The placeholder row is added after the loop, so its text never enters Hdn_Locations.
            ' Its Id of "0" is the "nothing chosen" value that later checks compare against.
            Dim NewRow As DataRow = _DataTable.NewRow
            NewRow("Id") = "0"
            NewRow("Code") = "-- Select Location --"
            _DataTable.Rows.Add(NewRow)
            ' Both dropdowns are bound only when the lookup reported no error.
            If _ErrorObj.Message <> "" Then
            Else
                drpBaseLocation.DataTextField = "Code"
                drpBaseLocation.DataValueField = "Id"
                drpBaseLocation.DataSource = _DataTable
                drpBaseLocation.DataBind()
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = _DataTable
                drpLocation.DataBind()
            End If
            ' The base location always starts on the placeholder, so a new card has to be given a
            ' location explicitly.
            drpBaseLocation.SelectedValue = "0"
            ' The Location query string, set by btnGo_Click, is applied only when it matches a
            ' listed value. Otherwise the filter falls back to "0".
            If Not Request.QueryString("Location") Is Nothing AndAlso Not drpLocation.Items.FindByValue(Request.QueryString("Location")) Is Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If
        End If
        PopulateDatagrid()
    End Sub
    ''' <summary>
    ''' CheckPermission redirects users who lack ViewVisitorCards. Without EditVisitorCards or
    ''' DeleteVisitorCards, it hides the first column whose header is "Edit" or "Delete". The hiding
    ''' loops find columns by header text, so they must run before the last loop blanks those
    ''' headers; after that the headers can no longer be found.
    ''' </summary>
    Sub CheckPermission()
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("ViewVisitorCards") Then
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        Else
            If Not CType(Session("LoginUser"), User).PermissionList.Contains("EditVisitorCards") Then
                Dim intCounter As Integer = 0
                While (intCounter < Dg_List.Columns.Count)
                    If Dg_List.Columns(intCounter).HeaderText = "Edit" Then
                        Dg_List.Columns(intCounter).HeaderText = ""
                        Dg_List.Columns(intCounter).Visible = False
                        Exit While
                    End If
                    intCounter = intCounter + 1
                End While
            End If

            If Not CType(Session("LoginUser"), User).PermissionList.Contains("DeleteVisitorCards") Then
                Dim intCounter As Integer = 0
                While (intCounter < Dg_List.Columns.Count)
                    If Dg_List.Columns(intCounter).HeaderText = "Delete" Then
                        Dg_List.Columns(intCounter).HeaderText = ""
                        Dg_List.Columns(intCounter).Visible = False
                        Exit While
                    End If
                    intCounter = intCounter + 1
                End While
            End If

            ' This loop blanks the Edit and Delete header texts whatever the permissions, and
            ' leaves the columns themselves visible.
            Dim intCounter1 As Integer = 0
            While (intCounter1 < Dg_List.Columns.Count)
                If Dg_List.Columns(intCounter1).HeaderText = "Delete" Or Dg_List.Columns(intCounter1).HeaderText = "Edit" Then
                    Dg_List.Columns(intCounter1).HeaderText = ""
                End If
                intCounter1 = intCounter1 + 1
            End While
        End If
    End Sub
    ''' <summary>
    ''' The selected filter value, "0" for the placeholder, goes to GetVisitorCards. The grid is
    ''' bound only when a table came back and no error was reported; otherwise it keeps whatever it
    ''' was bound to before.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim _ErrorObj As New ErrorObj
        Dim _DataView As New DataView
        VisitorCardManagement.GetVisitorCards(_DataView, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, _ErrorObj)
        If Not _DataView.Table Is Nothing Then
            If _ErrorObj.Message <> "" Then
                Exit Sub
            Else
                Dg_List.DataSource = _DataView.ToTable
                Dg_List.DataBind()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hdn_SaveOption chooses the handler. "Visitor" saves card details, and any other value
    ''' updates access locations.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        If Hdn_SaveOption.Value = "Visitor" Then
            AddOrUpdateVisitorCardDetails(e)
        Else
            UpdateVisitorCardAccess(e)
        End If

    End Sub
    ''' <summary>
    ''' Values come from the page controls and Hdn_Id rather than from e.Record. e.Record("Error")
    ''' carries the result message for both failure and success.
    ''' </summary>
    Public Sub AddOrUpdateVisitorCardDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim VisitorCard As New VisitorCard
        Dim _ErrorObj As New ErrorObj
        VisitorCard.Id = Hdn_Id.Value
        VisitorCard.Name = Trim(txt_Name.Text)
        VisitorCard.Location = Trim(txt_Location.Text)
        VisitorCard.ExpiryFrom = txt_ExpiryFrom.Text
        VisitorCard.ExpiryTo = txt_ExpiryTo.Text


        ' Validation runs in this order: base location, then From date, then To date, then range.
        ' The first failure ends the save.
        If drpBaseLocation.SelectedValue = "0" Then
            e.Record("Error") = "Please select Base Location"
            Exit Sub
        Else
            VisitorCard.LocationId = drpBaseLocation.SelectedValue
        End If
        Dim dtExpiryFrom As Date
        Try

            dtExpiryFrom = CDate(txt_ExpiryFrom.Text)
        Catch ex As Exception
            e.Record("Error") = "Invalid Expiry From Date"
            Exit Sub
        End Try
        Dim dtExpiryTo As Date

        Try
            dtExpiryTo = CDate(txt_ExpiryTo.Text)
        Catch ex As Exception
            e.Record("Error") = "Invalid Expiry To Date"
            Exit Sub
        End Try

        ' Equal From and To dates pass; only a To date earlier than the From date is rejected.
        If dtExpiryTo < dtExpiryFrom Then
            e.Record("Error") = "Invalid Expiry Dates"
            Exit Sub
        End If
        ' Single quotes are removed from the card number before saving.
        VisitorCard.CardNumber = txt_CardNumber.Text.Replace("'", "")
        Dim strMode As String

        strMode = "Updated"
        ' An Id of 0 means a new card, and adding needs no Edit permission here. An update needs
        ' EditVisitorCards.
        If VisitorCard.Id = 0 Then
            strMode = "Added"
        ElseIf Not CType(Session("LoginUser"), User).PermissionList.Contains("EditVisitorCards") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If

        VisitorCardManagement.AddUpdateVisitorCard(VisitorCard, False, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, _ErrorObj)
        If _ErrorObj.Message <> "" Then
            e.Record("Error") = _ErrorObj.Message
            Exit Sub
        Else
            e.Record("Error") = "VisitorCard " & strMode & " Successfully."
        End If
    End Sub

    ''' <summary>
    ''' UpdateVisitorCardAccess sends the card Id and the selected access locations, and reports the
    ''' returned error or a success message through e.Record("Error").
    ''' </summary>
    Public Sub UpdateVisitorCardAccess(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim VisitorCardAccess As New VisitorCard
        Dim _ErrorObj As New ErrorObj
        VisitorCardAccess.Id = Hdn_Id.Value
        VisitorCardAccess.Location = Hdn_SelectedLocations.Value
        ' The final character of Hdn_SelectedLocations is removed, so "3,5," becomes "3,5". An
        ' empty value is passed on unchanged.
        If VisitorCardAccess.Location.Length <> 0 Then
            VisitorCardAccess.Location = VisitorCardAccess.Location.Substring(0, VisitorCardAccess.Location.Length - 1)
        End If
        Dim strMode As String
        strMode = "Access Locations updated Successfully."
        VisitorCardManagement.UpdateVisitorCardAccess(VisitorCardAccess, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, _ErrorObj, False)
        e.Record("Error") = If(_ErrorObj.Message <> "", _ErrorObj.Message, strMode)
    End Sub

    ''' <summary>
    ''' This permission check works on its own, apart from CheckPermission hiding the Delete column,
    ''' and it runs before anything is deleted.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim _ErrorObj As New ErrorObj
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("DeleteVisitorCards") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        ' Hdn_Id is converted implicitly to Integer.
        Dim intID As Integer = Hdn_Id.Value
        VisitorCardManagement.DeleteVisitorCard(intID, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, _ErrorObj, False)
        If _ErrorObj.Message <> "" Then
            e.Record("Error") = _ErrorObj.Message
            Exit Sub
        Else
            e.Record("Error") = "VisitorCard Deleted Successfully. "
            Exit Sub
        End If
    End Sub

    Protected Sub btnGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' Redirecting with the location in the query string makes the next request a fresh load,
        ' so Page_Load reselects that location and the grid is filtered by it.
        Response.Redirect("VisitorCards.aspx?Location=" & drpLocation.SelectedValue)
    End Sub
End Class
