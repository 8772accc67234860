Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Manage
Imports System.Web
Imports System.Web.Profile

''' <summary>
''' Receives a log upload from a device identified by SN, using the same PingDevice check as the
''' ping page. It reads the whole request body into bytes and turns them into ASCII text. When the
''' text has no spaces, it tries an XOR-cipher decryption. It then passes the text, the raw bytes
''' and the device to UpdatePhotoLogs and replies "OK".
''' </summary>
Public Class fdata
    Inherits System.Web.UI.Page

    Protected ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Context.Profile, DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim sDeviceSN As String = Request.QueryString("SN")
        Dim Device As Master.Device = DeviceManagement.PingDevice(sDeviceSN)
        If (Device.DeviceId <> "") Then
            Dim arrBuffer() As Byte
            Dim lngBytesRead As Integer
            ' CInt throws an OverflowException if the body is longer than Integer.MaxValue bytes.
            Dim lngFileLength As Integer = CInt(Request.InputStream.Length) 'length of the file being uploaded

            Dim logdata As String = ""
            ' Response.End aborts the request here, so a body whose length differs from
            ' Content-Length is never read.
            If Request.InputStream.Length <> Request.ContentLength Then Response.Write("Error Occured" & vbCr) : Response.Flush() : Response.End()

            ' An upper bound of length-1 gives exactly lngFileLength bytes; an empty body gives an
            ' empty array and the loop is skipped.
            ReDim arrBuffer(lngFileLength - 1) 'dimension the byte array
            lngBytesRead = 0

            ' Read may return fewer bytes than asked, so the offset accumulates; e.g. 1000 bytes
            ' arriving as 600 then 400 are written at offsets 0 and 600.
            Do While lngBytesRead < lngFileLength
                'read bytes from the input stream
                lngBytesRead = lngBytesRead + Request.InputStream.Read(arrBuffer, lngBytesRead, lngFileLength - lngBytesRead)
            Loop
            ' ASCII decoding turns every byte above 127 into '?'.
            Dim sVeriStr As String = System.Text.Encoding.ASCII.GetString(arrBuffer)
            Dim sStream As String = ""
            ' Text containing a space is treated as plain; only space-free text is tried for
            ' decryption.
            If sVeriStr.Contains(" ") = False Then
                Try
                    Dim encrypt64 As New eBioServerLibrary.Utilities.Encryption64
                    ' Any exception is swallowed, leaving sStream empty.
                    sStream = encrypt64.DecryptLogs_XORCipher(sVeriStr)
                Catch ex As Exception
                End Try
            End If
            ' An empty decryption result keeps the undecrypted text.
            If sStream <> "" Then sVeriStr = sStream

            DeviceManagement.UpdatePhotoLogs(sVeriStr, arrBuffer, Device)

            Response.Write("OK" & vbCr) : Response.Flush() : Response.End()
        Else
            Response.Write("Error Occurred" & vbCr) : Response.Flush() : Response.End()
        End If
    End Sub

End Class
