Namespace Data.Admin
    ''' <summary>
    ''' The permission names of a user. The pages use User.PermissionList both as the stored text
    ''' ("Name1,Name2,...": assigned from and written back as a String) and as a List(Of String)
    ''' (PermissionList.Contains(name)); this list converts from and to that text.
    ''' </summary>
    Public Class PermissionNames
        Inherits List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(Text As String)
            For Each name As String In If(Text, "").Split(","c)
                If name.Trim() <> "" Then Add(name.Trim())
            Next
        End Sub

        ''' <summary>The names joined by commas, as the users table stores them.</summary>
        Public Overrides Function ToString() As String
            Return String.Join(",", ToArray())
        End Function

        Public Shared Narrowing Operator CType(Text As String) As PermissionNames
            Return New PermissionNames(Text)
        End Operator

        Public Shared Widening Operator CType(Names As PermissionNames) As String
            If Names Is Nothing Then Return Nothing
            Return Names.ToString()
        End Operator
    End Class
End Namespace
