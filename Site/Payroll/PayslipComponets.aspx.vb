Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports eBioServerLibrary.Utilities
Imports Obout.Grid
Imports eBioServerLibrary.Data.Common

Partial Class Payroll_PayslipComponets
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The session-token check and Edit-column permission run on every request. The grid is built
    ''' only on the first load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            If Not Session("AuthToken").ToString().Equals(Request.Cookies("AuthToken").Value) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If

        CheckPermission()

        If Not IsPostBack Then

            Dim lstrPayCycleId As String
            ' The "Id" query parameter is itself an encoded query string. Each value here is
            ' decoded and read from it by key.
            lstrPayCycleId = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "PayCycleId")
            Dim lstrYear As String
            lstrYear = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Year")
            Dim lstrLocation As String
            lstrLocation = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Location")

            Dim lstrPyslipId As String
            lstrPyslipId = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Id")

            Dim lErrObj As New ErrorObj
            Dim lPayComponents As New DataTable
            Dim lDtSCComponents As New DataTable
            Dim lDtPayslipComponents As New DataTable

            Dim lSCDesc As String = ""
            eBioServerLibrary.Manage.PayComponentManagement.GetPayComponents(lPayComponents, lErrObj, " asc")
            ' Fills two single-row tables whose columns are named by pay component Id, plus a
            ' status text in lSCDesc.
            eBioServerLibrary.Manage.PayCycleManagement.GetPayslipDetailsbyId(lstrPyslipId, lstrPayCycleId, lDtSCComponents, lDtPayslipComponents, lSCDesc, lErrObj)

            ' Adds three string columns so each component row can carry its payslip values
            ' alongside its definition.
            lPayComponents.Columns.Add("OriginalValue", GetType(String))
            lPayComponents.Columns.Add("FinalValue", GetType(String))
            lPayComponents.Columns.Add("Remarks", GetType(String))


            For Each row In lPayComponents.Rows
                If lDtPayslipComponents.Rows.Count > 0 Then
                    ' Looks up the column named after this component's Id. For component Id 5 it
                    ' reads column "5" of the first payslip row, with DBNull becoming "0".
                    row("OriginalValue") = IIf(IsDBNull(lDtPayslipComponents.Rows(0)(row("Id").ToString)), "0", lDtPayslipComponents.Rows(0)(row("Id").ToString))
                Else

                    row("OriginalValue") = "0"
                End If
                row("FinalValue") = "0"

                ' A stored value such as "1200|Bonus" splits into FinalValue "1200" and Remarks
                ' "Bonus". A missing table, a DBNull or a value without "|" yields one element.
                ' Index 1 then throws and the exception is swallowed, so FinalValue is set while
                ' Remarks stays empty.
                Dim lstRemainingData = If(lDtSCComponents.Rows.Count = 0 OrElse IsDBNull(lDtSCComponents.Rows(0)(row("Id").ToString)), "0", lDtSCComponents.Rows(0)(row("Id").ToString)).ToString.Split("|")
                Try

                    row("FinalValue") = lstRemainingData(0)
                    row("Remarks") = lstRemainingData(1)
                Catch ex As Exception

                End Try

            Next

            ' A "Freezed" status hides the Edit column, so frozen payslips cannot be changed from
            ' this grid.
            If lSCDesc = "Freezed" Then
                Dim i As Integer = 0
                Do While i < Dg_List.Columns.Count
                    If Dg_List.Columns(i).HeaderText = "Edit" Then
                        Dg_List.Columns(i).HeaderText = ""
                        Dg_List.Columns(i).Visible = False
                        Exit Do
                    End If
                    i += 1
                Loop
            End If

            ' The check comes after the column hiding, so an error from either load still leaves
            ' the grid unbound.
            If lErrObj.Message <> "" Then
                Exit Sub
            End If

            Dg_List.DataSource = lPayComponents
            Dg_List.DataBind()

        End If
    End Sub

    ''' <summary>
    ''' Only the Edit column depends on permission here, and no view permission is required.
    ''' </summary>
    Sub CheckPermission()

        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditPayslips") Then
            Dim i As Integer = 0
            Do While i < Dg_List.Columns.Count
                If Dg_List.Columns(i).HeaderText = "Edit" Then
                    Dg_List.Columns(i).HeaderText = ""
                    Dg_List.Columns(i).Visible = False
                    Exit Do
                End If
                i += 1
            Loop
        End If
    End Sub

    Protected Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Dim lstrPayCycleId As String
        lstrPayCycleId = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "PayCycleId")
        Dim lstrYear As String
        lstrYear = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Year")
        Dim lstrLocation As String
        lstrLocation = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Location")
        Dim lstrPayCycleName As String
        lstrPayCycleName = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "PayCycleName")

        ' Rebuilds the Payslips page link. Name, Id and Year go inside a newly encoded "Id"
        ' parameter, while Location is appended as its own plain parameter.
        Dim lstr As String = URLEncodeDecode.Encode("Name=" & lstrPayCycleName & "&Id=" & lstrPayCycleId & "&Year=" & lstrYear)
        Response.Redirect("Payslips.aspx?Id=" & lstr & "&Location=" & lstrLocation)
    End Sub

    ''' <summary>
    ''' Saves one component's final value and remarks for the current payslip, reporting the result
    ''' through the record's "Error" field.
    ''' </summary>
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)

        If Not CType(Session("LoginUser"), eBioServerLibrary.Data.Admin.User).PermissionList.Contains("EditPayslips") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If

        Dim lstrId As String
        lstrId = Hdn_Id.Value

        ' When the text box is empty, the value stays at the Decimal default of 0.
        Dim lintFinalVale As Decimal

        Dim lstrRemarksValue As String

        lstrRemarksValue = txt_remarks.Text

        Try
            If txt_FinalValue.Text <> "" Then
                ' VB's implicit String-to-Decimal conversion throws on text such as "abc", and
                ' that is reported as "Invalid Final Value."
                lintFinalVale = txt_FinalValue.Text
            End If

        Catch ex As Exception
            e.Record("Error") = "Invalid Final Value."
            Exit Sub
        End Try


        Dim lstrPayCycle As String
        ' The same "Id" key that Page_Load reads as the payslip id is passed here as the first
        ' argument.
        lstrPayCycle = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Id")

        Dim lstrResult As String

        lstrResult = eBioServerLibrary.Manage.PayCycleManagement.UpdatePayslipComponent(lstrPayCycle, lstrId, lintFinalVale, lstrRemarksValue)

        ' A non-empty return string is an error message and is shown instead of the success text.
        If lstrResult <> "" Then
            e.Record("Error") = lstrResult
            Exit Sub
        End If

        e.Record("Error") = "Updated Successfully. "

    End Sub


End Class
