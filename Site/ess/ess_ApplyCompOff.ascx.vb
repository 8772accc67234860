Imports System.Web.UI.WebControls
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage

Public Class ess_ApplyCompOff
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' The day and month lists are matched in Page_Load by two-digit text values, and the year list
    ''' is filled there at run time.
    ''' </summary>
    Protected WithEvents ddlFromDays As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlFromMonths As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlFromYears As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents drpDuration As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txt_Remarks As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lblSuccess As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnApply As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnBack As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' Typed view of the request's profile, cast from Context.Profile.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed view of the running application object, cast from Context.ApplicationInstance.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

#Region "Page Events"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The defaults are set only on the first load, so a date the user picked survives the
        ' postback from Apply.
        If Not IsPostBack Then
            Dim _Years As Integer = Now.Year
            Dim _Months As String = Now.Month
            Dim _Days As String = Now.Day
            ' Month and day are padded to two digits because SelectedValue must equal an existing
            ' item's value exactly; for example, month 3 becomes "03".
            If Now.Month < 10 Then
                _Months = "0" & _Months
            End If
            If Now.Day < 10 Then
                _Days = "0" & _Days
            End If

            ' The year list covers one year either side of the current one, so year Y gives the
            ' items Y-1, Y and Y+1.
            ddlFromYears.Items.Add(New ListItem(_Years - 1, _Years - 1))
            ddlFromYears.Items.Add(New ListItem(_Years, _Years))
            ddlFromYears.Items.Add(New ListItem(_Years + 1, _Years + 1))

            ddlFromYears.SelectedValue = _Years

            ddlFromDays.SelectedValue = _Days
            ddlFromMonths.SelectedValue = _Months

        End If
    End Sub

#End Region

#Region "Button Events"

    Protected Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnApply.Click
        Dim _ComOff As New eBioServerLibrary.Data.Master.CompOff
        Dim _ErrorObj As New ErrorObj

        _ComOff.Id = ""
        ' The date is joined as year-month-day from the list values, so month "03" and day "05"
        ' give "…-03-05".
        _ComOff.CompOffDate = ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue
        _ComOff.EmployeeCode = Session("EmployeeCode")
        _ComOff.Status = "Pending"
        ' Apostrophes are removed from the duration value before it is stored.
        _ComOff.Duration = drpDuration.SelectedValue.Replace("'", "")
        _ComOff.ApprovedByCode = ""
        ' Today's date goes into the same zero-padded year-month-day form as CompOffDate; month 7
        ' becomes "07".
        _ComOff.ApprovedDate = Now.Year.ToString() & "-" & IIf(Now.Month < 10, "0" & Now.Month, Now.Month.ToString()) & "-" + IIf(Now.Day < 10, "0" & Now.Day, Now.Day.ToString())
        _ComOff.Remarks = txt_Remarks.Text.Replace("'", "")

        CompOffManagement.AddUpdateCompOff(_ComOff, "", "", _ErrorObj)

        ' Both labels are cleared before the outcome is shown, so only the message from this
        ' attempt appears.
        lblSuccess.Text = ""
        lblError.Text = ""

        If _ErrorObj.Message <> "" Then
            lblError.Text = _ErrorObj.Message
        Else
            ' On success the Apply button is hidden, so the same request cannot be sent again from
            ' this view.
            btnApply.Visible = False
            lblSuccess.Text = "Comp Off applied successfully."
        End If

    End Sub

    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        ' The incoming Status and Year query values are passed unchanged to the CompOffs page.
        Response.Redirect("Main.aspx?Page=CompOffs&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))
    End Sub

#End Region


End Class
