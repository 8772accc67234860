Namespace Data.Master
    ''' <summary>The days of one leave type an employee is allowed in one year (Utilities/ImportLeaveLimits.aspx).</summary>
    Public Class EmployeeLeaveLimit
        Public Property EmployeeId As String = ""
        Public Property LeaveTypeId As String = ""
        Public Property Year As String = ""
        ''' <summary>Whole or half days, e.g. "12" or "2.5".</summary>
        Public Property AllowedLimit As String = "0"
    End Class
End Namespace
