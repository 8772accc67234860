Namespace Data.Master
    ''' <summary>One visit as a visitor desk records it.</summary>
    Public Class VisitorLog
        Public Property Id As String = ""
        Public Property LocationId As String = "0"
        Public Property VisitorDeskId As String = "0"
        ''' <summary>"0" = no card.</summary>
        Public Property VisitorCardId As String = "0"
        Public Property Name As String = ""
        Public Property Company As String = ""
        Public Property Designation As String = ""
        Public Property ContactNumber As String = ""
        Public Property Email As String = ""
        Public Property Purpose As String = ""
        ''' <summary>Code of the employee the visitor meets.</summary>
        Public Property ToMeetCode As String = ""
        Public Property Remarks As String = ""
        ''' <summary>"IN" or "OUT".</summary>
        Public Property Status As String = ""
        ''' <summary>"yyyy-MM-dd HH:mm".</summary>
        Public Property InDate As String = ""
        Public Property OutDate As String = ""
        ''' <summary>The photo as a data URL.</summary>
        Public Property Photo As String = ""
    End Class
End Namespace
