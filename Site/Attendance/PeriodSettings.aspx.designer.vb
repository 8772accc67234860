Partial Public Class Attendance_PeriodSettings

    '''<summary>
    '''Head1 control.
    '''</summary>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''Header1 control.
    '''</summary>
    Protected WithEvents Header1 As Global.header

    '''<summary>
    '''MyHeader control.
    '''</summary>
    Protected WithEvents MyHeader As Global.header

    '''<summary>
    '''txtPeriod1Name control.
    '''</summary>
    Protected WithEvents txtPeriod1Name As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkPeriod1Enabled control.
    '''</summary>
    Protected WithEvents chkPeriod1Enabled As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtPeriod1BeginTime control.
    '''</summary>
    Protected WithEvents txtPeriod1BeginTime As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod1EndTime control.
    '''</summary>
    Protected WithEvents txtPeriod1EndTime As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod1Duration control.
    '''</summary>
    Protected WithEvents txtPeriod1Duration As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod2Name control.
    '''</summary>
    Protected WithEvents txtPeriod2Name As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkPeriod2Enabled control.
    '''</summary>
    Protected WithEvents chkPeriod2Enabled As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtPeriod2BeginTime control.
    '''</summary>
    Protected WithEvents txtPeriod2BeginTime As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod2EndTime control.
    '''</summary>
    Protected WithEvents txtPeriod2EndTime As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod2Duration control.
    '''</summary>
    Protected WithEvents txtPeriod2Duration As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod3Name control.
    '''</summary>
    Protected WithEvents txtPeriod3Name As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkPeriod3Enabled control.
    '''</summary>
    Protected WithEvents chkPeriod3Enabled As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtPeriod3BeginTime control.
    '''</summary>
    Protected WithEvents txtPeriod3BeginTime As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod3EndTime control.
    '''</summary>
    Protected WithEvents txtPeriod3EndTime As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPeriod3Duration control.
    '''</summary>
    Protected WithEvents txtPeriod3Duration As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Lbl_Error control.
    '''</summary>
    Protected WithEvents Lbl_Error As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Btn_Save control.
    '''</summary>
    Protected WithEvents Btn_Save As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''PeriodSettingsDialog control.
    '''</summary>
    Protected WithEvents PeriodSettingsDialog As Global.OboutInc.Window.Window

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
