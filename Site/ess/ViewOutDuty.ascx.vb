Imports System.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities

Partial Class ess_ViewOutDuty
    Inherits System.Web.UI.UserControl
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The decoded Id query value carries both a sessionid and an id; a sessionid that
            ' differs from the current session sends the user to Default.aspx.
            Dim sid As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
            If sid <> Session.SessionID Then
                Response.Redirect("Default.aspx")
            End If
            Dim outDutyId As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
            Dim dt As New DataTable
            Dim Err As New ErrorObj
            OutDutyManagement.GetOutDutyById(outDutyId, dt, Err)
            ' A lookup error or an empty result stops here, and the label is left blank when the
            ' only problem is that no rows came back.
            If Err.Message <> "" OrElse dt.Rows.Count = 0 Then
                lblError.Text = Err.Message
                Exit Sub
            End If
            ' Dates use the invariant culture with "dd MMM yyyy", so month abbreviations look the
            ' same whatever the server culture is.
            ltlFromDate.Text = CDate(dt.Rows(0)("Date")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlAppliedDate.Text = CDate(dt.Rows(0)("AppliedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlStatus.Text = dt.Rows(0)("Status")
            ltlRemarks.Text = Server.HtmlEncode(dt.Rows(0)("Remarks").ToString())
            ltlDuration.Text = Server.HtmlEncode(dt.Rows(0)("Duration").ToString())
            ' A pending record hides the approver fields and offers the delete button, while any
            ' other status shows the approver and approval date and hides delete.
            If ltlStatus.Text = "Pending" Then
                ltlApprovedBy.Text = ""
                ltlApprovedDate.Text = ""
                btnDelete.Visible = True
            Else
                ltlApprovedBy.Text = Server.HtmlEncode(dt.Rows(0)("ApprovedBy").ToString())
                ltlApprovedDate.Text = CDate(dt.Rows(0)("ApprovedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
                btnDelete.Visible = False
            End If

        End If

    End Sub

    Protected Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim ErrObj As New ErrorObj
        Dim id As Integer
        ' The session check is repeated because the delete arrives as a postback, where Page_Load
        ' skips its own check.
        Dim sid As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
        If sid <> Session.SessionID Then
            Response.Redirect("Default.aspx")
        End If
        ' The id read from the query string is converted to Integer when it is assigned.
        id = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
        lblError.Text = ""
        lblSuccess.Text = ""
        ' Only the signed-in employee's own out duty is deleted, and only while it is still pending.
        Dim dt As New DataTable
        OutDutyManagement.GetOutDutyById(id, dt, ErrObj)
        ' Each check runs only while no message is set, so the first failure wins and
        ' DeleteOutDuty is called only after both the owner and status checks pass; the owner
        ' check trims the session code and ignores case.
        If ErrObj.Message = "" AndAlso StrComp(Trim(Session("EmployeeCode")), dt.Rows(0)("EmployeeCode"), CompareMethod.Text) <> 0 Then ErrObj.Message = "Out Duty not found."
        If ErrObj.Message = "" AndAlso dt.Rows(0)("Status") <> "Pending" Then ErrObj.Message = "Only a pending out duty can be deleted."
        If ErrObj.Message = "" Then OutDutyManagement.DeleteOutDuty(id, ErrObj)
        If ErrObj.Message <> "" Then
            lblError.Text = ErrObj.Message
        Else
            lblSuccess.Text = "Out Duty Deleted Successfully. "
            ' The delete button is hidden after success so the removed record cannot be deleted
            ' again from this view.
            btnDelete.Visible = False
        End If
    End Sub

    Protected Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The Status and Year values are passed back so the out duties list reopens with the same
        ' filters.
        Response.Redirect("Main.aspx?Page=OutDuties&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))
    End Sub


End Class
