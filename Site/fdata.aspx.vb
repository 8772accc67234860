Imports System.Web
Imports eBioServerLibrary
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage

Partial Class fdata
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Receives a device upload: it admits the request through a shared throttler keyed by the SN
    ''' query value, looks the device up, reads the whole request body, optionally deciphers it, and
    ''' passes both the text and the raw bytes to DeviceManagement.UpdatePhotoLogs. IsErrorOccured
    ''' is set inside the Try and read by the Finally block, which releases the slot and writes the
    ''' single reply: OK on success, otherwise a 429 with a 10-second Retry-After. The device gets
    ''' that same 429 when no slot is granted, so overload, unknown devices and exceptions all look
    ''' alike to it.
    ''' </summary>
    Dim IsErrorOccured As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim SNNumber As String = Request.QueryString("SN")

        ' No slot was taken on this path, so ReleaseSlot is not called here.
        If Not GlobalDeviceThrottler.TryAcquireSlot(SNNumber) Then
            ' Server is overloaded - return HTTP 429 (Too Many Requests)
            Response.Clear()
            Response.StatusCode = 429
            Response.StatusDescription = "Server Busy"
            Response.AppendHeader("Retry-After", "10")  ' Ask client to retry after 10 s
            Response.Write("Error Occured" & vbCr)
            Response.Flush()
            Response.End()
            Return
        Else
            IsErrorOccured = False
            Try


                Dim Dev As Device
                Dev = DeviceManagement.PingDevice(SNNumber)
                ' An empty DeviceId marks an unknown serial; nothing is read and the reply is the
                ' 429.
                If Dev.DeviceId <> "" Then
                    Dim Err As String = ""
                    Dim Bytes() As Byte
                    Dim MaxBytes As Integer
                    ' An empty body gives Bytes(-1), a zero-length array, so the loop is skipped
                    ' and Str is empty.
                    MaxBytes = CInt(Request.InputStream.Length)
                    ReDim Bytes(MaxBytes - 1)
                    Dim Count As Integer = 0
                    Dim TotalRead As Integer = 0
                    While TotalRead < MaxBytes
                        Count = Request.InputStream.Read(Bytes, TotalRead, MaxBytes - TotalRead)
                        ' Read can return fewer bytes than asked; a non-positive count ends the
                        ' loop and leaves the remaining bytes zero.
                        If Count <= 0 Then Exit While
                        TotalRead += Count
                    End While
                    Dim Str As String = System.Text.Encoding.ASCII.GetString(Bytes)

                    ''checking for any hiden values ,sometime xor cipher creates the some special characters
                    ''between devices and, To check that doing the decryption again
                    ''26/May/2021
                    Dim str1 As String = ""
                    ' Text with no space is taken to be still enciphered; a failed decipher leaves
                    ' str1 empty, so the raw text is kept.
                    If Not Str.Contains(" ") Then
                        Try
                            Dim encryptor As New Encryption64
                            str1 = Encryption64.DecryptLogs_XORCipher(Str)
                        Catch ex As Exception

                        End Try
                    End If

                    If str1 <> "" Then Str = str1

                    ''Added to monitor online sync
                    DeviceManagement.UpdatePhotoLogs(Str, Bytes, Dev)

                Else
                    IsErrorOccured = True
                End If
            Catch ex As Exception
                ' The Finally block replaces this 500 with 429.
                Response.StatusCode = 500
                IsErrorOccured = True
            Finally
                GlobalDeviceThrottler.ReleaseSlot(SNNumber)
                If IsErrorOccured Then
                    Response.Clear()
                    Response.StatusCode = 429
                    Response.StatusDescription = "Server Busy"
                    Response.AppendHeader("Retry-After", "10")  ' Ask client to retry after 10 s
                    Response.Write("Error Occured" & vbCr)
                    Response.Flush()
                    Response.End()
                Else
                    Response.Write("OK" & vbCr)
                    Response.Flush()
                    Response.End()
                End If
            End Try

        End If


    End Sub
End Class
