Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Pay components (additions and deductions) that salary structures and payslips carry values for.</summary>
    Partial Public Class PayComponentManagement

        ''' <summary>
        ''' Fills dt with Id, Name, Type, SortOrder (all text; Id names the component's column in
        ''' payslip and salary-structure tables) by SortOrder in SortOrder (" asc"/" desc"), then Name.
        ''' dt has the columns even on an error.
        ''' </summary>
        Public Shared Sub GetPayComponents(ByRef dt As DataTable, ByRef err As ErrorObj, SortOrder As String)
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(Id AS CHAR) AS Id, Name, Type, CAST(SortOrder AS CHAR) AS SortOrder FROM paycomponents ORDER BY paycomponents.SortOrder" &
                    SortDirection(SortOrder) & ", Name")
            Catch ex As Exception
                err.Message = ex.Message
                EnsureColumns(dt, "Id,Name,Type,SortOrder")
            End Try
        End Sub

        ''' <summary>Adds the component when Id is 0, else updates it.</summary>
        Public Shared Sub AddUpdatePayComponents(PayComponent As Data.Master.PayComponent, ByRef err As ErrorObj)
            Try
                Dim name As String = If(PayComponent.Name, "").Trim()
                Dim sortText As String = If(PayComponent.SortOrder, "").Trim()
                Dim sortOrder As Integer
                If name = "" Then
                    err.Message = "Please enter the Pay Component Name."
                ElseIf PayComponent.Type <> "Addition" AndAlso PayComponent.Type <> "Deduction" Then
                    err.Message = "Please select the Type."
                ElseIf sortText <> "" AndAlso Not Integer.TryParse(sortText, sortOrder) Then
                    err.Message = "Invalid Sort Order."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM paycomponents WHERE Name = @p0 AND Id <> @p1", name, PayComponent.Id)) > 0 Then
                    err.Message = "Pay Component " & name & " already exists."
                ElseIf PayComponent.Id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO paycomponents (Name, Type, SortOrder) VALUES (@p0, @p1, @p2)", name, PayComponent.Type, sortOrder)
                ElseIf DatabaseConnection.Execute("UPDATE paycomponents SET Name = @p0, Type = @p1, SortOrder = @p2 WHERE Id = @p3", name, PayComponent.Type, sortOrder, PayComponent.Id) = 0 _
                    AndAlso CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM paycomponents WHERE Id = @p0", PayComponent.Id)) = 0 Then
                    err.Message = "Pay Component not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Deletes the component with its values in salary structures and payslips.</summary>
        Public Shared Sub DeletePayComponent(Id As Integer, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM paycomponents WHERE Id = @p0", Id) = 0 Then
                    err.Message = "Pay Component not found."
                    Exit Sub
                End If
                DatabaseConnection.Execute("DELETE FROM salarystructurecomponents WHERE PayComponentId = @p0", Id)
                DatabaseConnection.Execute("DELETE FROM payslipcomponents WHERE PayComponentId = @p0", Id)
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
