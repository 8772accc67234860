Imports eBioServerLibrary
Imports eBioServerLibrary.Manage

''' <summary>
''' Builds an HTML payslip table for one employee and pay cycle. It lists every non-zero pay
''' component, then gross and net salary.
''' </summary>
Public Class ess_payslipsdetails
    Inherits System.Web.UI.UserControl

    Protected WithEvents ltlPayCycle As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents BtnGo As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ltlRows As Global.System.Web.UI.WebControls.Literal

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

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' Applies the same session-id check as the other pages: a mismatch redirects to
            ' Default.aspx.
            Dim sessionid As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid")
            If sessionid <> Session.SessionID Then
                Response.Redirect("Default.aspx")
            End If
            Dim Id As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
            Dim PayCycleId As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "PayCycleId")
            Dim PayCycle As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "PayCycle")
            ' Spaces become "&nbsp;" so the cycle name stays on one line. The rest of the text is
            ' written to the literal unencoded.
            ltlPayCycle.Text = PayCycle.Replace(" ", "&nbsp;")
            Dim Err As New Data.Common.ErrorObj

            Dim dtPay As New DataTable
            Dim dtPayComp As New DataTable
            Dim dtAllow As New DataTable
            Dim Remarks As String = ""

            ' Gets the pay component list in ascending order. Each component's Id names a column
            ' in the payslip row loaded next.
            Manage.PayComponentManagement.GetPayComponents(dtPay, Err, " asc")
            PayCycleManagement.GetPayslipDetailsbyId(Id, PayCycleId, dtPayComp, dtAllow, Remarks, Err)

            For Each p In dtPay.Rows
                ' A null cell counts as "0". A cell may hold "amount|remark", e.g.
                ' "1500|Overtime", which renders the component name followed by " (Overtime)" and
                ' the amount 1500. Only an empty string or the exact text "0" skips the component.
                Dim v As String = IIf(IsDBNull(dtPayComp.Rows(0)(p("Id").ToString)), "0", dtPayComp.Rows(0)(p("Id").ToString))
                If v <> "" And v <> "0" Then
                    Dim sRemarks As String = ""
                    If v.Contains("|") Then
                        ' The remark part is shown only when it is non-blank after trimming.
                        If v.Split("|"c)(1) <> "" And v.Split("|"c)(1).Trim <> "" Then
                            sRemarks = " (" & v.Split("|"c)(1) & ")"
                        End If
                    End If
                    Dim row As String = "<tr>"
                    row += "<td style='text-align:left;'>" & p("Name").Replace(" ", "&nbsp;") & sRemarks & "</td>"
                    row += "<td>" & p("Type") & "</td>"
                    row += "<td>" & v.Split("|"c)(0) & "</td>"

                    ltlRows.Text += row
                End If
            Next

            ' Gross and net salary are appended after all component rows, with an empty Type cell.
            ltlRows.Text += "<tr><td style='text-align:left;'>Gross Salary</td><td></td><td>" & dtPayComp.Rows(0)("GrossSalary") & "</td>"
            ltlRows.Text += "<tr><td style='text-align:left;'>Net Salary</td><td></td><td>" & dtPayComp.Rows(0)("NetSalary") & "</td>"

        End If
    End Sub

    ''' <summary>
    ''' Returns to the payslip list and passes the incoming "Year" query value through.
    ''' </summary>
    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        Response.Redirect("Main.aspx?Page=payslips&Year=" & Request.QueryString("Year"))
    End Sub
End Class
