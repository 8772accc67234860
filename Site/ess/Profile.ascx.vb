Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage

Partial Class ess_Profile
    Inherits System.Web.UI.UserControl

End Class
