' Shows an employee's locations in a grid, each with three time-period values, and saves edited
' values for one location. Page_Load checks that the session and cookie tokens match and that the
' user has the "EmployeeTimePeriods" permission, then rebinds the grid. A location's periods are
' stored as one pipe-joined Settings string, which is split into the TP1 to TP3 columns for
' display. Saving runs the reverse, reading the form text boxes rather than the grid record.
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities
Imports Obout.Grid

Partial Public Class Manage_EmployeeTimePeriods : Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both tokens must exist and be equal, otherwise the user is sent to the logout page.
        If Not Session("AuthToken") Is Nothing AndAlso Not Request.Cookies("AuthToken") Is Nothing Then
            If Not Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        CheckPermission()
        ' The grid is rebound on every request, postbacks included.
        PopulateDatagrid()
    End Sub

    Public Sub CheckPermission()
        Dim objUser As User = Session("LoginUser")
        If objUser.PermissionList.Contains("EmployeeTimePeriods") = False Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub

    Private Sub PopulateDatagrid()
        Dim objError As New ErrorObj
        Dim dt As New DataTable
        Dim Location As String = CType(Session("LoginUser"), User).Location
        ' The "Id" query value is decoded and then parsed for "EmployeeId". Keeping the result in
        ' txtEmployeeId lets the save step reuse it.
        Dim EmployeeId As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "EmployeeId")
        txtEmployeeId.Text = EmployeeId
        EmployeeManagement.GetEmployeeLocations(dt, EmployeeId, objError)
        dt.Columns.Add("TP1")
        dt.Columns.Add("TP2")
        dt.Columns.Add("TP3")
        ' Each TP column starts at "0". A Settings value of "5|10|0" gives TP1=5, TP2=10 and
        ' TP3=0, while a null or empty value keeps all three at zero.
        For Each row In dt.Rows
            row("TP1") = "0"
            row("TP2") = "0"
            row("TP3") = "0"
            Dim Settings As String = ""
            If Not IsDBNull(row("Settings")) Then
                Settings = row("Settings")
                If Settings <> "" Then
                    row("TP1") = Settings.Split("|")(0)
                    row("TP2") = Settings.Split("|")(1)
                    row("TP3") = Settings.Split("|")(2)
                End If
            End If
        Next
        ' The grid is bound only when the load reported no error message.
        If objError.Message <> "" Then
            lblError.Text = objError.Message
        Else
            Dg_List.DataSource = dt
            Dg_List.DataBind()
        End If
    End Sub

    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateLocationDetails(e)
    End Sub

    Public Sub AddOrUpdateLocationDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim objError As New ErrorObj
        Dim strLocationCode As String = Trim(txt_Code.Text).Replace("'", "")
        Dim action As String = "Updated"
        Dim Litems As Integer
        Dim MyLoc As String = CType(Session("LoginUser"), User).Location
        ' Only users whose Location is empty may save. Everyone else gets "No Permission." on the
        ' record.
        If MyLoc <> "" Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        ' The implicit Integer conversion throws on text such as "abc", and the catch reports it
        ' with the same message as out-of-range values such as "51".
        Try
            Litems = txt_Tp1.Text
            If Litems < 0 Or Litems > 50 Then
                e.Record("Error") = "Time Period shall be 0-50."
                Exit Sub
            End If
        Catch ex As Exception
            e.Record("Error") = "Time Period shall be 0-50."
            Exit Sub
        End Try

        Try
            Litems = txt_Tp2.Text
            If Litems < 0 Or Litems > 50 Then
                e.Record("Error") = "Time Period shall be 0-50."
                Exit Sub
            End If
        Catch ex As Exception
            e.Record("Error") = "Time Period shall be 0-50."
            Exit Sub
        End Try
        Try
            Litems = txt_Tp3.Text
            If Litems < 0 Or Litems > 50 Then
                e.Record("Error") = "Time Period shall be 0-50."
                Exit Sub
            End If
        Catch ex As Exception
            e.Record("Error") = "Time Period shall be 0-50."
            Exit Sub
        End Try
        Dim strData As String
        ' When all three periods are zero, an empty string is stored, which the load step shows as
        ' three zeros.
        If CInt(txt_Tp1.Text) = 0 And CInt(txt_Tp2.Text) = 0 And CInt(txt_Tp3.Text) = 0 Then
            strData = ""
        Else
            strData = txt_Tp1.Text & "|" & txt_Tp2.Text & "|" & txt_Tp3.Text
        End If
        EmployeeManagement.UpdateEmployeeLocationSettings(strLocationCode, txtEmployeeId.Text, strData, objError)
        If objError.Message <> "" Then
            e.Record("Error") = objError.Message
            Exit Sub
        End If
        ' action is always "Updated", so the insert and update paths report the same text.
        e.Record("Error") = "Settings " & action & " Successfully."
    End Sub

End Class
