Partial Class ess_Menu
    Inherits System.Web.UI.UserControl

End Class
