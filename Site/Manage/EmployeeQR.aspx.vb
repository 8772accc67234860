Imports System.Web.UI

Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities

Imports System.Web.UI.WebControls
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Partial Class Manage_EmployeeQR
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session token must match the AuthToken cookie; a missing value or a mismatch leads
        ' to logout.
        If (Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing) Then
            If Not (Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' The QR image is built only on the first request, and postbacks do not build it again.
        If Page.IsPostBack = False Then
            Dim oBitmap As Bitmap
            If (URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid") <> Session.SessionID) Then
                Response.Redirect("~/LogOut.aspx")
            End If
            ' The RFID number comes from the decoded Id query, after that query's sessionid has
            ' been checked against the current session.
            Dim strTempRfid As String = (URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "EmployeeRFIDNumber"))

            Dim QRCodeGen As New QRCoder.QRCodeGenerator()
            ' The lowest error-correction level keeps the code small, and the two False arguments
            ' leave UTF-8 forcing and the UTF-8 byte-order mark off.
            Dim QRCodeData As QRCoder.QRCodeData = QRCodeGen.CreateQrCode(strTempRfid, QRCoder.QRCodeGenerator.ECCLevel.L, False, False)
            Dim QRCode As New QRCoder.QRCode(QRCodeData)
            ' Each QR module is drawn 10 pixels square.
            oBitmap = QRCode.GetGraphic(10)

            Dim stream As New MemoryStream
            oBitmap.Save(stream, ImageFormat.Bmp)
            Dim bytes = stream.ToArray()
            stream.Dispose()
            oBitmap.Dispose()
            QRCode.Dispose()
            QRCodeData.Dispose()
            QRCodeGen.Dispose()

            ' The BMP bytes are embedded as a base64 data URI, so the page needs no image file or
            ' separate image request.
            imgLogo.ImageUrl = "data:image/bmp;base64," + System.Convert.ToBase64String(bytes)


        End If

    End Sub


End Class
