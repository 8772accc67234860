Imports System.Data

Partial Class ess_ViewLeave
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Runs only on the first request. It decodes Id and checks that its sessionid matches this
    ''' session. Response.Redirect ends the response by default, so a mismatch never reaches the
    ''' lookup below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim varSessionId As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
            If varSessionId <> Session.SessionID() Then
                Response.Redirect("Default.aspx")

            End If
            ' The record id comes from the same decoded Id string as the sessionid.
            Dim varEditId As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")

            Dim sErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
            Dim dt As New Data.DataTable
            eBioServerLibrary.Manage.LeaveManagement.GetLeaveById(varEditId, dt, sErrorObj)
            ' If there is an error or no row, the message is shown (it is blank when the row is
            ' simply missing) and delete is hidden.
            If sErrorObj.Message <> "" OrElse dt.Rows.Count = 0 Then
                lblError.Text = sErrorObj.Message
                btnDelete.Visible = False
                Exit Sub
            End If
            ' All dates use the invariant culture, so the format is the same on any server.
            ltlFromDate.Text = CDate(dt.Rows(0)("FromDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlToDate.Text = CDate(dt.Rows(0)("ToDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlAppliedDate.Text = CDate(dt.Rows(0)("AppliedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlStatus.Text = Server.HtmlEncode(Convert.ToString(dt.Rows(0)("Status")))
            ltlLeaveType.Text = Server.HtmlEncode(Convert.ToString(dt.Rows(0)("LeaveType")))
            ltlRemarks.Text = Server.HtmlEncode(Convert.ToString(dt.Rows(0)("Remarks")))
            ltlDuration.Text = Server.HtmlEncode(Convert.ToString(dt.Rows(0)("Duration")))
            ' This compares the HtmlEncoded status, which is unchanged for the plain word
            ' "Pending". Only pending leaves offer delete. Any other status needs a non-null
            ' ApprovedDate, because CDate on DBNull throws.
            If ltlStatus.Text = "Pending" Then
                ltlApprovedBy.Text = ""
                ltlApprovedDate.Text = ""

                btnDelete.Visible = True
            Else
                ltlApprovedBy.Text = Server.HtmlEncode(Convert.ToString(dt.Rows(0)("ApprovedBy")))
                ltlApprovedDate.Text = CDate(dt.Rows(0)("ApprovedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
                btnDelete.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' On postback this re-reads and re-validates the encoded Id instead of relying on what the
    ''' page showed.
    ''' </summary>
    Protected Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Dim sErrorObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim varRowId As Integer
        If eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid") <> Session.SessionID() Then
            Response.Redirect("Default.aspx")
        End If
        ' The decoded id is converted implicitly to Integer. A non-numeric value throws
        ' InvalidCastException.
        varRowId = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")

        lblError.Text = ""
        lblSuccess.Text = ""

        ' Only the signed-in employee's own leave is deleted, and only while it is still pending.
        Dim dt As New Data.DataTable
        eBioServerLibrary.Manage.LeaveManagement.GetLeaveById(varRowId, dt, sErrorObj)
        ' Each check runs only while no message is set, so the first failure is the one reported.
        ' The owner test trims the session code and ignores case, so "e01 " matches "E01".
        If sErrorObj.Message = "" AndAlso StrComp(Trim(Session("EmployeeCode")), dt.Rows(0)("EmployeeCode"), CompareMethod.Text) <> 0 Then sErrorObj.Message = "Leave not found."
        ' A leave that is approved or rejected is refused even when it belongs to the user.
        If sErrorObj.Message = "" AndAlso dt.Rows(0)("Status") <> "Pending" Then sErrorObj.Message = "Only a pending leave can be deleted."
        ' Deletion is attempted only after both ownership and status checks pass.
        If sErrorObj.Message = "" Then eBioServerLibrary.Manage.LeaveManagement.DeleteLeave(varRowId, sErrorObj)

        ' On success the delete button is hidden so the same record cannot be submitted again from
        ' this page.
        If sErrorObj.Message <> "" Then
            lblError.Text = sErrorObj.Message
        Else
            lblSuccess.Text = "Leave Deleted Successfully. "
            btnDelete.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Returns to the leaves page, passing back the Status and Year values this page received so
    ''' the list can restore its filters.
    ''' </summary>
    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        Response.Redirect("Main.aspx?Page=Leaves&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))

    End Sub
End Class
