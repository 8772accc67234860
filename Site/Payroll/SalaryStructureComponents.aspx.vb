Imports System.Data
Imports System.Data.SqlClient
Imports Obout.Grid
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities

Partial Class Payroll_SalaryStructureComponents
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rebuilds the structure-list URL from the Location and Year keys packed inside the encoded Id
    ''' query value, so the list reopens on the same filter.
    ''' </summary>
    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim LocCode As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Location")
        Dim StructureYear As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Year")
        Response.Redirect("SalaryStructures.aspx?Location=" + LocCode + "&Year=" + StructureYear)
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The Id query value is decoded first, then its own Id key gives the salary structure to
        ' show.
        Dim SalId As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Id")
        Dim Err As ErrorObj = New ErrorObj()
        Dim Components As DataTable = New DataTable()

        Dim SalStrcDetails As DataTable = New DataTable()

        PayComponentManagement.GetPayComponents(Components, Err, " asc")
        SalaryStructureManagement.GetSalaryStructureDetailsbyId(SalId, SalStrcDetails, Err)
        ' If either call reports an error or no structure row exists, the grid is left unbound.
        If Err.Message <> "" OrElse SalStrcDetails.Rows.Count = 0 Then
            Return
        End If

        Components.Columns.Add("Value", GetType(String))
        ' Row 0 of the structure details holds one column per component, named by component Id, so
        ' component Id 5 reads column "5".
        For Each row As Object In Components.Rows
            row("Value") = SalStrcDetails.Rows(0)(row("Id").ToString)
        Next

        Dg_List.DataSource = Components
        Dg_List.DataBind()
    End Sub

    Sub InsertRecord(ByVal sender As Object, ByVal e As GridRecordEventArgs)
        Dim SalId As String = URLEncodeDecode.GetQueryString(URLEncodeDecode.Decode(Request.QueryString("Id")), "Id")
        Dim Err As ErrorObj = New ErrorObj()

        ' An empty value skips the numeric check and is still sent to the update.
        If txt_Value.Text <> "" Then
            Dim result As Integer
            Try
                ' Late-bound conversion to Integer: text like "abc" throws and is reported instead
                ' of saved.
                result = txt_Value.Text
            Catch ex As Exception
                e.Record.Item("Error") = "Invalid Value."
                Return
            End Try
        End If

        SalaryStructureManagement.UpdateSalaryStructureComponent(SalId, Hdn_Id.Value, txt_Value.Text, Err)
        If Err.Message <> "" Then
            ' Results go back through the record's Error field, not by rebinding the grid.
            e.Record.Item("Error") = Err.Message
            Return
        End If
        e.Record.Item("Error") = "Updated Successfully. "
    End Sub

End Class
