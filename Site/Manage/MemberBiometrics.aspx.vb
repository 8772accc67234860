Imports Obout.Grid
Imports System.Data
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities
Imports System.Collections.Generic

Partial Class Manage_MemberBiometrics
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' CheckPermission runs first, so a missing login or a missing EmployeeBiometrics permission
    ''' redirects before the session and query checks run.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CheckPermission()
        If Not ((URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")) = Session.SessionID) Then
            Response.Redirect("~/LogOut.aspx")
        End If
        Dim _EmployeeCode As String
        Dim _ErrorObj As New Data.Common.ErrorObj

        ' EmployeeCode comes from the same decoded Id query whose sessionid was just matched to
        ' the current session.
        _EmployeeCode = (URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "EmployeeCode"))

        Dim strBiometrics As String

        ' The returned text is searched for comma-delimited tokens; if the ErrorObj message is
        ' set, the grid stays unbound.
        strBiometrics = Manage.EmployeeManagement.GetEmployeeBiometricList(_EmployeeCode, _ErrorObj)

        If _ErrorObj.Message <> "" Then
            Return
        End If

        Dim intCount As Integer

        Dim dt As New DataTable

        dt.Columns.Add("BiometricName", GetType(String))
        dt.Columns.Add("Status", GetType(String))

        Dim Row As DataRow

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 1 (Left Little Finger)"
        Row("Status") = "Absent"

        ' Matching with commas on both sides finds whole tokens only. With a list of
        ' ",FP1,FACE0,", the token ",FP1," matches but ",FP0," does not, so Fingerprint 2 and Face
        ' show Present and Fingerprint 1 shows Absent. Tokens FP0 to FP9 map in order from the
        ' left little finger to the right little finger.
        If strBiometrics.Contains(",FP0,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 2 (Left Ring Finger)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP1,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 3 (Left Middle Finger)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP2,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 4 (Left Index Finger)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP3,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 5 (Left Thumb)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP4,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 6 (Right Thumb)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP5,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 7 (Right Index Finger)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP6,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 8 (Right Middle Finger)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP7,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 9 (Right Ring Finger)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP8,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Fingerprint 10 (Right Little Finger)"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FP9,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        ' Face is marked by the token FACE0, and the palm row further down by PALM0.
        Row = dt.NewRow
        Row("BiometricName") = "Face"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",FACE0,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "AI"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",AI,") Then
            ' Instead of a status word, the AI row shows the stored face image. The value fetched
            ' for the employee is decrypted and placed straight into a PNG data URI, so the
            ' decrypted text must be base64 image data.
            Row("Status") = "<img width='150px' height='150px' src='data:image/png;base64, " & Encryption64.Decrypt(Manage.EmployeeManagement.GetEmployeeAIFace(_EmployeeCode, _ErrorObj), "FACE_ENCRYPTION_KEY") & "' />"
        End If

        dt.Rows.Add(Row)

        Row = dt.NewRow
        Row("BiometricName") = "Palm"
        Row("Status") = "Absent"

        If strBiometrics.Contains(",PALM0,") Then
            Row("Status") = "Present"
        End If

        dt.Rows.Add(Row)

        ' Plain Present and Absent values are replaced with coloured HTML, and the AI image markup
        ' matches neither, so it is left as it is. Once a Present row has been rewritten, the
        ' Absent test no longer matches it, so no row is rewritten twice.
        For intCount = 0 To dt.Rows.Count - 1
            If dt.Rows(intCount)("Status") = "Present" Then
                dt.Rows(intCount)("Status") = "<font style='font-weight: bold; color: Green;'>Present</font>"
            End If
            If dt.Rows(intCount)("Status") = "Absent" Then
                dt.Rows(intCount)("Status") = "<font style='font-weight: bold; color: Red;'>Absent</font>"
            End If
        Next

        Dg_Employees.DataSource = dt
        Dg_Employees.DataBind()

    End Sub

    Public Sub CheckPermission()
        ' A missing login redirects to logout, which ends the request before the cast below could
        ' fail on a null session value.
        If Session("LoginUser") Is Nothing Then Response.Redirect("~/LogOut.aspx")
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EmployeeBiometrics") Then
            Response.Redirect("~/UserPermissions.aspx")
        End If

    End Sub
End Class
