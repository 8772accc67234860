Partial Public Class Main

    '''<summary>
    '''Head1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''MenuItem4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem4 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator4 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''DeviceManagement control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DeviceManagement As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparatorAttendance1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparatorAttendance1 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''MenuAttendanceManagement control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuAttendanceManagement As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator8 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator8 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''MenuPayrollManagement control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuPayrollManagement As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator7 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''MenuVisitorManagement control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuVisitorManagement As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparatorAttendance2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparatorAttendance2 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''MenuReports control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuReports As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator2 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''Utilities control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Utilities As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator6 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''MenuAdmin control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuAdmin As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator27 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator27 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''Admin_ChangePassword control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Admin_ChangePassword As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator1 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''MenuItem3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem3 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator5 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''LogOff1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LogOff1 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuSeparator3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuSeparator3 As Global.OboutInc.EasyMenu_Pro.MenuSeparator

    '''<summary>
    '''EasymenuMain control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents EasymenuMain As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''MenuItem40 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem40 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem2 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem17 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem17 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem74 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem74 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem19 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem19 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem7 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem46 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem46 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''Easymenu4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Easymenu4 As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''MenuItem8 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem8 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem18 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem18 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem10 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem10 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem11 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem11 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem12 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem12 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem13 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem13 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem38 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem38 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem14 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem14 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem15 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem15 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem27 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem27 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem9 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem9 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''EasymenuAttendance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents EasymenuAttendance As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''MenuItem20 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem20 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem22 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem22 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem32 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem32 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem33 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem33 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem34 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem34 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem35 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem35 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem37 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem37 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem36 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem36 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem25 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem25 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem5 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem6 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem77 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem77 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem41 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem41 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem53 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''Easymenu5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Easymenu5 As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''MenuItem16 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem16 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem21 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem21 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem23 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem23 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem24 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem24 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem28 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem28 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem29 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem29 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem30 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem30 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem39 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem39 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem31 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem31 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''EasymenuReports control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents EasymenuReports As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''MenuItem42 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem42 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem43 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem43 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem44 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''Easymenu1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Easymenu1 As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''MenuItem47 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem47 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem52 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem48 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem49 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem50 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem51 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''Easymenu3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Easymenu3 As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''MenuItem1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem1 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem45 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''MenuItem26 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MenuItem26 As Global.OboutInc.EasyMenu_Pro.MenuItem

    '''<summary>
    '''Easymenu2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Easymenu2 As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''Easymenu9 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Easymenu9 As Global.OboutInc.EasyMenu_Pro.EasyMenu

    '''<summary>
    '''lblSession control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSession As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''mySessionTimeOutWindow control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents mySessionTimeOutWindow As Global.OboutInc.Window.Window

    '''<summary>
    '''lblPasswordMsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPasswordMsg As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''PasswordExpiryEindow control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents PasswordExpiryEindow As Global.OboutInc.Window.Window

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
