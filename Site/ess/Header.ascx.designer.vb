Option Strict On
Option Explicit On


Partial Public Class ess_Header

    '''<summary>
    '''ltlTotal1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ltlTotal1 As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''ltlTotal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ltlTotal As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''ltlLeaves control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ltlLeaves As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''ltlOutDuties control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ltlOutDuties As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''ltlCompOffs control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ltlCompOffs As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''ltlName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ltlName As Global.System.Web.UI.WebControls.Literal
End Class
