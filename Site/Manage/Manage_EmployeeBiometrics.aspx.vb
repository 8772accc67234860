Imports System.Data
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Admin


Public Class Manage_EmployeeBiometrics
    Inherits System.Web.UI.Page

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents Header1 As Global.header
    Protected WithEvents MyHeader As Global.header
    Protected WithEvents Td1 As Global.System.Web.UI.HtmlControls.HtmlTableCell
    Protected Column1 As Global.Obout.Grid.Column
    Protected WithEvents tplEditBtn As Global.Obout.Grid.GridTemplate
    Protected WithEvents Dg_Employees As Global.Obout.Grid.Grid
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

        CheckPermission()
        ' The Id query parameter is decoded into a query-string-like value. Its sessionid entry
        ' must equal the current session's id, so a link built in one session is rejected in
        ' another and redirects to logout.
        If URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid") <> Session.SessionID Then
            Response.Redirect("~/LogOut.aspx")
        End If
        Dim EmployeeCode As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "EmployeeCode")
        Dim objError As New ErrorObj
        Dim EmployeeBiometricList As String = eBioServerLibrary.Manage.EmployeeManagement.GetEmployeeBiometricList(EmployeeCode, objError)
        Dim dr As DataRow
        If objError.Message = "" Then
            Dim dtTemp As New DataTable
            dtTemp.Columns.Add("BiometricName", GetType(String))
            dtTemp.Columns.Add("Status", GetType(String))
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 1 (Left Little Finger)"
            dr("Status") = "Absent"

            If EmployeeBiometricList.Contains(",FP0,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 2 (Left Ring Finger)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP1,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 3 (Left Middle Finger)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP2,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 4 (Left Index Finger)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP3,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 5 (Left Thumb)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP4,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 6 (Right Thumb)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP5,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 7 (Right Index Finger)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP6,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 8 (Right Middle Finger)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP7,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 9 (Right Ring Finger)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP8,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Fingerprint 10 (Right Little Finger)"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FP9,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)
            dr = dtTemp.NewRow
            dr("BiometricName") = "Face"
            dr("Status") = "Absent"
            If EmployeeBiometricList.Contains(",FACE0,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)

            Dim AIImageStr As String

            dr = dtTemp.NewRow
            dr("BiometricName") = "AI"
            dr("Status") = "Absent"

            If EmployeeBiometricList.Contains(",AI,") Then
                AIImageStr = Encryption64.Decrypt(EmployeeManagement.GetEmployeeAIFace(EmployeeCode, objError), "FACE_ENCRYPTION_KEY")
                dr("Status") = "<img width='150px' height='150px' src='data:image/png;base64, " & AIImageStr & "' />"
            End If
            dtTemp.Rows.Add(dr)

            dr = dtTemp.NewRow
            dr("BiometricName") = "Palm"
            dr("Status") = "Absent"

            If EmployeeBiometricList.Contains(",PALM0,") Then
                dr("Status") = "Present"
            End If
            dtTemp.Rows.Add(dr)


            Dim i As Integer
            For i = 0 To dtTemp.Rows.Count - 1
                If dtTemp.Rows(i)("Status") = "Present" Then
                    dtTemp.Rows(i)("Status") = "<font style='font-weight: bold; color: Green;'>Present</font>"
                End If
                If dtTemp.Rows(i)("Status") = "Absent" Then
                    dtTemp.Rows(i)("Status") = "<font style='font-weight: bold; color: Red;'>Absent</font>"
                End If
            Next
            Dg_Employees.DataSource = dtTemp
            Dg_Employees.DataBind()
        End If


    End Sub

    Sub CheckPermission()
        Dim CurrentUser As User = Session("LoginUser")
        If CurrentUser Is Nothing Then Response.Redirect("~/LogOut.aspx")
        If Not CurrentUser.PermissionList.Contains("EmployeeBiometrics") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If
    End Sub
End Class
