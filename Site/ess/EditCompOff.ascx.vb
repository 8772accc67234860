Imports System.Data
Imports System.Globalization
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Utilities

Partial Class ess_EditCompOff
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Everything here runs on first load only; on postback the button handlers work from the state
    ''' that was already rendered.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            ' The Id query value is one encoded string holding both an id and a sessionid key, as
            ' built by the comp off list; it is decoded and then parsed for each key.
            Dim SessionID As String = URLEncodeDecode.GetQueryString((URLEncodeDecode.Decode(Request.QueryString("Id"))), "sessionid")
            ' A link whose embedded session id differs from the current session is redirected to
            ' Default.aspx before any record is read.
            If SessionID <> Session.SessionID Then
                Response.Redirect("Default.aspx")
            End If
            Dim Id As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
            Dim LeaveDetailsDataTable As New DataTable
            Dim ErrorObj As New ErrorObj
            CompOffManagement.GetCompOffById(Id, LeaveDetailsDataTable, ErrorObj)
            ' An error message or an empty result stops loading and only the message is shown;
            ' with no rows and no message the error label ends up blank.
            If ErrorObj.Message <> "" OrElse LeaveDetailsDataTable.Rows.Count = 0 Then
                lblError.Text = ErrorObj.Message
                Exit Sub
            End If
            ' Dates display as day, short month and year in invariant culture, e.g. 5 March 2024
            ' renders as "05 Mar 2024" whatever the server culture.
            ltlFromDate.Text = CDate(LeaveDetailsDataTable.Rows(0).Item("Date")).ToString("dd MMM yyyy", CultureInfo.InvariantCulture)
            ltlAppliedDate.Text = CDate(LeaveDetailsDataTable.Rows(0).Item("AppliedDate")).ToString("dd MMM yyyy", CultureInfo.InvariantCulture)
            ltlStatus.Text = LeaveDetailsDataTable.Rows(0).Item("Status")
            ' Remarks are HTML-encoded for the read-only literal, while the raw value goes into
            ' the editable text box below.
            ltlRemarks.Text = Server.HtmlEncode(Convert.ToString(LeaveDetailsDataTable.Rows(0).Item("Remarks")))
            ltlDuration.Text = LeaveDetailsDataTable.Rows(0).Item("Duration")
            txt_Remarks.Text = LeaveDetailsDataTable.Rows(0).Item("Remarks")
            ' Only a Pending record can be acted on: the buttons and the editable remarks box
            ' appear and the approval fields stay blank; any other status shows the stored
            ' approver and approval date read-only.
            If ltlStatus.Text = "Pending" Then
                ltlApprovedBy.Text = ""
                ltlApprovedDate.Text = ""
                btnApprove.Visible = True
                btnReject.Visible = True
                txt_Remarks.Visible = True
                ltlRemarks.Visible = False
            Else
                ltlApprovedBy.Text = Server.HtmlEncode(Convert.ToString(LeaveDetailsDataTable.Rows(0).Item("ApprovedBy")))
                ltlApprovedDate.Text = CDate(LeaveDetailsDataTable.Rows(0).Item("ApprovedDate")).ToString("dd MMM yyyy", CultureInfo.InvariantCulture)
                btnApprove.Visible = False
                btnReject.Visible = False
                txt_Remarks.Visible = False
                ltlRemarks.Visible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Both buttons pass the new status text to UpdateCompOff, which also places it in the success
    ''' message.
    ''' </summary>
    Protected Sub btnApprove_Click(sender As Object, e As EventArgs) Handles btnApprove.Click
        UpdateCompOff("Approved")
    End Sub

    Protected Sub btnReject_Click(sender As Object, e As EventArgs) Handles btnReject.Click
        UpdateCompOff("Rejected")
    End Sub
    ''' <summary>
    ''' Rereads the record and copies its employee code, duration and dates into a CompOff object,
    ''' then stamps the session employee as approver with today's date and saves it with the chosen
    ''' status and the edited remarks.
    ''' </summary>
    Sub UpdateCompOff(Status As String)
        Dim ErrorObj As New ErrorObj
        ' The id is parsed from the query string again because Page_Load only reads it on first
        ' load.
        Dim id As Integer = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
        lblError.Text = ""
        lblSuccess.Text = ""

        Dim compoffdata As New CompOff
        compoffdata.Id = id
        Dim CompOffDetailsById As New DataTable
        CompOffManagement.GetCompOffById(id, CompOffDetailsById, ErrorObj)
        If ErrorObj.Message <> "" OrElse CompOffDetailsById.Rows.Count = 0 Then
            lblError.Text = ErrorObj.Message
            Exit Sub
        End If
        compoffdata.EmployeeCode = CompOffDetailsById.Rows(0).Item("EmployeeCode")
        compoffdata.Duration = CompOffDetailsById.Rows(0).Item("Duration")
        ' Dates go to the update as yyyy-MM-dd strings in invariant culture, e.g. 2024-03-05.
        compoffdata.CompOffDate = CDate(CompOffDetailsById.Rows(0).Item("Date")).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        compoffdata.AppliedDate = CDate(CompOffDetailsById.Rows(0).Item("AppliedDate")).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        compoffdata.Duration = CompOffDetailsById.Rows(0).Item("Duration")
        compoffdata.ApprovedByCode = Session("EmployeeCode")
        compoffdata.ApprovedDate = Now.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        compoffdata.Remarks = txt_Remarks.Text
        compoffdata.Status = Status
        CompOffManagement.UpdateCompOffById(compoffdata, "", "", ErrorObj)

        ' On success both buttons are hidden so the decision is not submitted again from this
        ' view; the remarks box stays visible.
        If ErrorObj.Message <> "" Then
            lblError.Text = ErrorObj.Message
        Else
            lblSuccess.Text = "Comp Off " & Status & " Successfully. "
            btnApprove.Visible = False
            btnReject.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Returns to the team comp off list, passing back the Status and Year values received in the
    ''' query string so the list reopens with the same filters.
    ''' </summary>
    Protected Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Response.Redirect("Main.aspx?Page=TeamCompOffs&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))
    End Sub
End Class
