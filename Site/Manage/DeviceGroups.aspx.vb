' Manages the access groups of one device through an Obout grid page. Page_Load checks that the
' session auth token matches the cookie and that the logged-in user holds the "DeviceGroups"
' permission, then fills the grid. PopulateDatagrid reads the device id from an encoded query
' string bound to the current session id and keeps it in a hidden field. InsertRecord validates
' the edited fields, builds a DeviceGroup from them and the hidden fields, saves it, and returns
' the outcome in the record's "Error" field.
Imports Obout.Grid
Imports System.Web.UI.WebControls
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Admin
Imports System.Data
Imports System.Web
Imports System.Data.SqlClient
Imports System.Web.UI
Imports Microsoft.VisualBasic
Imports System.Net.Mail
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities

Partial Class Manage_DeviceGroups
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A token missing from either the session or the cookie, or a mismatch between the two,
        ' sends the user to the logout page.
        If Session("AuthToken") Is Nothing OrElse Request.Cookies("AuthToken") Is Nothing OrElse Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
            Response.Redirect("~/LogOut.aspx")
        End If
        ' With no logged-in user in session, nothing is bound and the page renders without grid
        ' data.
        If Session("LoginUser") Is Nothing Then
        Else
            Dim user As eBioServerLibrary.Data.Admin.User
            user = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User)
            If Not user.PermissionList.Contains("DeviceGroups") Then
                Response.Redirect("~/UserPermissions.aspx")
            Else
                PopulateDatagrid()
            End If
        End If

    End Sub

    Public Sub PopulateDatagrid()
        Dim sKey As String
        ' The Id parameter decodes into a key string of name/value pairs read by GetQueryString.
        sKey = URLEncodeDecode.Decode(Request.QueryString("Id"))
        ' The embedded sessionid must equal the current session's id, so a link built for another
        ' session is rejected.
        If URLEncodeDecode.GetQueryString(sKey, "sessionid") <> Session.SessionID Then
            Response.Redirect("~/LogOut.aspx")
        End If
        Dim DeviceId As String = URLEncodeDecode.GetQueryString(sKey, "DeviceId")
        ' Stored so that InsertRecord can read the device id on postback.
        Hdn_DeviceId.Value = DeviceId


        Dim objError As New Common.ErrorObj()

        Dim ds As New DataSet
        Dim dv As New DataView

        ' Failures come back through objError rather than as exceptions, so the grid is bound from
        ' the first table only when the message is empty.
        DeviceManagement.GetDeviceGroups(ds, DeviceId, objError, " asc")
        If (objError.Message = "") Then
            dv = ds.Tables(0).DefaultView
            Dg_Groups.DataSource = dv
            Dg_Groups.DataBind()
        End If

    End Sub
    Public Sub InsertRecord(sender As Object, e As GridRecordEventArgs)
        Dim objError As New Common.ErrorObj()
        Dim DeviceGroup As New eBioServerLibrary.Data.Master.DeviceGroup
        Dim Operation As String = ""
        Dim GroupId As Int32
        Dim Msg As String


        Try
            ' Assigning text to an Int32 converts it implicitly, so non-numeric input throws and
            ' reaches the Catch, which gives the same range message.
            GroupId = Trim(txt_GroupId.Text).Replace("'", "")
            ' Values 1 through 99 pass this check.
            If GroupId < 1 Or GroupId > 99 Then
                e.Record("Error") = "Error: GroupId shall be in 1-99 range"
                Exit Sub
            End If
        Catch ex As Exception
            e.Record("Error") = "Error: GroupId shall be in 1-99 range"
            Exit Sub
        End Try
        ' The length is checked after trimming and quote removal, so 49 characters pass and 50 are
        ' rejected.
        If Trim(txt_Name.Text).Replace("'", "").Length > 49 Then
            e.Record("Error") = "Error: Name shall be less than 50 chars"
            Exit Sub
        End If

        ' GroupId is reused as a scratch integer for the three time periods, and each must parse
        ' and lie in 0-50.
        Msg = "Error: Time Period shall be in 0-50 range"
        Try
            GroupId = Trim(txt_TimePeriod1.Text).Replace("'", "")
            If GroupId < 0 Or GroupId > 50 Then
                e.Record("Error") = Msg
                Exit Sub
            End If
        Catch ex As Exception
            e.Record("Error") = Msg
            Exit Sub
        End Try
        Try
            GroupId = Trim(txt_TimePeriod2.Text).Replace("'", "")
            If GroupId < 0 Or GroupId > 50 Then
                e.Record("Error") = Msg
                Exit Sub
            End If
        Catch ex As Exception
            e.Record("Error") = Msg
            Exit Sub
        End Try
        Try
            GroupId = Trim(txt_TimePeriod3.Text).Replace("'", "")
            If GroupId < 0 Or GroupId > 50 Then
                e.Record("Error") = Msg
                Exit Sub
            End If
        Catch ex As Exception
            e.Record("Error") = Msg
            Exit Sub
        End Try

        DeviceGroup.Id = CInt(Hdn_Id.Value)
        DeviceGroup.DeviceId = CInt(Hdn_DeviceId.Value)
        ' Values are read again from the text boxes with the same trim and quote stripping used
        ' during validation.
        DeviceGroup.GroupId = Trim(txt_GroupId.Text).Replace("'", "")
        DeviceGroup.Name = Trim(txt_Name.Text).Replace("'", "")

        DeviceGroup.VerificationCode = drp_VerificationType.SelectedItem.Value
        DeviceGroup.IsHolidayApplicable = drp_IsHolidayApplicable.SelectedItem.Value
        DeviceGroup.TimePeriod1 = Trim(txt_TimePeriod1.Text).Replace("'", "")
        DeviceGroup.TimePeriod2 = Trim(txt_TimePeriod2.Text).Replace("'", "")
        DeviceGroup.TimePeriod3 = Trim(txt_TimePeriod3.Text).Replace("'", "")

        ' A nonzero hidden Id marks an existing group being updated, and zero marks a new one.
        ' This decides only the wording of the message.
        If DeviceGroup.Id <> 0 Then
            Operation = "Updated"
        Else
            Operation = "Added"
        End If
        DeviceManagement.AddUpdateDeviceGroup(DeviceGroup, objError)
        If objError.Message = "" Then

            ' Success and failure messages both travel back in the record's "Error" field.
            e.Record("Error") = "Access Group " & Operation & " Successfully"
        Else
            e.Record("Error") = objError.Message

        End If

    End Sub
    ''' <summary>
    ''' Event handler that reloads the grid data after the grid asks for a rebind.
    ''' </summary>
    Public Sub RebindGrid(sender As Object, e As EventArgs)
        PopulateDatagrid()
    End Sub

End Class
