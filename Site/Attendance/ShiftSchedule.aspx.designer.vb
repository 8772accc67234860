Partial Public Class Attendance_ShiftSchedule

    '''<summary>
    '''Head1 control.
    '''</summary>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''MyHeader control.
    '''</summary>
    Protected WithEvents MyHeader As Global.header

    '''<summary>
    '''lblError control.
    '''</summary>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''drpLocation control.
    '''</summary>
    Protected WithEvents drpLocation As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlMonth control.
    '''</summary>
    Protected WithEvents ddlMonth As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlYears control.
    '''</summary>
    Protected WithEvents ddlYears As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btlReset control.
    '''</summary>
    Protected WithEvents btlReset As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''hidSourceID control.
    '''</summary>
    Protected WithEvents hidSourceID As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''EmployeeId control.
    '''</summary>
    Protected EmployeeId As Global.Obout.Grid.Column

    '''<summary>
    '''EmployeeCode control.
    '''</summary>
    Protected EmployeeCode As Global.Obout.Grid.Column

    '''<summary>
    '''EmployeeName control.
    '''</summary>
    Protected EmployeeName As Global.Obout.Grid.Column

    '''<summary>
    '''Location control.
    '''</summary>
    Protected Location As Global.Obout.Grid.Column

    '''<summary>
    '''Column32 control.
    '''</summary>
    Protected Column32 As Global.Obout.Grid.Column

    '''<summary>
    '''Column33 control.
    '''</summary>
    Protected Column33 As Global.Obout.Grid.Column

    '''<summary>
    '''Column1 control.
    '''</summary>
    Protected Column1 As Global.Obout.Grid.Column

    '''<summary>
    '''Column3 control.
    '''</summary>
    Protected Column3 As Global.Obout.Grid.Column

    '''<summary>
    '''Column4 control.
    '''</summary>
    Protected Column4 As Global.Obout.Grid.Column

    '''<summary>
    '''Column5 control.
    '''</summary>
    Protected Column5 As Global.Obout.Grid.Column

    '''<summary>
    '''Column6 control.
    '''</summary>
    Protected Column6 As Global.Obout.Grid.Column

    '''<summary>
    '''Column7 control.
    '''</summary>
    Protected Column7 As Global.Obout.Grid.Column

    '''<summary>
    '''Column8 control.
    '''</summary>
    Protected Column8 As Global.Obout.Grid.Column

    '''<summary>
    '''Column9 control.
    '''</summary>
    Protected Column9 As Global.Obout.Grid.Column

    '''<summary>
    '''Column10 control.
    '''</summary>
    Protected Column10 As Global.Obout.Grid.Column

    '''<summary>
    '''Column11 control.
    '''</summary>
    Protected Column11 As Global.Obout.Grid.Column

    '''<summary>
    '''Column12 control.
    '''</summary>
    Protected Column12 As Global.Obout.Grid.Column

    '''<summary>
    '''Column13 control.
    '''</summary>
    Protected Column13 As Global.Obout.Grid.Column

    '''<summary>
    '''Column14 control.
    '''</summary>
    Protected Column14 As Global.Obout.Grid.Column

    '''<summary>
    '''Column15 control.
    '''</summary>
    Protected Column15 As Global.Obout.Grid.Column

    '''<summary>
    '''Column16 control.
    '''</summary>
    Protected Column16 As Global.Obout.Grid.Column

    '''<summary>
    '''Column17 control.
    '''</summary>
    Protected Column17 As Global.Obout.Grid.Column

    '''<summary>
    '''Column18 control.
    '''</summary>
    Protected Column18 As Global.Obout.Grid.Column

    '''<summary>
    '''Column19 control.
    '''</summary>
    Protected Column19 As Global.Obout.Grid.Column

    '''<summary>
    '''Column20 control.
    '''</summary>
    Protected Column20 As Global.Obout.Grid.Column

    '''<summary>
    '''Column21 control.
    '''</summary>
    Protected Column21 As Global.Obout.Grid.Column

    '''<summary>
    '''Column22 control.
    '''</summary>
    Protected Column22 As Global.Obout.Grid.Column

    '''<summary>
    '''Column23 control.
    '''</summary>
    Protected Column23 As Global.Obout.Grid.Column

    '''<summary>
    '''Column24 control.
    '''</summary>
    Protected Column24 As Global.Obout.Grid.Column

    '''<summary>
    '''Column25 control.
    '''</summary>
    Protected Column25 As Global.Obout.Grid.Column

    '''<summary>
    '''Column26 control.
    '''</summary>
    Protected Column26 As Global.Obout.Grid.Column

    '''<summary>
    '''Column27 control.
    '''</summary>
    Protected Column27 As Global.Obout.Grid.Column

    '''<summary>
    '''Column28 control.
    '''</summary>
    Protected Column28 As Global.Obout.Grid.Column

    '''<summary>
    '''Column29 control.
    '''</summary>
    Protected Column29 As Global.Obout.Grid.Column

    '''<summary>
    '''Day29 control.
    '''</summary>
    Protected Day29 As Global.Obout.Grid.Column

    '''<summary>
    '''Day30 control.
    '''</summary>
    Protected Day30 As Global.Obout.Grid.Column

    '''<summary>
    '''Day31 control.
    '''</summary>
    Protected Day31 As Global.Obout.Grid.Column

    '''<summary>
    '''tplEditBtn control.
    '''</summary>
    Protected WithEvents tplEditBtn As Global.Obout.Grid.GridTemplate

    '''<summary>
    '''Dg_Shifts control.
    '''</summary>
    Protected WithEvents Dg_Shifts As Global.Obout.Grid.Grid

    '''<summary>
    '''txt_Day1 control.
    '''</summary>
    Protected WithEvents txt_Day1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day2 control.
    '''</summary>
    Protected WithEvents txt_Day2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day3 control.
    '''</summary>
    Protected WithEvents txt_Day3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day4 control.
    '''</summary>
    Protected WithEvents txt_Day4 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day5 control.
    '''</summary>
    Protected WithEvents txt_Day5 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day6 control.
    '''</summary>
    Protected WithEvents txt_Day6 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day7 control.
    '''</summary>
    Protected WithEvents txt_Day7 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day8 control.
    '''</summary>
    Protected WithEvents txt_Day8 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day9 control.
    '''</summary>
    Protected WithEvents txt_Day9 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day10 control.
    '''</summary>
    Protected WithEvents txt_Day10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day11 control.
    '''</summary>
    Protected WithEvents txt_Day11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day12 control.
    '''</summary>
    Protected WithEvents txt_Day12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day13 control.
    '''</summary>
    Protected WithEvents txt_Day13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day14 control.
    '''</summary>
    Protected WithEvents txt_Day14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day15 control.
    '''</summary>
    Protected WithEvents txt_Day15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day16 control.
    '''</summary>
    Protected WithEvents txt_Day16 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day17 control.
    '''</summary>
    Protected WithEvents txt_Day17 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day18 control.
    '''</summary>
    Protected WithEvents txt_Day18 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day19 control.
    '''</summary>
    Protected WithEvents txt_Day19 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day20 control.
    '''</summary>
    Protected WithEvents txt_Day20 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day21 control.
    '''</summary>
    Protected WithEvents txt_Day21 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day22 control.
    '''</summary>
    Protected WithEvents txt_Day22 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day23 control.
    '''</summary>
    Protected WithEvents txt_Day23 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day24 control.
    '''</summary>
    Protected WithEvents txt_Day24 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day25 control.
    '''</summary>
    Protected WithEvents txt_Day25 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day26 control.
    '''</summary>
    Protected WithEvents txt_Day26 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day27 control.
    '''</summary>
    Protected WithEvents txt_Day27 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day28 control.
    '''</summary>
    Protected WithEvents txt_Day28 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''td_Day29 control.
    '''</summary>
    Protected WithEvents td_Day29 As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''td_Day30 control.
    '''</summary>
    Protected WithEvents td_Day30 As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''td_Day31 control.
    '''</summary>
    Protected WithEvents td_Day31 As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''txt_Day29 control.
    '''</summary>
    Protected WithEvents txt_Day29 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day30 control.
    '''</summary>
    Protected WithEvents txt_Day30 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txt_Day31 control.
    '''</summary>
    Protected WithEvents txt_Day31 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Hdn_Id control.
    '''</summary>
    Protected WithEvents Hdn_Id As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Lbl_InvalidError control.
    '''</summary>
    Protected WithEvents Lbl_InvalidError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Flyout1 control.
    '''</summary>
    Protected WithEvents Flyout1 As Global.OboutInc.Flyout2.Flyout

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
