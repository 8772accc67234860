Imports eBioServerLibrary.Data.Master

Partial Class ping
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This field is reset per request, and a True value makes Finally send the busy reply.
    ''' </summary>
    Dim IsErrorOccured As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim DeviceID As String = Request.QueryString("SN")
        ' The slot is taken before Try, so this exit releases nothing, while Finally releases it
        ' on every later path.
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
            ' The lookup is the whole job: nothing is read from the request body, and a known
            ' device simply gets OK.
            Device = eBioServerLibrary.Manage.DeviceManagement.PingDevice(DeviceID)
            If Device.DeviceId = "" Then
                IsErrorOccured = True
            End If
        Catch ex As Exception
            ' Finally replaces this status with 429.
            Response.StatusCode = 500
            IsErrorOccured = True
        Finally

            GlobalDeviceThrottler.ReleaseSlot(DeviceID)
            ' An unknown serial, an exception and a full throttler all get 429, Retry-After 10 and
            ' "Error Occured".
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
