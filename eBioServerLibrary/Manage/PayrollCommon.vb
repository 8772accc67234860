Imports System.Globalization

Namespace Manage
    ''' <summary>
    ''' What payslips and salary structures share: a text column per pay component (named by the
    ''' component's Id) and the GrossSalary and NetSalary that follow from those values (additions
    ''' summed; net = gross less the deductions). Values are text, as the CSV exports join them.
    ''' </summary>
    Friend Module PayrollCommon

        ''' <summary>The number a component value stands for: the text before "|", 0 when empty or not a number.</summary>
        Friend Function PayAmount(value As Object) As Decimal
            Dim amount As Decimal
            If value Is Nothing OrElse IsDBNull(value) Then Return 0
            Decimal.TryParse(value.ToString().Split("|"c)(0).Trim(), NumberStyles.Number, CultureInfo.InvariantCulture, amount)
            Return amount
        End Function

        ''' <summary>
        ''' Adds to dt a String column per pay component and GrossSalary, NetSalary; fills each row
        ''' (matched on keyColumn) from values, whose rows hold Key, PayComponentId and Value.
        ''' </summary>
        Friend Sub AddComponentColumns(dt As DataTable, keyColumn As String, values As DataTable)
            Dim components As New DataTable()
            DatabaseConnection.Fill(components, "SELECT CAST(Id AS CHAR) AS Id, Type FROM paycomponents")
            Dim types As New Dictionary(Of String, String)
            For Each c As DataRow In components.Rows
                types(c("Id").ToString()) = c("Type").ToString()
                If Not dt.Columns.Contains(c("Id").ToString()) Then dt.Columns.Add(c("Id").ToString(), GetType(String))
            Next
            For Each name As String In {"GrossSalary", "NetSalary"}
                If Not dt.Columns.Contains(name) Then dt.Columns.Add(name, GetType(String))
            Next
            Dim byKey As New Dictionary(Of String, List(Of DataRow))
            For Each v As DataRow In values.Rows
                Dim key As String = v("Key").ToString()
                If Not byKey.ContainsKey(key) Then byKey(key) = New List(Of DataRow)
                byKey(key).Add(v)
            Next
            For Each row As DataRow In dt.Rows
                Dim additions As Decimal = 0, deductions As Decimal = 0
                Dim rowValues As List(Of DataRow) = Nothing
                If byKey.TryGetValue(row(keyColumn).ToString(), rowValues) Then
                    For Each v As DataRow In rowValues
                        Dim id As String = v("PayComponentId").ToString()
                        If IsDBNull(v("Value")) OrElse Not types.ContainsKey(id) Then Continue For
                        row(id) = v("Value").ToString()
                        If types(id) = "Addition" Then additions += PayAmount(v("Value")) Else deductions += PayAmount(v("Value"))
                    Next
                End If
                row("GrossSalary") = additions.ToString(CultureInfo.InvariantCulture)
                row("NetSalary") = (additions - deductions).ToString(CultureInfo.InvariantCulture)
            Next
        End Sub
    End Module
End Namespace
