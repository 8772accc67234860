Namespace Data.Master
    ''' <summary>A member (a person enrolled on the devices who is not an employee) as Manage/Members.aspx saves it.</summary>
    Public Class Member
        ''' <summary>"0" for a new member.</summary>
        Public Property MemberId As String = "0"
        Public Property MemberCode As String = ""
        Public Property MemberName As String = ""
        ''' <summary>Code of the member's location.</summary>
        Public Property Location As String = ""
        ''' <summary>"Normal User" or "Admin User".</summary>
        Public Property Role As String = "Normal User"
        ''' <summary>Id of a verification type.</summary>
        Public Property VerificationType As String = "0"
        ''' <summary>Dates as typed; checked on save.</summary>
        Public Property ExpiryFrom As String = "2000-01-01"
        Public Property ExpiryTo As String = "3000-01-01"
        Public Property GroupId As String = "1"
        ''' <summary>Password for the device keypad; "" keeps the stored one.</summary>
        Public Property MemberDevicePassword As String = ""
        Public Property MemberRFIDNumber As String = ""
    End Class
End Namespace
