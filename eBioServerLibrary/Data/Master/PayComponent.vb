Namespace Data.Master
    ''' <summary>A pay component: an Addition or a Deduction that salary structures and payslips carry a value for.</summary>
    Public Class PayComponent
        ''' <summary>0 for a new component.</summary>
        Public Property Id As Integer
        Public Property Name As String = ""
        ''' <summary>"Addition" or "Deduction".</summary>
        Public Property Type As String = ""
        ''' <summary>Whole number as typed; "" counts as 0.</summary>
        Public Property SortOrder As String = ""
    End Class
End Namespace
