Namespace Data.Master
    ''' <summary>An out-duty day of an employee. Dates are "yyyy-MM-dd".</summary>
    Public Class OutDuty
        ''' <summary>"0" or "" for a new out-duty.</summary>
        Public Property Id As String = "0"
        Public Property EmployeeCode As String = ""
        Public Property OutDutyDate As String = ""
        ''' <summary>Free text.</summary>
        Public Property Duration As String = ""
        ''' <summary>"Pending", "Approved" or "Rejected".</summary>
        Public Property Status As String = ""
        ''' <summary>"" = today when added, unchanged when updated.</summary>
        Public Property AppliedDate As String = ""
        Public Property ApprovedByCode As String = ""
        Public Property ApprovedDate As String = ""
        Public Property Remarks As String = ""
    End Class
End Namespace
