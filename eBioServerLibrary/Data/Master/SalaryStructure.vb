Namespace Data.Master
    ''' <summary>An employee's salary structure from its effective date on; its component values live apart.</summary>
    Public Class SalaryStructure
        ''' <summary>0 for a new structure.</summary>
        Public Property Id As Integer
        ''' <summary>"yyyy-MM-dd".</summary>
        Public Property EffectiveDate As String = ""
        Public Property EmployeeCode As String = ""
        Public Property Remarks As String = ""
    End Class
End Namespace
