Imports System.Web.UI

''' <summary>
''' A footer control with no logic of its own. It only declares the typed Profile and
''' ApplicationInstance accessors that the other controls here also declare.
''' </summary>
Public Class ess_Footer
    Inherits System.Web.UI.UserControl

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

End Class
