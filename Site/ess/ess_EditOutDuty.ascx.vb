Imports eBioServerLibrary
Imports eBioServerLibrary.Manage

''' <summary>
''' Shows one out-duty request and, while it is still "Pending", lets the viewer approve or reject
''' it with edited remarks. Requests in any other state are shown read-only with approver details.
''' </summary>
Public Class ess_EditOutDuty
    Inherits System.Web.UI.UserControl

    Protected WithEvents ltlFromDate As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlDuration As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlAppliedDate As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlStatus As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlApprovedBy As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlApprovedDate As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents txt_Remarks As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ltlRemarks As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents lblSuccess As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnApprove As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnReject As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnBack As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' Casts the request context's profile to the default profile type so the control can use it
    ''' typed.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Runs only on the first request. Postbacks keep the field values through the controls' own
    ''' state, so nothing is reloaded.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' The "Id" query value is one encoded string that carries both a session id and the
            ' record id. If the embedded session id is not the current session's,
            ' Response.Redirect sends the user to Default.aspx and ends the response.
            Dim sessionid As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
            If sessionid <> Session.SessionID Then
                Response.Redirect("Default.aspx")
            End If
            Dim Id As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
            Dim dt As New DataTable
            Dim Err As New Data.Common.ErrorObj

            OutDutyManagement.GetOutDutyById(Id, dt, Err)
            ' An empty error message with zero rows leaves lblError blank. The page then shows
            ' empty fields and stays in its default button state.
            If Err.Message <> "" OrElse dt.Rows.Count = 0 Then
                lblError.Text = Err.Message
                Exit Sub
            End If
            ' The invariant culture keeps month abbreviations in English whatever the server
            ' culture is, e.g. "05 Mar 2024".
            ltlFromDate.Text = CDate(dt.Rows(0)("Date")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlAppliedDate.Text = CDate(dt.Rows(0)("AppliedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' The status is stored as raw text, and the branch below compares that exact text with
            ' "Pending".
            ltlStatus.Text = dt.Rows(0)("Status")
            ltlRemarks.Text = Server.HtmlEncode(CStr(dt.Rows(0)("Remarks")))
            ltlDuration.Text = Server.HtmlEncode(CStr(dt.Rows(0)("Duration")))
            ' The text box gets the raw remarks so the approver edits the original text. The
            ' literal copy above is HTML-encoded because a Literal writes its text out as-is.
            txt_Remarks.Text = dt.Rows(0)("Remarks")

            ' Pending requests get the editable box and the approve and reject buttons. Any other
            ' status shows the approver, the approval date and the read-only remarks instead.
            If ltlStatus.Text = "Pending" Then
                ltlApprovedBy.Text = ""
                ltlApprovedDate.Text = ""
                btnApprove.Visible = True
                btnReject.Visible = True
                txt_Remarks.Visible = True
                ltlRemarks.Visible = False
            Else
                ltlApprovedBy.Text = Server.HtmlEncode(dt.Rows(0)("ApprovedBy").ToString())
                ltlApprovedDate.Text = CDate(dt.Rows(0)("ApprovedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
                btnApprove.Visible = False
                btnReject.Visible = False
                txt_Remarks.Visible = False
                ltlRemarks.Visible = True
            End If

        End If
    End Sub

    Protected Sub btnApprove_Click(sender As Object, e As EventArgs) Handles btnApprove.Click
        UpdateOutDuty("Approved")
    End Sub
    Protected Sub btnReject_Click(sender As Object, e As EventArgs) Handles btnReject.Click
        UpdateOutDuty("Rejected")
    End Sub

    ''' <summary>
    ''' Reads the record id again from the encoded query string and reloads the stored row from the
    ''' database. It then builds an entity with the current user as approver and today's date, and
    ''' saves it with the given status.
    ''' </summary>
    Sub UpdateOutDuty(ByVal Status As String)
        Dim Err As New Data.Common.ErrorObj

        ' The decoded id string is converted implicitly to Integer here.
        Dim Id As Integer = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
        lblError.Text = ""
        lblSuccess.Text = ""

        Dim entity As New Data.Master.OutDuty
        entity.Id = Id

        Dim dt As New DataTable
        OutDutyManagement.GetOutDutyById(Id, dt, Err)
        If Err.Message <> "" OrElse dt.Rows.Count = 0 Then
            lblError.Text = Err.Message
            Exit Sub
        End If
        ' The employee, duration and dates are copied from the stored row rather than from the
        ' page. Dates are rewritten as "yyyy-MM-dd" for the update.
        entity.EmployeeCode = dt.Rows(0)("EmployeeCode")
        entity.Duration = dt.Rows(0)("Duration")
        entity.OutDutyDate = CDate(dt.Rows(0)("Date")).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        entity.AppliedDate = CDate(dt.Rows(0)("AppliedDate")).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        entity.Duration = dt.Rows(0)("Duration")

        ' The approver is whoever is logged in, taken from the session's employee code.
        entity.ApprovedByCode = Session("EmployeeCode")
        entity.ApprovedDate = Now.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)

        ' The remarks come from the text box, so an approver's edits replace the stored remarks.
        entity.Remarks = txt_Remarks.Text
        entity.Status = Status

        Manage.OutDutyManagement.UpdateOutDutyById(entity, "", "", Err)
        If Err.Message <> "" Then
            lblError.Text = Err.Message
        Else
            ' On success only the buttons are hidden, which stops a second submit from this page.
            ' The status literal still shows the old value.
            lblSuccess.Text = "Out Duty " & Status & " Successfully. "
            btnApprove.Visible = False
            btnReject.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Passes the incoming "Status" and "Year" query values unchanged to the team out-duties list.
    ''' </summary>
    Protected Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Response.Redirect("Main.aspx?Page=TeamOutDuties&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))
    End Sub
End Class
