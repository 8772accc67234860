Imports Obout.Grid
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Data.Logger
Imports eBioServerLibrary.Data.Transaction
Imports eBioServerLibrary.Manage
Imports System.Data

Partial Public Class Manage_Members
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Before any page work, the session's AuthToken must equal the AuthToken cookie. If either one
    ''' is missing or they differ, the user is sent to the logout page, and Response.Redirect ends
    ''' the request there.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Not Session("AuthToken") Is Nothing) AndAlso (Not Request.Cookies("AuthToken") Is Nothing) Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        ' Permissions are checked after the token test, so only a user with a matching token
        ' reaches the grid. Users without view rights are redirected before anything is bound.
        CheckPermission()

        ' A user tied to a location has the location box filled in and locked.
        ' AddOrUpdateMemberDetails still checks the submitted value against the session location,
        ' since the box's value comes back from the client.
        If Not DirectCast(Session("LoginUser"), User).Location = "" Then
            txt_Location.Text = DirectCast(Session("LoginUser"), User).Location
            txt_Location.Enabled = False
        End If
        ' The grid is rebound on every load, postbacks included, so its rows always come from a
        ' fresh fetch.
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Hides the Edit and Delete columns the user lacks rights for. Columns are found by header
    ''' text, not by index.
    ''' </summary>
    Sub CheckPermission()

        Dim indx As Integer
        ' A missing view right makes the redirect end the request, so the column changes below
        ' never run for that user.
        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("ViewMembersAC") Then
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        End If

        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("EditMembersAC") Then
            indx = 0
            While indx < Dg_Member.Columns.Count
                If Dg_Member.Columns(indx).HeaderText = "Edit" Then
                    Dg_Member.Columns(indx).HeaderText = ""
                    Dg_Member.Columns(indx).Visible = False
                    Exit While
                End If
                indx = indx + 1
            End While

        End If

        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("DeleteMembersAC") Then
            indx = 0
            While indx < Dg_Member.Columns.Count
                If Dg_Member.Columns(indx).HeaderText = "Delete" Then
                    Dg_Member.Columns(indx).HeaderText = ""
                    Dg_Member.Columns(indx).Visible = False
                    Exit While
                End If
                indx = indx + 1
            End While

        End If
        ' This loop must run after the two above. Those loops find columns by the literal "Edit"
        ' or "Delete" header, and blanking the headers first would leave them nothing to match.
        ' Columns that are still visible keep working, just with empty headers.
        indx = 0
        While indx < Dg_Member.Columns.Count
            If Dg_Member.Columns(indx).HeaderText = "Delete" Or Dg_Member.Columns(indx).HeaderText = "Edit" Then
                Dg_Member.Columns(indx).HeaderText = ""
            End If
            indx = indx + 1
        End While

    End Sub

    ''' <summary>
    ''' Loads the members visible to the logged-in user, sorted ascending, and binds them to the
    ''' grid. An empty location in the session is passed through unchanged.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim Err As ErrorObj
        Dim ids As DataView
        Dim Location As String
        Err = New ErrorObj
        ids = New DataView()

        Location = DirectCast(Session("LoginUser"), User).Location
        MemberManagement.GetMemberDetailsWithFilterExperession(ids, Location, Err, " asc")

        ' When the fetch returns no table, the grid is not bound on this request.
        If Not ids.Table Is Nothing Then
            ' Renames the upper-case result columns to the mixed-case names used for binding.
            ' Renaming throws if any expected column is absent from the result.
            ids.Table.Columns("MemberID").ColumnName = "MemberId"
            ids.Table.Columns("MemberNAME").ColumnName = "MemberName"
            ids.Table.Columns("MemberCODE").ColumnName = "MemberCode"
            ids.Table.Columns("LOCATION").ColumnName = "Location"
            ids.Table.Columns("ROLE").ColumnName = "Role"
            ids.Table.Columns("VERIFICATIONTYPE").ColumnName = "VerificationType"
            ids.Table.Columns("VERIFICATIONTYPENAME").ColumnName = "VerificationTypeName"
            ids.Table.Columns("EXPIRYFROM").ColumnName = "ExpiryFrom"
            ids.Table.Columns("EXPIRYTO").ColumnName = "ExpiryTo"
            ids.Table.Columns("GROUPID").ColumnName = "GroupId"

            ' The error check comes only after the renames. If there is an error, the grid keeps
            ' whatever it held before.
            If Err.Message <> "" Then
                Exit Sub
            End If
            Dg_Member.DataSource = ids.ToTable()
            Dg_Member.DataBind()
        End If
    End Sub


    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateMemberDetails(e)
    End Sub

    ''' <summary>
    ''' Saves the member edited in the grid's form. The outcome, success or failure, is always
    ''' written to the record's "Error" field, which carries the status message back to the grid.
    ''' </summary>
    Public Sub AddOrUpdateMemberDetails(ByVal e As Obout.Grid.GridRecordEventArgs)

        Dim presentMessage As String
        Dim Err As ErrorObj
        Dim Mem As Member
        Dim ExpiryFrom As Date
        Dim ExpiryTo As Date
        Mem = New Member
        Err = New ErrorObj

        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("EditMembersAC") Then
            e.Record("Error") = "Permission denied"
            Exit Sub
        End If

        ' The hidden member id decides the mode: 0 means a new member, and any other value updates
        ' that member.
        Mem.MemberId = Hdn_MemberId.Value


        Mem.MemberName = Trim(txt_MemberName.Text)
        Mem.MemberCode = Trim(txt_Membercode.Text)
        Mem.Location = Trim(txt_Location.Text)
        Mem.Role = drp_Role.SelectedItem.Value
        Mem.VerificationType = drp_VerificationType.SelectedItem.Value
        Mem.ExpiryFrom = txt_ExpiryFrom.Text
        Mem.ExpiryTo = txt_ExpiryTo.Text
        Mem.GroupId = Txt_GroupId.Text


        Try
            ' Assigning the text to a Date converts it, and that conversion throws on unparsable
            ' input. The catch turns this into a validation message.
            ExpiryFrom = txt_ExpiryFrom.Text

        Catch ex As Exception
            e.Record("Error") = "Invalid Expiry From Date"
            Exit Sub
        End Try
        Try

            ExpiryTo = txt_ExpiryTo.Text

        Catch ex As Exception
            e.Record("Error") = "Invalid Expiry To Date"
            Exit Sub
        End Try

        ' Only a strictly earlier end date is rejected. Equal From and To dates pass.
        If ExpiryTo < ExpiryFrom Then
            e.Record("Error") = "Invalid Expiry Dates"
            Exit Sub
        End If

        ' A blank device password leaves the field unset, so a blank entry never writes an empty
        ' password.
        If txt_EmpDevicePassword.Text.Trim <> "" Then
            Mem.MemberDevicePassword = txt_EmpDevicePassword.Text.Replace("'", "")
        End If

        Mem.MemberRFIDNumber = txt_CardNumber.Text.Replace("'", "")

        presentMessage = "Updated"
        If Mem.MemberId = 0 Then
            presentMessage = "Added"
        End If

        ' A location-bound user may only save that location, compared case-insensitively. For
        ' example, a session location of "North" with the entry "north" passes, while "South" is
        ' rejected.
        If DirectCast(Session("LoginUser"), User).Location <> "" And txt_Location.Text.ToLower <> DirectCast(Session("LoginUser"), User).Location.ToLower Then
            e.Record("Error") = "Invalid Location"

            Exit Sub
        End If


        If Mem.Location.Trim = "" Or Mem.Location.Trim = " " Then
            e.Record("Error") = "Location is mandatory"

            Exit Sub

        End If
        ' Existing members must already belong to the user's location. New members (id 0) skip
        ' this check because there is no record to look up yet.
        If Mem.MemberId <> 0 AndAlso Not IsMemberInUserLocation(CInt(Mem.MemberId)) Then
            e.Record("Error") = "Invalid Location"
            Exit Sub
        End If

        Call MemberManagement.AddUpdateMember(Mem, Err, False)

        If Err.Message <> "" Then
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Member " + presentMessage + " Successfully."
        End If
    End Sub


    ''' <summary>
    ''' Deletes by member code, not by id. The hidden id is first resolved to a code, and a failed
    ''' lookup stops the delete.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim Err As ErrorObj
        Dim id As Integer
        Dim MemberCode As String

        Err = New ErrorObj
        If Not DirectCast(Session("LoginUser"), User).PermissionList.Contains("DeleteMembersAC") Then
            e.Record("Error") = "Permission denied"
            Exit Sub
        End If
        id = Hdn_MemberId.Value
        ' The location check blocks location-bound users from deleting members outside their
        ' location.
        If Not IsMemberInUserLocation(id) Then
            e.Record("Error") = "Invalid Location"
            Exit Sub
        End If
        MemberCode = MemberManagement.GetMemberCodeById(CStr(id), Err)
        If Err.Message <> "" Then
            e.Record("Error") = Err.Message
            Exit Sub
        End If
        MemberManagement.DeleteMember(MemberCode, Err)
        If Err.Message <> "" Then
            e.Record("Error") = Err.Message
        Else
            e.Record("Error") = "Member Deleted Successfully. "
        End If
    End Sub

    ''' <summary>
    ''' Returns True at once for users with no location. Otherwise it re-fetches the
    ''' location-filtered member list and scans it for the id, so each call costs a full query.
    ''' </summary>
    Private Function IsMemberInUserLocation(ByVal id As Integer) As Boolean
        Dim Err As New ErrorObj
        Dim ids As New DataView()
        If DirectCast(Session("LoginUser"), User).Location = "" Then Return True
        MemberManagement.GetMemberDetailsWithFilterExperession(ids, DirectCast(Session("LoginUser"), User).Location, Err, " asc")
        For Each row As DataRow In ids.Table.Rows
            If CInt(row("MemberId")) = id Then Return True
        Next
        Return False
    End Function

End Class
