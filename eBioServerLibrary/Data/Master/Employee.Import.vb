Namespace Data.Master
    Partial Public Class Employee

        ''' <summary>
        ''' The code of the verification type with this name (as Employeelist_AccessControl.csv writes
        ''' it); "0" (device default) when empty; a code given as a number stays; other text is
        ''' returned unchanged, so that the save reports it.
        ''' </summary>
        Public Function GetVeriFicationType(VerificationTypeName As String) As String
            Dim name As String = If(VerificationTypeName, "").Trim()
            If name = "" Then Return "0"
            Dim id As Object = DatabaseConnection.Scalar("SELECT Id FROM verificationtypes WHERE Name = @p0", name)
            If id IsNot Nothing Then Return id.ToString()
            Return name
        End Function
    End Class
End Namespace
