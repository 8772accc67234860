Imports eBioServerLibrary
Imports eBioServerLibrary.Data
Imports System.Web.UI.WebControls

Partial Class Manage_Members
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The session token and the AuthToken cookie must both exist and be equal. If either is
        ' missing or they differ, the request is sent to LogOut.aspx before any other step runs.
        If (Not (Session("AuthToken")) Is Nothing) AndAlso Not (Request.Cookies("AuthToken")) Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' Permissions are applied first, so unauthorised users are redirected before any member
        ' data is loaded and bound.
        CheckPermission()
        ' An empty Location means the user has no location limit. A user tied to a location gets
        ' the box filled with that value and locked; the save and delete checks below rely on this
        ' same empty-means-unrestricted rule.
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location <> "" Then
            txt_Location.Text = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location
            txt_Location.Enabled = False
        End If
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Users without ViewMembersAC are sent to UserPermissions.aspx. Otherwise the Edit and Delete
    ''' columns are found only by their header text.
    ''' </summary>
    Sub CheckPermission()
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("ViewMembersAC") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            Dim i As Integer
            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditMembersAC") Then
                i = 0
                ' This is a linear search that hides only the first column titled "Edit" and then
                ' stops.
                While i < Dg_Member.Columns.Count
                    If Dg_Member.Columns(i).HeaderText = "Edit" Then
                        Dg_Member.Columns(i).HeaderText = ""
                        Dg_Member.Columns(i).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If

            If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteMembersAC") Then
                i = 0
                While i < Dg_Member.Columns.Count
                    If Dg_Member.Columns(i).HeaderText = "Delete" Then
                        Dg_Member.Columns(i).HeaderText = ""
                        Dg_Member.Columns(i).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If
            ' Header blanking happens last because the two searches above match on these very
            ' header texts. For example, with EditMembersAC but not DeleteMembersAC, Delete is
            ' hidden above and Edit stays visible with an empty header.
            i = 0
            While i < Dg_Member.Columns.Count
                If Dg_Member.Columns(i).HeaderText = "Delete" Or Dg_Member.Columns(i).HeaderText = "Edit" Then
                    Dg_Member.Columns(i).HeaderText = ""
                End If
                i = i + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Loads the members for the user's location, passing an empty location through unchanged with
    ''' an ascending sort, and binds them to the grid.
    ''' </summary>
    Private Sub PopulateDatagrid()
        Dim memList As DataView
        Dim errorObj As New Common.ErrorObj
        memList = New DataView
        Dim location As String
        location = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location
        ' The call fills memList in place and reports failure through errorObj rather than by
        ' throwing.
        eBioServerLibrary.Manage.MemberManagement.GetMemberDetailsWithFilterExperession(memList, location, errorObj, " asc")

        If memList.Table IsNot Nothing Then
            ' Every listed upper-case column must exist in the returned table. A missing name
            ' makes the indexer return Nothing, and setting ColumnName on it then throws.
            memList.Table.Columns("MemberID").ColumnName = "MemberId"
            memList.Table.Columns("MemberNAME").ColumnName = "MemberName"
            memList.Table.Columns("MemberCODE").ColumnName = "MemberCode"
            memList.Table.Columns("LOCATION").ColumnName = "Location"
            memList.Table.Columns("ROLE").ColumnName = "Role"
            memList.Table.Columns("VERIFICATIONTYPE").ColumnName = "VerificationType"
            memList.Table.Columns("VERIFICATIONTYPENAME").ColumnName = "VerificationTypeName"
            memList.Table.Columns("EXPIRYFROM").ColumnName = "ExpiryFrom"
            memList.Table.Columns("EXPIRYTO").ColumnName = "ExpiryTo"
            memList.Table.Columns("GROUPID").ColumnName = "GroupId"
            ' If an error message is set, the grid is not rebound on this request.
            If errorObj.Message <> "" Then
                Return
            End If
            ' ToTable copies the view's rows into a new DataTable, which becomes the grid source.
            Dg_Member.DataSource = memList.ToTable
            Dg_Member.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Grid insert handler that shares its logic with updates. AddOrUpdateMemberDetails tells the
    ''' two apart by MemberId.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateMemberDetails(e)
    End Sub

    ''' <summary>
    ''' Builds the member from the form controls rather than from e.Record, then validates and saves
    ''' it. Every outcome, success included, is reported through e.Record("Error").
    ''' </summary>
    Public Sub AddOrUpdateMemberDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim action As String

        Dim employee As New eBioServerLibrary.Data.Master.Member
        Dim errorObj As New eBioServerLibrary.Data.Common.ErrorObj

        ' Adding a member needs EditMembersAC as well, since inserts come through this method.
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditMembersAC") Then
            e.Record("Error") = "Permission denied"
            Exit Sub
        End If

        ' The id comes from a hidden field, and zero marks a new member (see action below).
        employee.MemberId = Hdn_MemberId.Value


        employee.MemberName = Trim(txt_MemberName.Text)
        employee.MemberCode = Trim(txt_Membercode.Text)
        employee.Location = Trim(txt_Location.Text)
        employee.Role = drp_Role.SelectedItem.Value
        employee.VerificationType = drp_VerificationType.SelectedItem.Value
        employee.ExpiryFrom = txt_ExpiryFrom.Text
        employee.ExpiryTo = txt_ExpiryTo.Text
        employee.GroupId = Txt_GroupId.Text

        ' The dates are checked with CDate apart from the raw text already copied to the member,
        ' and each parse failure has its own message. A To date earlier than From is rejected;
        ' equal dates pass.
        Dim ExpiryFrom As Date
        Dim ExpiryTo As Date
        Try
            ExpiryFrom = CDate(txt_ExpiryFrom.Text)
        Catch ex As Exception
            e.Record("Error") = "Invalid Expiry From Date"
            Exit Sub
        End Try
        Try
            ExpiryTo = CDate(txt_ExpiryTo.Text)
        Catch ex As Exception
            e.Record("Error") = "Invalid Expiry To Date"
            Exit Sub
        End Try
        If ExpiryTo < ExpiryFrom Then
            e.Record("Error") = "Invalid Expiry Dates"
            Exit Sub
        End If
        ' A blank device password leaves MemberDevicePassword unset. Otherwise apostrophes are
        ' removed from it, as they are from the card number.
        If txt_EmpDevicePassword.Text.Trim <> "" Then
            employee.MemberDevicePassword = txt_EmpDevicePassword.Text.Replace("'", "")
        End If

        employee.MemberRFIDNumber = txt_CardNumber.Text.Replace("'", "")
        action = "Updated"
        If employee.MemberId = 0 Then
            action = "Added"
        End If
        ' A location-bound user may save only with their own location, compared
        ' case-insensitively. Here the untrimmed box text is compared, not employee.Location.
        If CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location <> "" And txt_Location.Text.ToLower <> CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location.ToLower Then
            e.Record("Error") = "Invalid Location"
            Exit Sub
        End If
        If employee.Location.Trim = "" Or employee.Location.Trim = " " Then
            e.Record("Error") = "Location is mandatory"
            Exit Sub
        End If
        ' On update, the stored member must also be inside the user's location, so editing the
        ' location box alone cannot reach members elsewhere.
        If employee.MemberId <> 0 AndAlso Not IsMemberInUserLocation(CInt(employee.MemberId)) Then
            e.Record("Error") = "Invalid Location"
            Exit Sub
        End If

        eBioServerLibrary.Manage.MemberManagement.AddUpdateMember(employee, errorObj, False)
        If errorObj.Message <> "" Then
            e.Record("Error") = errorObj.Message
            Exit Sub
        End If
        ' Gives "Member Added Successfully." when MemberId was 0, and "Member Updated
        ' Successfully." otherwise.
        e.Record("Error") = "Member " & action & " Successfully."
    End Sub

    ''' <summary>
    ''' Deleting needs DeleteMembersAC and a member within the user's location. The id is turned
    ''' into a member code because DeleteMember works by code.
    ''' </summary>
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim memberCodeValue As String
        Dim errorObj As New eBioServerLibrary.Data.Common.ErrorObj
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("DeleteMembersAC") Then
            e.Record("Error") = "Permission denied"
            Exit Sub
        End If
        ' CInt throws if the hidden field is empty or not numeric.
        Dim memberId As Integer = CInt(Hdn_MemberId.Value)
        If Not IsMemberInUserLocation(memberId) Then
            e.Record("Error") = "Invalid Location"
            Exit Sub
        End If
        memberCodeValue = eBioServerLibrary.Manage.MemberManagement.GetMemberCodeById(CStr(memberId), errorObj)
        If errorObj.Message <> "" Then
            e.Record("Error") = errorObj.Message
            Exit Sub
        End If

        Manage.MemberManagement.DeleteMember(memberCodeValue, errorObj)
        If errorObj.Message <> "" Then
            e.Record("Error") = errorObj.Message
            Exit Sub
        End If
        e.Record("Error") = "Member Deleted Successfully. "
    End Sub

    ''' <summary>
    ''' Returns True at once for users without a location. Otherwise it reloads that location's
    ''' members and scans them for the id, treating a load error or a missing table as outside the
    ''' location. It reads the upper-case "MemberID" column, since this fresh view never gets
    ''' PopulateDatagrid's renaming.
    ''' </summary>
    Private Function IsMemberInUserLocation(ByVal memberId As Integer) As Boolean
        Dim location As String = CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).Location
        If location = "" Then Return True
        Dim memList As New DataView
        Dim errorObj As New Common.ErrorObj
        eBioServerLibrary.Manage.MemberManagement.GetMemberDetailsWithFilterExperession(memList, location, errorObj, " asc")
        If errorObj.Message <> "" OrElse memList.Table Is Nothing Then Return False
        For Each row As System.Data.DataRow In memList.Table.Rows
            If CInt(row("MemberID")) = memberId Then Return True
        Next
        Return False
    End Function
End Class
