Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities

Public Class ess_EditLeave
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Read-only Literals show the stored leave; txt_Remarks is the editable remark for pending
    ''' leaves, and ltlRemarks is its encoded read-only copy.
    ''' </summary>
    Protected WithEvents ltlFromDate As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlToDate As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlLeaveType As Global.System.Web.UI.WebControls.Literal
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

#Region "Page Events"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The Id query value decodes into a query-string-style payload that holds a sessionid
            ' and an id; if the sessionid differs from the current session, the user is sent to
            ' Default.aspx.
            Dim QueryString As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")   'sessionid
            If QueryString <> Session.SessionID Then
                Response.Redirect("Default.aspx")
            End If
            Dim _Id As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "id")   'id
            Dim _ErrorObj As New ErrorObj
            Dim _Table As New DataTable
            LeaveManagement.GetLeaveById(_Id, _Table, _ErrorObj)
            ' If the row is missing and there is no error, lblError gets an empty message and
            ' every field stays blank.
            If _ErrorObj.Message <> "" OrElse _Table.Rows.Count = 0 Then
                lblError.Text = _ErrorObj.Message
                Exit Sub
            End If
            ' Formatting with the invariant culture gives English month abbreviations such as "05
            ' Mar 2024" whatever the server culture is.
            ltlFromDate.Text = CDate(_Table.Rows(0)("FromDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlToDate.Text = CDate(_Table.Rows(0)("ToDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlAppliedDate.Text = CDate(_Table.Rows(0)("AppliedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlStatus.Text = _Table.Rows(0)("Status")
            ltlLeaveType.Text = _Table.Rows(0)("LeaveType")
            ' The TextBox gets the raw remark, while the Literal gets it HTML-encoded because a
            ' Literal writes its text straight into the markup.
            txt_Remarks.Text = _Table.Rows(0)("Remarks")
            ltlRemarks.Text = Server.HtmlEncode(_Table.Rows(0)("Remarks").ToString())
            ltlDuration.Text = _Table.Rows(0)("Duration")
            ' Only a "Pending" leave shows Approve, Reject and an editable remark; any other
            ' status shows the approver and approval date and hides these actions.
            If ltlStatus.Text = "Pending" Then
                ltlApprovedBy.Text = ""
                ltlApprovedDate.Text = ""
                btnApprove.Visible = True
                btnReject.Visible = True
                txt_Remarks.Visible = True
                ltlRemarks.Visible = False
            Else
                ltlApprovedBy.Text = Server.HtmlEncode(_Table.Rows(0)("ApprovedBy").ToString())
                ltlApprovedDate.Text = CDate(_Table.Rows(0)("ApprovedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
                btnApprove.Visible = False
                btnReject.Visible = False
                txt_Remarks.Visible = False
                ltlRemarks.Visible = True
            End If

        End If
    End Sub

#End Region

#Region "Button Events"

    Protected Sub btnApprove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnApprove.Click
        ' The status text passed here is stored as given and also used in the success message.
        UpdateLeave("Approved") 'Approved
    End Sub

    Protected Sub btnReject_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReject.Click
        UpdateLeave("Rejected") 'Rejected
    End Sub

    ''' <summary>
    ''' Reloads the leave named in the query string and copies its stored fields into a Leave. It
    ''' then adds the approver, today's date, the remark and the new status, and saves the record.
    ''' The database row is read again instead of using what the page shows, so the saved values are
    ''' the current ones.
    ''' </summary>
    Sub UpdateLeave(ByVal Status As String)
        Dim _ErrorObj As New ErrorObj
        ' The id is read again from the query string on postback; an id that is not numeric makes
        ' the implicit Integer conversion throw.
        Dim _Id As Integer = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "id")   'id
        Dim _Table As DataTable
        lblError.Text = ""
        lblSuccess.Text = ""
        Dim _Leave As New Leave
        _Leave.Id = _Id
        _Table = New DataTable
        LeaveManagement.GetLeaveById(_Id, _Table, _ErrorObj)
        If _ErrorObj.Message <> "" OrElse _Table.Rows.Count = 0 Then
            lblError.Text = _ErrorObj.Message
            Exit Sub
        End If
        _Leave.EmployeeCode = _Table.Rows(0)("EmployeeCode")
        _Leave.Duration = _Table.Rows(0)("Duration")
        ' Stored dates are written back in yyyy-MM-dd form, unlike the dd MMM yyyy form used for
        ' display.
        _Leave.FromDate = CDate(_Table.Rows(0)("FromDate")).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        _Leave.ToDate = CDate(_Table.Rows(0)("ToDate")).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        _Leave.AppliedDate = CDate(_Table.Rows(0)("AppliedDate")).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        _Leave.LeaveTypeId = _Table.Rows(0)("LeaveTypeId")
        _Leave.Duration = _Table.Rows(0)("Duration")
        ' The approver is whoever is signed in to this session, taken from
        ' Session("EmployeeCode").
        _Leave.ApprovedByCode = Session("EmployeeCode")
        _Leave.ApprovedDate = Now.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        ' The remark comes from the text box, so any text the approver edited replaces the stored
        ' remark.
        _Leave.Remarks = txt_Remarks.Text
        _Leave.Status = Status
        LeaveManagement.UpdateLeaveById(_Leave, "", "", _ErrorObj)
        If _ErrorObj.Message <> "" Then
            lblError.Text = _ErrorObj.Message
        Else
            ' On success both action buttons are hidden, so a decided leave cannot be approved or
            ' rejected again from this view.
            lblSuccess.Text = "Leave " & Status & " Successfully. "
            btnApprove.Visible = False
            btnReject.Visible = False
        End If
    End Sub

    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        ' The incoming Status and Year query values are passed unchanged to the TeamLeaves page.
        Response.Redirect("Main.aspx?Page=TeamLeaves&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))
    End Sub

#End Region

End Class
