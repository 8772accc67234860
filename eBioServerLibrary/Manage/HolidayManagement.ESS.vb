Imports eBioServerLibrary.Data.Common

Namespace Manage
    Partial Public Class HolidayManagement

        ''' <summary>
        ''' The holidays of Year at location LocationId and those of every location: Date (a date),
        ''' Name, by date. dt has the columns even on an error.
        ''' </summary>
        Public Shared Sub GetEmployeeHolidays(ByRef dt As DataTable, LocationId As String, Year As String, ByRef err As ErrorObj)
            Try
                DatabaseConnection.Fill(dt, "SELECT h.`Date`, h.Name FROM holidays h WHERE YEAR(h.`Date`) = @p0 AND (h.LocationId = 0 OR h.LocationId = @p1) ORDER BY h.`Date`, h.Name",
                    If(Year, ""), RecordId(LocationId))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, "Date,Name")
        End Sub
    End Class
End Namespace
