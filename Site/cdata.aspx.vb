Imports eBioServerLibrary.Data.Master

Partial Class cdata
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This page field is reset at the start of each request, and any True value makes the Finally
    ''' block send the busy reply instead of OK.
    ''' </summary>
    Dim IsErrorOccured As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim DeviceID As String = Request.QueryString("SN")
        ' The slot is taken before Try, so this early exit needs no ReleaseSlot, and once the slot
        ' is acquired Finally always gives it back.
        If Not GlobalDeviceThrottler.TryAcquireSlot(DeviceID) Then
            Response.Clear()
            Response.StatusCode = 429
            Response.StatusDescription = "Server Busy"
            Response.AppendHeader("Retry-After", "10")
            Response.Write("Error Occured" & vbCr)
            Response.Flush()
            Response.End()
            Return
        End If

        IsErrorOccured = False
        Dim Device As eBioServerLibrary.Data.Master.Device

        Try
            Device = eBioServerLibrary.Manage.DeviceManagement.PingDevice(DeviceID)
            ' An empty DeviceId from PingDevice counts as an unknown serial and gets the busy
            ' reply.
            If Not Device.DeviceId = "" Then

                If Request.HttpMethod = "GET" Then
                    ' GET returns the option block, where the stamps and TimeZone come from the
                    ' device record and every other value is fixed here; lines end with a carriage
                    ' return, with a blank line before OK.
                    Dim Output As String
                    Output = "GET OPTION FROM: " & DeviceID & vbCr
                    Output = Output & "Stamp=" & Device.TransactionStamp & vbCr
                    Output = Output & "ATTLOGStamp=" & "None" & vbCr
                    Output = Output & "OpStamp=" & Device.OpStamp & vbCr
                    Output = Output & "OPERLOGStamp=" & "None" & vbCr
                    Output = Output & "PhotoStamp=" & Device.TransactionStamp & vbCr
                    Output = Output & "ATTPHOTOStamp=" & "None" & vbCr
                    Output = Output & "ErrorDelay=" & "30" & vbCr
                    Output = Output & "Delay=" & "1" & vbCr
                    Output = Output & "TransTimes=" & "09:00;18:30" & vbCr
                    Output = Output & "TransInterval=" & "1" & vbCr
                    Output = Output & "TransFlag=" & "111111101101" & vbCr
                    Output = Output & "Realtime=" & "1" & vbCr
                    Output = Output & "TimeOut=" & "30" & vbCr
                    Output = Output & "TimeZone=" & Device.TimeZone & vbCr
                    Output = Output & "Encrypt=" & "0" & vbCr & vbCr
                    Output = Output & "OK" & vbCr
                    Response.Write(Output)
                    Response.Flush()
                    Response.End()
                    Return
                End If
                If Request.HttpMethod = "POST" Then

                    Dim arrData As Byte()
                    Dim nTotalBytes As Integer
                    Dim nTotalBytesProcessed As Integer
                    Dim strData As String


                    Dim LogData As String = ""
                    ' The whole body is read in chunks of at most 2048 bytes, and each Read
                    ' continues at the count already received.
                    nTotalBytes = CInt(Request.InputStream.Length)
                    ' A VB bound of nTotalBytes gives nTotalBytes+1 elements, so the decoded
                    ' string carries one extra zero byte at the end.
                    arrData = New Byte(nTotalBytes) {}
                    nTotalBytesProcessed = 0

                    While nTotalBytesProcessed < nTotalBytes
                        nTotalBytesProcessed += Request.InputStream.Read(arrData, nTotalBytesProcessed, Math.Min(2048, nTotalBytes - nTotalBytesProcessed))
                    End While

                    strData = System.Text.Encoding.ASCII.GetString(arrData)

                    Dim Data1 As String = ""
                    ' A body with no spaces is tried as encoded, and if the decode fails or gives
                    ' an empty result, the raw text stays in strData.
                    If Not strData.Contains(" ") Then
                        Try
                            Dim ED As New eBioServerLibrary.Utilities.Encryption64()
                            Data1 = eBioServerLibrary.Utilities.Encryption64.DecryptLogs_XORCipher(strData)
                        Catch ex As Exception
                        End Try
                    End If
                    If Not Data1 = "" Then strData = Data1

                    ' The query string picks the handler: a Stamp value is stored and the body
                    ' goes to UpdateLogs, otherwise an OpStamp value goes to UpdateUsers, and with
                    ' neither nothing is processed but the reply is still OK.
                    If (Not Request.QueryString("Stamp") Is Nothing) Then
                        Device.TransactionStamp = Request.QueryString("Stamp")
                        eBioServerLibrary.Manage.DeviceManagement.UpdateLogs(strData, Device)
                    ElseIf (Not Request.QueryString("OpStamp") Is Nothing) Then
                        Device.OpStamp = Request.QueryString("OpStamp")
                        eBioServerLibrary.Manage.DeviceManagement.UpdateUsers(strData, Device)
                    End If
                End If

            Else
                IsErrorOccured = True
            End If
        Catch ex As Exception
            ' This 500 does not reach the device, since Finally clears the response and sends 429.
            Response.StatusCode = 500
            IsErrorOccured = True
        Finally
            GlobalDeviceThrottler.ReleaseSlot(DeviceID)
            ' An unknown device, an exception and a full throttler all yield the same 429 with
            ' Retry-After 10 and "Error Occured".
            If IsErrorOccured Then
                Response.Clear()
                Response.StatusCode = 429
                Response.StatusDescription = "Server Busy"
                Response.AppendHeader("Retry-After", "10")
                Response.Write("Error Occured" & vbCr)
                Response.Flush()
                Response.End()
            Else
                Response.Write("OK" & vbCr)
                Response.Flush()
                Response.End()
            End If

        End Try

    End Sub

End Class
