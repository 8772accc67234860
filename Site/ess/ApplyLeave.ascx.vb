Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Utilities
Imports eBioServerLibrary.Manage
Imports System.Data

''' <summary>
''' Lets the signed-in employee file a leave request. On first load it fills the year lists with the
''' previous, current and next year, preselects today's date in both pickers and binds the leave
''' types. Apply builds a Leave from the picked dates, type, duration and remarks, saves it as
''' Pending under the session's employee code, and shows the outcome in the labels. Back returns to
''' the leave list, passing on the current Status and Year query values.
''' </summary>
Public Class ess_ApplyLeave
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim m_Month As String
        Dim m_Day As String
        If IsPostBack = False Then

            Dim m_Year As Integer
            m_Year = Now.Year()
            m_Month = Now.Month
            m_Day = Now.Day

            ' Month and day are padded to two digits, so 3 becomes "03", letting SelectedValue
            ' match the items in the month and day lists.
            If Now.Month < 10 Then
                m_Month = "0" & m_Month
            End If

            If Now.Day < 10 Then
                m_Day = "0" & m_Day
            End If


            ' Only three years are offered: for year Y the items are Y-1, Y and Y+1, with Y
            ' preselected.
            ddlFromYears.Items.Add(New ListItem(m_Year - 1, m_Year - 1))
            ddlFromYears.Items.Add(New ListItem(m_Year, m_Year))
            ddlFromYears.Items.Add(New ListItem(m_Year + 1, m_Year + 1))
            ddlFromYears.SelectedValue = m_Year

            ddlToYears.Items.Add(New ListItem(m_Year - 1, m_Year - 1))
            ddlToYears.Items.Add(New ListItem(m_Year, m_Year))
            ddlToYears.Items.Add(New ListItem(m_Year + 1, m_Year + 1))
            ddlToYears.SelectedValue = m_Year


            ddlFromDays.SelectedValue = m_Day
            ddlToDays.SelectedValue = m_Day

            ddlFromMonths.SelectedValue = m_Month
            ddlToMonths.SelectedValue = m_Month

            ' Runs only on first load; on postbacks the bound list is kept by view state.
            LoadLeaveTypes()

        End If
    End Sub

    Private Sub LoadLeaveTypes()

        Dim m_Err As New ErrorObj
        Dim m_View As New DataView

        LeaveTypeManagement.GetLeaveTypes(m_View, m_Err, " asc")

        ' With no table or an error message, the method returns and the leave-type list stays
        ' unbound.
        If m_View.Table Is Nothing Then Exit Sub

        If m_Err.Message <> "" Then Exit Sub

        drpLeaveType.DataSource = m_View.ToTable
        drpLeaveType.DataBind()

    End Sub

    Protected Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnApply.Click

        Dim m_Leave As New Leave
        Dim m_Err As New ErrorObj
        m_Leave.Id = ""
        lblError.Text = ""
        lblSuccess.Text = ""
        ' Dates are joined as year-month-day strings from the list values, giving the form
        ' yyyy-MM-dd.
        m_Leave.FromDate = ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue
        m_Leave.ToDate = ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue
        m_Leave.LeaveTypeId = drpLeaveType.SelectedValue.Replace("'", "")
        m_Leave.Duration = drpDuration.SelectedValue.Replace("'", "")
        m_Leave.EmployeeCode = Session("EmployeeCode")
        m_Leave.Status = "Pending"
        m_Leave.ApprovedByCode = ""
        ' ApprovedDate takes today's date in the same padded year-month-day form.
        m_Leave.ApprovedDate = Now.Year.ToString & "-" & IIf(Now.Month < 10, "0" & Now.Month, Now.Month.ToString) & "-" + IIf(Now.Day < 10, "0" & Now.Day, Now.Day.ToString)
        m_Leave.Remarks = txt_Remarks.Text.Replace("'", "")

        LeaveManagement.AddUpdateLeave(m_Leave, "", "", m_Err)

        lblSuccess.Text = ""
        lblError.Text = ""
        If m_Err.Message <> "" Then
            lblError.Text = m_Err.Message
            Exit Sub
        Else
            ' Hiding Apply after a successful save keeps the same form from being submitted again.
            btnApply.Visible = False
            lblSuccess.Text = "Leave applied successfully."
            Exit Sub
        End If

    End Sub

    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click

        ' Status and Year are copied from the current query string, so the list reopens with the
        ' filter it had.
        Response.Redirect("Main.aspx?" & "Page=" & "Leaves" & "&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))

    End Sub
End Class
