Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Members: people enrolled on the devices by code, card and verification, kept apart from the employees.</summary>
    Partial Public Class MemberManagement

        ''' <summary>
        ''' These are the columns of the members query in SELECT order. They are added as untyped
        ''' columns only when the query fails before the table has any columns.
        ''' </summary>
        Private Const MemberColumns As String = "MemberId,MemberCode,MemberName,Location,Role,MemberRFIDNumber,VerificationType,VerificationTypeName,ExpiryFrom,ExpiryTo,GroupId"

        ''' <summary>
        ''' The members of the user's locations (UserLocation: comma list of Codes, "" = all), by
        ''' MemberCode in SortOrder; dates as "yyyy-MM-dd". On an error dv holds the columns without rows.
        ''' </summary>
        Public Shared Sub GetMemberDetailsWithFilterExperession(ByRef dv As DataView, UserLocation As String, ByRef err As ErrorObj, SortOrder As String)
            Dim dt As New DataTable()
            Try
                ' Ids and VerificationType come back as text. The member's own Location text is
                ' matched against the comma list, and an empty list makes the test true for every
                ' member. The LEFT JOIN keeps a member whose VerificationType matches no row,
                ' giving it an empty VerificationTypeName.
                DatabaseConnection.Fill(dt, "SELECT CAST(m.MemberId AS CHAR) AS MemberId, m.MemberCode, m.MemberName, m.Location, m.Role, m.MemberRFIDNumber, " &
                    "CAST(m.VerificationType AS CHAR) AS VerificationType, IFNULL(v.Name, '') AS VerificationTypeName, DATE_FORMAT(m.ExpiryFrom, '%Y-%m-%d') AS ExpiryFrom, " &
                    "DATE_FORMAT(m.ExpiryTo, '%Y-%m-%d') AS ExpiryTo, m.GroupId FROM members m LEFT JOIN verificationtypes v ON v.Id = m.VerificationType " &
                    "WHERE @p0 = '' OR FIND_IN_SET(m.Location, @p0) ORDER BY m.MemberCode" & SortDirection(SortOrder), If(UserLocation, ""))
            Catch ex As Exception
                err.Message = ex.Message
                ' Columns already created by a partly finished Fill are kept. The full set is
                ' added only to a table that has no columns.
                If dt.Columns.Count = 0 Then
                    For Each name As String In MemberColumns.Split(","c)
                        dt.Columns.Add(name)
                    Next
                End If
            End Try
            ' The view is built in both outcomes, so dv is replaced on every call.
            dv = New DataView(dt)
        End Sub

        ''' <summary>Adds the member when MemberId is "0" or "", else updates it. CheckOnly validates without saving.</summary>
        Public Shared Sub AddUpdateMember(Member As Data.Master.Member, ByRef err As ErrorObj, CheckOnly As Boolean)
            Try
                ' A MemberId that is Nothing, empty or blank gives 0 and an insert. A non-numeric
                ' one makes CInt throw, and the exception text becomes the message.
                Dim id As Integer = If(Trim(Member.MemberId) = "", 0, CInt(Member.MemberId))
                Dim fromDate, toDate As Date
                ' In Visual Basic, comparing with "" is also true for Nothing, so a missing code
                ' or name fails here too.
                If Member.MemberCode = "" Then
                    err.Message = "Please enter the Member Code."
                ElseIf Member.MemberName = "" Then
                    err.Message = "Please enter the Member Name."
                ElseIf Not Date.TryParse(Member.ExpiryFrom, fromDate) OrElse Not Date.TryParse(Member.ExpiryTo, toDate) OrElse toDate < fromDate Then
                    err.Message = "Invalid Expiry Dates."
                ElseIf CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM members WHERE MemberCode = @p0 AND MemberId <> @p1", Member.MemberCode, id)) > 0 Then
                    err.Message = "Member Code " & Member.MemberCode & " already exists."
                ElseIf id <> 0 AndAlso CInt(DatabaseConnection.Scalar("SELECT COUNT(*) FROM members WHERE MemberId = @p0", id)) = 0 Then
                    err.Message = "Member not found."
                End If
                ' With CheckOnly the call ends after validation whether or not it passed, and
                ' err.Message alone tells the caller the outcome.
                If err.Message <> "" OrElse CheckOnly Then Exit Sub
                Dim verification As Integer
                ' When VerificationType is not a whole number, TryParse leaves 0, and that 0 is
                ' saved.
                Integer.TryParse(Member.VerificationType, verification)
                If id = 0 Then
                    DatabaseConnection.Execute("INSERT INTO members (MemberCode, MemberName, Location, Role, MemberRFIDNumber, VerificationType, ExpiryFrom, ExpiryTo, GroupId, MemberDevicePassword) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", Member.MemberCode, Member.MemberName, Member.Location, Member.Role,
                        If(Member.MemberRFIDNumber, ""), verification, fromDate, toDate, If(Member.GroupId, ""), If(Member.MemberDevicePassword, ""))
                Else
                    ' An empty password keeps the stored MemberDevicePassword, so editing other
                    ' fields does not clear it; any other value replaces it.
                    DatabaseConnection.Execute("UPDATE members SET MemberCode = @p0, MemberName = @p1, Location = @p2, Role = @p3, MemberRFIDNumber = @p4, VerificationType = @p5, " &
                        "ExpiryFrom = @p6, ExpiryTo = @p7, GroupId = @p8, MemberDevicePassword = IF(@p9 = '', MemberDevicePassword, @p9) WHERE MemberId = @p10",
                        Member.MemberCode, Member.MemberName, Member.Location, Member.Role, If(Member.MemberRFIDNumber, ""), verification, fromDate, toDate,
                        If(Member.GroupId, ""), If(Member.MemberDevicePassword, ""), id)
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>The code of the member with this id; "" and a message when there is none.</summary>
        Public Shared Function GetMemberCodeById(MemberId As String, ByRef err As ErrorObj) As String
            Try
                Dim code As Object = DatabaseConnection.Scalar("SELECT MemberCode FROM members WHERE MemberId = @p0", If(MemberId, "").Trim())
                ' A lookup that returns Nothing is reported as no member with this id.
                If code Is Nothing Then
                    err.Message = "Member not found."
                    Return ""
                End If
                Return code.ToString()
            Catch ex As Exception
                err.Message = ex.Message
                Return ""
            End Try
        End Function

        ''' <summary>Deletes the member with this code.</summary>
        Public Shared Sub DeleteMember(MemberCode As String, ByRef err As ErrorObj)
            Try
                If DatabaseConnection.Execute("DELETE FROM members WHERE MemberCode = @p0", If(MemberCode, "")) = 0 Then
                    ' A message already in err is kept, so this reports the missing member only
                    ' when nothing else was reported.
                    If err.Message = "" Then err.Message = "Member " & MemberCode & " not found."
                End If
            Catch ex As Exception
                ' An exception from the DELETE replaces any earlier message.
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
