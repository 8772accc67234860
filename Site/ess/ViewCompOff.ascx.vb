Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web

Partial Class ess_ViewCompOff
    Inherits System.Web.UI.UserControl

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' On first load the encoded Id is decoded twice, once for the session id and once for the
    ''' record id, and the record is loaded and shown.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim sessionid As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
            ' Response.Redirect with one argument ends the response, so a record opened with
            ' another session's link is never loaded.
            If sessionid <> Session.SessionID Then Response.Redirect("Default.aspx")
            
            Dim id As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
            Dim dt As New DataTable
            Dim objErr As New eBioServerLibrary.Data.Common.ErrorObj
            eBioServerLibrary.Manage.CompOffManagement.GetCompOffById(id, dt, objErr)
            ' An error or a missing row hides Delete and stops; when there is no row but also no
            ' message, the error label stays blank.
            If objErr.Message <> "" OrElse dt.Rows.Count = 0 Then
                lblError.Text = objErr.Message
                btnDelete.Visible = False
                Exit Sub
            End If

            ltlFromDate.Text = CDate(dt.Rows(0)("Date")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlAppliedDate.Text = CDate(dt.Rows(0)("AppliedDate")).ToString("dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ltlStatus.Text = dt.Rows(0)("Status")
            ltlRemarks.Text = Server.HtmlEncode(dt.Rows(0)("Remarks").ToString())
            ltlDuration.Text = dt.Rows(0)("Duration")
            ' Delete is offered only for a pending record, which has no approver yet. Any other
            ' status shows the approver and date, so ApprovedDate must hold a date value there or
            ' CDate throws.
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

    ''' <summary>
    ''' The session id is checked again and the record is reloaded, so the delete does not rely on
    ''' the button having been visible.
    ''' </summary>
    Protected Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim objError As New eBioServerLibrary.Data.Common.ErrorObj
        Dim sessionid As String = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
        If sessionid <> Session.SessionID Then Response.Redirect("Default.aspx")

        ' The decoded id is converted to Integer, so a non-numeric value throws here instead of
        ' reaching the delete call.
        Dim id As Integer = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
        lblError.Text = ""
        lblSuccess.Text = ""

        ' Only the signed-in employee's own comp off is deleted, and only while it is still pending.
        Dim dt As New Data.DataTable
        eBioServerLibrary.Manage.CompOffManagement.GetCompOffById(id, dt, objError)
        ' Each check runs only while no message is set, so the first failure is the one reported.
        ' The employee code in session is trimmed and compared without regard to case.
        If objError.Message = "" AndAlso StrComp(Trim(Session("EmployeeCode")), dt.Rows(0)("EmployeeCode"), CompareMethod.Text) <> 0 Then objError.Message = "Comp Off not found."
        If objError.Message = "" AndAlso dt.Rows(0)("Status") <> "Pending" Then objError.Message = "Only a pending comp off can be deleted."
        If objError.Message = "" Then eBioServerLibrary.Manage.CompOffManagement.DeleteCompOff(id, objError)

        ' After a successful delete the button is hidden so it cannot be clicked a second time.
        If objError.Message <> "" Then
            lblError.Text = objError.Message
        Else
            lblSuccess.Text = "Comp Off Deleted Successfully. "
            btnDelete.Visible = False
        End If
    End Sub

    Protected Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Status and Year are passed back from this page's query string, so the list reopens with
        ' the filters it had; missing values become empty parameters.
        Response.Redirect("Main.aspx?Page=CompOffs&Status=" & Request.QueryString("Status") & "&Year=" & Request.QueryString("Year"))
    End Sub
End Class
