' Shows and edits the company-wide attendance settings and logo. Every request first checks that
' the session and cookie auth tokens match, then checks for the CompanySettings permission, and
' redirects if either check fails. The first GET fills the controls from GetCompanyDetails. An
' uploaded logo is scaled down and embedded as a base64 data URL in imgLogo.ImageUrl, and Btn_Save
' sends that URL to UpdateCompany along with the form fields. The library reports failures through
' ErrorObj.Message, where any non-empty text means an error.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Partial Class Attendance_Company
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the upload's bytes and then the re-encoded bitmap's bytes. A new page instance serves
    ''' each request, so this lasts only for that postback; the logo reaches Save through
    ''' imgLogo.ImageUrl.
    ''' </summary>
    Public pic As Byte()
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both tokens must be present and equal; a missing token or a mismatch sends the user to
        ' LogOut.
        If (Not Session("AuthToken") Is Nothing) AndAlso (Not Request.Cookies("AuthToken") Is Nothing) Then
            If (Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("CompanySettings") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            ' Controls are filled only on the first request, so postbacks keep the values the user
            ' has edited.
            If Not IsPostBack Then
                LoadCompanyDetails()
            End If
        End If
      
    End Sub

    Public Sub LoadCompanyDetails()
        Dim objCompany As New eBioServerLibrary.Data.Master.Company
        Dim objErr As New eBioServerLibrary.Data.Common.ErrorObj
        ' Fills objCompany in place and reports any failure in objErr.Message instead of throwing.
        eBioServerLibrary.Manage.CompanyManagement.GetCompanyDetails(objCompany, objErr)
        Me.CompanySettings.Visible = True
        Me.CompanySettings.VisibleOnLoad = True

        ' On error the settings panel stays visible but the controls are left unfilled.
        If objErr.Message <> "" Then
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" & objErr.Message
            Exit Sub
        Else
            Me.imgLogo.ImageUrl = objCompany.Logo
            Me.txtName.Text = objCompany.Name
            ' SelectedValue must match an existing item in the list, or ASP.NET throws.
            Me.drpAttendanceDay.SelectedValue = objCompany.AttendanceDay
            Me.drpAttendanceMonth.SelectedValue = objCompany.AttendanceMonth
            Me.txtBeginTime.Text = objCompany.WorkBeginTime
            Me.txtEndTime.Text = objCompany.WorkEndTime
            Me.txtDuplicatePunchDuration.Text = objCompany.DuplicatePunchSeconds
            Me.txtPunchBeginBefore.Text = objCompany.PunchBeginBefore
            Me.txtPunchEndAfter.Text = objCompany.PunchEndAfter
            Me.txtFullDayDuration.Text = objCompany.FullDayDuration


        End If
    End Sub


    Protected Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Try
            If fileUploadImg.HasFile Then
                Dim size As Decimal = Decimal.Round(Decimal.Divide(fileUploadImg.PostedFile.ContentLength, 1024), 2)
                pic = fileUploadImg.FileBytes
                Dim objMs As New MemoryStream(pic, 0, pic.Length)
                objMs.Write(pic, 0, pic.Length)
                ' Bytes that are not a decodable image throw here, and the catch shows the
                ' invalid-logo message.
                Dim objImage As Image = Image.FromStream(objMs)
                objMs = New MemoryStream()
                objImage.Save(objMs, ImageFormat.Jpeg)
                ' Fits the image inside a 150x60 box and keeps its aspect ratio by using the
                ' smaller ratio. For example, 300x60 gives ratios 0.5 and 1.0, so the result is
                ' 150x30. Images already inside the box are not enlarged.
                If objImage.Width > 150 Or objImage.Height > 60 Then
                    Dim ratio As Double = (Math.Min((CLng(150) / CType(objImage.Width, Double)), (CLng(60) / CType(objImage.Height, Double))))
                    Dim width As Integer = CInt(objImage.Width * ratio)
                    Dim height As Integer = CInt(objImage.Height * ratio)
                    Dim objResized As Image = New Bitmap(objImage, New Size(width, height))
                    objImage.Dispose()
                    objImage = objResized
                End If
                Using thumbStream As MemoryStream = New MemoryStream()
                    ' The final bytes are the BMP encoding of the image, whether it was resized or
                    ' not.
                    objImage.Save(thumbStream, ImageFormat.Bmp)
                    pic = thumbStream.ToArray()
                End Using
                objImage.Dispose()
            
                ' The preview URL is also the logo value that Btn_Save later reads from the
                ' control.
                Me.imgLogo.ImageUrl = "data:image/jpg;base64," + Convert.ToBase64String(pic)
            End If
        Catch ex As Exception
            Lbl_Error.Text = "Invalid Logo File"
        End Try
    End Sub

    Protected Sub Btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Dim objErr As New eBioServerLibrary.Data.Common.ErrorObj
        Dim objCompany As New eBioServerLibrary.Data.Master.Company
        Dim strQry As String = ""
        ' This is the value loaded from storage, a new data URL from Browse, or an empty string
        ' after Clear.
        objCompany.Logo = Me.imgLogo.ImageUrl
        ' Single quotes are removed from each value before it is passed to UpdateCompany.
        objCompany.Name = Trim(Me.txtName.Text).Replace("'", "")
        objCompany.AttendanceDay = Me.drpAttendanceDay.SelectedItem.Value.Replace("'", "")
        objCompany.AttendanceMonth = Me.drpAttendanceMonth.SelectedItem.Value.Replace("'", "")
        objCompany.WorkBeginTime = Trim(Me.txtBeginTime.Text).Replace("'", "")
        objCompany.WorkEndTime = Trim(Me.txtEndTime.Text).Replace("'", "")
        objCompany.DuplicatePunchSeconds = Trim(Me.txtDuplicatePunchDuration.Text).Replace("'", "")
        objCompany.PunchBeginBefore = Trim(Me.txtPunchBeginBefore.Text).Replace("'", "")
        objCompany.PunchEndAfter = Trim(Me.txtPunchEndAfter.Text).Replace("'", "")
        objCompany.FullDayDuration = Me.txtFullDayDuration.Text.Replace("'", "")
        eBioServerLibrary.Manage.CompanyManagement.UpdateCompany(objCompany, objErr)
        ' Red text marks a failure and blue text marks success.
        If objErr.Message <> "" Then
            Lbl_Error.ForeColor = Drawing.Color.Red
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Error:-" & objErr.Message
        Else
            Lbl_Error.ForeColor = Drawing.Color.Blue
            Lbl_Error.Visible = True
            Lbl_Error.Text = "Company details Updated Successfully"
        End If
     
    End Sub

    Protected Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        ' Clears only the preview; an empty logo is stored when Save runs next.
        Me.imgLogo.ImageUrl = ""
    End Sub

   
End Class
