Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data
Imports System.Web
Imports System.Web.Profile

''' <summary>
''' Answers a device ping: looks up the device by the SN query value through
''' DeviceManagement.PingDevice, then writes "OK" or "Error Occurred", each followed by a carriage
''' return.
''' </summary>
Public Class ping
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
        ' An absent SN parameter yields Nothing, which is passed on unchanged.
        Dim sDeviceSN As String = Request.QueryString("SN")

        Dim Device As Master.Device = DeviceManagement.PingDevice(sDeviceSN)

        ' In VB a Nothing string equals "", so a Nothing DeviceId also counts as unknown.
        If Device.DeviceId <> "" Then
            Response.Write("OK" & vbCr)
            Response.Flush()
            ' Response.End stops the page, so only the status text is sent.
            Response.End()
        Else
            Response.Write("Error Occurred" & vbCr)
            Response.Flush()
            Response.End()
        End If
    End Sub

End Class
