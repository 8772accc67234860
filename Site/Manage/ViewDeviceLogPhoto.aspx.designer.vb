Partial Public Class Manage_ViewDeviceLogPhoto
    
    '''<summary>
    '''ltlPhoto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ltlPhoto As Global.System.Web.UI.WebControls.Literal
End Class
