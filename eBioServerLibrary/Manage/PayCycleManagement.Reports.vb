Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>The pay cycle the payslip report names.</summary>
    Partial Public Class PayCycleManagement

        ''' <summary>Fills dt with the pay cycle PayCycleId: Id, Name, FromDate, ToDate, PayDate (dates), Status.</summary>
        Public Shared Sub GetPayCycleDetailsById(ByRef dt As DataTable, PayCycleId As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT CAST(Id AS CHAR) AS Id, Name, FromDate, ToDate, PayDate, Status FROM paycycles WHERE Id = @p0", If(PayCycleId, "").Trim())
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Id,Name,FromDate,ToDate,PayDate,Status")
        End Sub
    End Class
End Namespace
