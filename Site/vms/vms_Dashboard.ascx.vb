' Shows one day's visitor log entries for the location held in session as HTML table rows with
' Edit links, together with IN and non-IN counts. On first load, the date dropdowns are set to
' today and then overridden by any Day, Month and Year query values. PopulateVisitorLogs runs on
' every load, first request or postback, after those values are settled. Each button redirects to
' Main.aspx with the selected date in the query string, so the date and the Dir filter travel
' between requests by URL rather than by postback state.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports System.Data
Imports eBioServerLibrary.Utilities

Public Class vms_Dashboard
    Inherits System.Web.UI.UserControl

    Protected WithEvents ddlDays As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlMonths As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlYears As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents BtnGo As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnAdd As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnINHidden As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ltlIN As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents btnOUTHidden As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ltlOUT As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlListTitle As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlVisitorLogSummarry As Global.System.Web.UI.WebControls.Literal

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If IsPostBack = False Then

            ltlIN.Text = "0"
            ltlOUT.Text = "0"

            ' Month and day are padded to two digits (March becomes "03"), presumably so they
            ' match the values of the month and day list items.
            Dim tYear As Integer = Now.Year
            Dim tMonth As String = CStr(Now.Month)
            Dim tDay As String = CStr(Now.Day)
            If Now.Month < 10 Then
                tMonth = "0" + tMonth
            End If
            If Now.Day < 10 Then
                tDay = "0" + tDay
            End If
            ' The years tYear-1 to tYear+1 are offered, plus any other year given in the query.
            ddlYears.Items.Add(New ListItem(CStr(tYear - 1), CStr(tYear - 1)))
            ddlYears.Items.Add(New ListItem(CStr(tYear), CStr(tYear)))
            ddlYears.Items.Add(New ListItem(CStr(tYear + 1), CStr(tYear + 1)))
            ddlYears.SelectedValue = CStr(tYear)
            ddlMonths.SelectedValue = tMonth
            ddlDays.SelectedValue = tDay

            If Request.QueryString("Day") IsNot Nothing Then
                ddlDays.SelectedValue = Request.QueryString("Day")
            End If
            If Request.QueryString("Month") IsNot Nothing Then
                ddlMonths.SelectedValue = Request.QueryString("Month")
            End If
            ' A year outside the three offered is added as an item first, so the selected value
            ' always has a matching entry.
            If Request.QueryString("Year") IsNot Nothing Then
                If ddlYears.Items.FindByValue(Request.QueryString("Year")) Is Nothing Then
                    ddlYears.Items.Add(New ListItem(Request.QueryString("Year"), Request.QueryString("Year")))
                End If
                ddlYears.SelectedValue = Request.QueryString("Year")
            End If
        End If
        PopulateVisitorLogs()


    End Sub
    ''' <summary>
    ''' Clears the output literals, builds the date from the three dropdowns, fetches that day's
    ''' logs and appends one row per matching log; the counts include every fetched row, even those
    ''' hidden by the Dir filter.
    ''' </summary>
    Public Sub PopulateVisitorLogs()
        Dim tIn As Integer = 0
        Dim tOut As Integer = 0
        Dim selectedDate As Date
        Dim dt As DataTable
        Dim errObj As ErrorObj

        ltlVisitorLogSummarry.Text = ""
        lblError.Text = ""
        ltlListTitle.Text = ""

        ' Current Page.

        Dim currentPageName As String = ""
        If (Request.QueryString("Dir") IsNot Nothing) Then


            ' Dir is kept URL-encoded for reuse in the Edit links, while the title shows it
            ' HTML-encoded.
            currentPageName = "Dir=" & Server.UrlEncode(Request.QueryString("Dir")) + "&"
            ltlListTitle.Text = Server.HtmlEncode(Request.QueryString("Dir"))
        End If



        Try
            ' An impossible date such as 2023-02-30 makes CDate throw, so the list stays empty and
            ' "Invalid Date" is shown. ltlIN and ltlOUT are not reset on this path.
            selectedDate = CDate(ddlYears.SelectedValue & "-" & ddlMonths.SelectedValue & "-" & ddlDays.SelectedValue)
        Catch ex As Exception
            lblError.Text = "Invalid Date"
            Exit Sub
        End Try


        errObj = New ErrorObj
        dt = New DataTable
        Dim locationId As String = CStr(Session("VisitorDeskLocationId"))
        Dim name As String = ""
        Dim contact As String = ""

        ' The range runs from the selected day to the next day, both written as invariant
        ' yyyy-MM-dd (2024-05-31 gives 2024-05-31 to 2024-06-01). Name and contact are passed as
        ' empty strings.
        VisitorLogsManagement.GetVisitorLogs(dt, locationId, name, contact, selectedDate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture), selectedDate.AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture), "", errObj)

        For Each currentRow As Object In dt.Rows
            ' The row id and the current session id are joined and passed through
            ' URLEncodeDecode.Encode before being placed in the Edit link.
            Dim tmp As String = "Id=" & URLEncodeDecode.Encode(CStr("id=" & currentRow("Id") & "&sessionid=" + Session.SessionID))
            ' Any status other than exactly "IN" is counted as out.
            If currentRow("Status").ToString() = "IN" Then
                tIn += 1
            Else
                tOut += 1
            End If
            Dim currenttab As String = ""

            If Request.QueryString("Dir") IsNot Nothing Then
                currenttab = Request.QueryString("Dir").ToString().ToLower()
            End If

            ' With no Dir, every row is listed; otherwise only rows whose status matches Dir,
            ' ignoring case ("in" matches "IN").
            If currenttab = "" Or currenttab = currentRow("Status").ToString().ToLower() Then
                Dim str2 As String = "<tr>"
                str2 += "<td>" + Server.HtmlEncode(currentRow("Status").ToString()) + "</td>"
                str2 += "<td>" + Server.HtmlEncode(currentRow("Name").ToString()) + "</td>"
                str2 += "<td>" + Server.HtmlEncode(currentRow("ContactNumber").ToString()) + "</td>"
                str2 += "<td>" + Server.HtmlEncode(currentRow("ToMeet").ToString()) + "</td>"
                ' The whole href is HtmlEncoded, so "&" is written as "&amp;" and the browser
                ' decodes it back.
                str2 += "<td><a  class='card-link' href='" + Server.HtmlEncode("?Page=AddEditLog&cmd=Edit&" & currentPageName & "&Day=" & ddlDays.SelectedValue & "&Month=" & ddlMonths.SelectedValue & "&Year=" & ddlYears.SelectedValue & "&" & tmp) + "' style='display:inline-block;'>Edit</a></td>"
                str2 += "</tr>"
                ltlVisitorLogSummarry.Text += str2
            End If
        Next
        ltlIN.Text = CStr(tIn)
        ltlOUT.Text = CStr(tOut)
    End Sub

    Protected Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim currentPageName As String = ""
        If (Request.QueryString("Dir") IsNot Nothing) Then
            currentPageName = "Dir=" & Server.UrlEncode(Request.QueryString("Dir")) + "&"

        End If
        ' Passes along the Dir filter and the selected date, so the add page gets the dashboard's
        ' current view.
        Response.Redirect("Main.aspx?Page=AddEditLog&" & currentPageName & "&Day=" & ddlDays.SelectedValue & "&Month=" & ddlMonths.SelectedValue & "&Year=" & ddlYears.SelectedValue)
    End Sub

    Protected Sub btnINHidden_Click(sender As Object, e As EventArgs) Handles btnINHidden.Click
        ' Shows only IN rows for the selected date.
        Response.Redirect("Main.aspx?Page=Dashboard&Dir=IN&Day=" & ddlDays.SelectedValue & "&Month=" & ddlMonths.SelectedValue & "&Year=" & ddlYears.SelectedValue)
    End Sub

    Protected Sub btnOUTHidden_Click(sender As Object, e As EventArgs) Handles btnOUTHidden.Click
        ' Shows only OUT rows for the selected date.
        Response.Redirect("Main.aspx?Page=Dashboard&Dir=OUT&Day=" & ddlDays.SelectedValue & "&Month=" & ddlMonths.SelectedValue & "&Year=" & ddlYears.SelectedValue)
    End Sub

    Protected Sub BtnGo_Click(sender As Object, e As EventArgs) Handles BtnGo.Click
        ' Leaves Dir out, so the reloaded dashboard lists every status for the chosen date.
        Response.Redirect("Main.aspx?Page=Dashboard" & "&Day=" & ddlDays.SelectedValue & "&Month=" & ddlMonths.SelectedValue & "&Year=" & ddlYears.SelectedValue)
    End Sub
End Class
