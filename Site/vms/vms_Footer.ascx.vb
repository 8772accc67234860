''' <summary>
''' Code-behind for the footer control, with no members or behaviour of its own.
''' </summary>
Public Class vms_Footer
    Inherits System.Web.UI.UserControl

End Class
