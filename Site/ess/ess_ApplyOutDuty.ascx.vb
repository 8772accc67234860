' Lets the signed-in employee submit an out-duty request. On first load, Page_Load offers last,
' current and next year and preselects today's date. btnApply_Click builds an OutDuty record from
' those dropdowns, the session's EmployeeCode and the text boxes, then hands it to
' AddUpdateOutDuty. It reports the outcome through the error or success label.
Imports System.Web.UI.WebControls

Imports System.Web.UI.WebControls.WebControl
Imports eBioServerLibrary
Imports System.Web.UI
Imports System.Web
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Data.Common
Imports System.Data.Common
Imports System.Math


Public Class ess_ApplyOutDuty
    Inherits System.Web.UI.UserControl
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim iYear As Integer = Now.Year
            Dim sMonth As String = Now.Month
            Dim sDay As String = Now.Day
            ' Month and day are padded to two digits, so month 3 becomes "03", before being used
            ' as the selected values below.
            If Now.Month < 10 Then
                sMonth = "0" & sMonth
            End If
            If Now.Day < 10 Then
                sDay = "0" & sDay
            End If
            Me.ddlFromYears.Items.Add(New ListItem(iYear - 1, iYear - 1))
            Me.ddlFromYears.Items.Add(New ListItem(iYear, iYear))
            Me.ddlFromYears.Items.Add(New ListItem(iYear + 1, iYear + 1))
            Me.ddlFromYears.SelectedValue = iYear
            Me.ddlFromDays.SelectedValue = sDay
            Me.ddlFromMonths.SelectedValue = sMonth
        End If
    End Sub
    Protected Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Me.lblError.Text = ""
        Me.lblSuccess.Text = ""
        Dim oOutDuty As New eBioServerLibrary.Data.Master.OutDuty
        Dim eReturn As New eBioServerLibrary.Data.Common.ErrorObj
        oOutDuty.Id = ""
        ' The date is sent as text: year, month and day values joined by hyphens, for example the
        ' current year, "03" and "07".
        oOutDuty.OutDutyDate = Me.ddlFromYears.SelectedValue & "-" & Me.ddlFromMonths.SelectedValue & "-" & Me.ddlFromDays.SelectedValue
        oOutDuty.EmployeeCode = Session("EmployeeCode")
        oOutDuty.Status = "Pending"
        ' Single quotes are removed from Duration and Remarks before they are saved.
        oOutDuty.Duration = Me.txtDuration.Text.Replace("'", "")
        oOutDuty.ApprovedByCode = ""
        oOutDuty.ApprovedDate = Now.Year.ToString() + "-" & IIf(Now.Month < 10, "0" & Now.Month, Now.Month.ToString()) & "-" + IIf(Now.Day < 10, "0" & Now.Day, Now.Day.ToString())
        oOutDuty.Remarks = Me.txt_Remarks.Text.Replace("'", "")

        eBioServerLibrary.Manage.OutDutyManagement.AddUpdateOutDuty(oOutDuty, "", "", eReturn)

        Me.lblSuccess.Text = ""
        Me.lblError.Text = ""
        ' Any non-empty Message counts as failure. On success the Apply button is hidden so the
        ' same form cannot be submitted again.
        If eReturn.Message <> "" Then
            Me.lblError.Text = eReturn.Message
        Else
            Me.btnApply.Visible = False
            Me.lblSuccess.Text = "Out Duty applied successfully."
        End If
    End Sub
    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        ' The incoming Status and Year query values are carried back to the list page.
        Response.Redirect("Main.aspx?Page=OutDuties&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))
    End Sub
End Class
