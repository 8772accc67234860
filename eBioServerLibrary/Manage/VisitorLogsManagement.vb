Imports System.Globalization
Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>Visits as the visitor desks record them.</summary>
    Public Class VisitorLogsManagement

        Private Const LogColumns As String = "Id,Status,Name,Company,Designation,ContactNumber,Email,Purpose,ToMeet,ToMeetCode,InDate,OutDate,Location,LocationId,VisitorDesk,VisitorCard,Remarks"

        Private Shared Function TryDate(text As String, formats As String(), ByRef value As Date) As Boolean
            Return Date.TryParseExact(If(text, "").Trim(), formats, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        ''' <summary>
        ''' Visits that came in from FromDate up to (not including) ToDate, both "yyyy-MM-dd", at
        ''' location LocationId ("0" or "" = all) within UserLocation (comma list of location Codes,
        ''' "" = all), with Status ("" = any), latest first: Id, Status, Name, Company, Designation,
        ''' ContactNumber, Email, Purpose, ToMeet ("code: name" of the employee met), ToMeetCode,
        ''' InDate, OutDate ("yyyy-MM-dd HH:mm"), Location (Code), LocationId, VisitorDesk (Name),
        ''' VisitorCard (Name), Remarks. dt holds the columns even on an error.
        ''' </summary>
        Public Shared Sub GetVisitorLogs(ByRef dt As DataTable, LocationId As String, UserLocation As String, UserId As String, FromDate As String, ToDate As String, Status As String, ByRef err As ErrorObj)
            Try
                Dim fromValue, toValue As Date
                If Not TryDate(FromDate, {"yyyy-MM-dd"}, fromValue) OrElse Not TryDate(ToDate, {"yyyy-MM-dd"}, toValue) Then
                    err.Message = "Invalid Dates"
                Else
                    DatabaseConnection.Fill(dt, "SELECT CAST(v.Id AS CHAR) AS Id, v.Status, v.Name, v.Company, v.Designation, v.ContactNumber, v.Email, v.Purpose, " &
                        "IF(e.EmployeeCode IS NULL, v.ToMeetCode, CONCAT(e.EmployeeCode, ': ', e.EmployeeName)) AS ToMeet, v.ToMeetCode, " &
                        "DATE_FORMAT(v.InDate, '%Y-%m-%d %H:%i') AS InDate, DATE_FORMAT(v.OutDate, '%Y-%m-%d %H:%i') AS OutDate, IFNULL(l.Code, '') AS Location, " &
                        "CAST(v.LocationId AS CHAR) AS LocationId, IFNULL(d.Name, '') AS VisitorDesk, IFNULL(c.Name, '') AS VisitorCard, v.Remarks " &
                        "FROM visitorlogs v LEFT JOIN locations l ON l.Id = v.LocationId LEFT JOIN visitordesks d ON d.Id = v.VisitorDeskId " &
                        "LEFT JOIN visitorcards c ON c.Id = v.VisitorCardId LEFT JOIN employees e ON e.EmployeeCode = v.ToMeetCode AND v.ToMeetCode <> '' " &
                        "WHERE v.InDate >= @p0 AND v.InDate < @p1 AND (@p2 IN ('0', '') OR v.LocationId = @p2) AND (@p3 = '' OR FIND_IN_SET(l.Code, @p3)) " &
                        "AND (@p4 = '' OR v.Status = @p4) ORDER BY v.InDate DESC, v.Id DESC",
                        fromValue, toValue, If(LocationId, "0"), If(UserLocation, ""), If(Status, ""))
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
            EnsureColumns(dt, LogColumns)
        End Sub

        ''' <summary>
        ''' One visit: Company, ContactNumber, Designation, Email, Name, Photo ("" when none),
        ''' Purpose, Remarks, Status, VisitorCardId ("0" when none or the card is gone), InDate,
        ''' OutDate (dates), EmployeeCode (the code of the person met, NULL when none), EmployeeName
        ''' ("" when that code is no employee's).
        ''' No row when the visit does not exist.
        ''' </summary>
        Public Shared Sub GetVisitorLogDetails(Id As String, ByRef dt As DataTable)
            Try
                DatabaseConnection.Fill(dt, "SELECT v.Company, v.ContactNumber, v.Designation, v.Email, v.Name, IFNULL(v.Photo, '') AS Photo, v.Purpose, v.Remarks, v.Status, " &
                    "CAST(IFNULL(c.Id, 0) AS CHAR) AS VisitorCardId, v.InDate, v.OutDate, NULLIF(v.ToMeetCode, '') AS EmployeeCode, IFNULL(e.EmployeeName, '') AS EmployeeName " &
                    "FROM visitorlogs v LEFT JOIN visitorcards c ON c.Id = v.VisitorCardId LEFT JOIN employees e ON e.EmployeeCode = v.ToMeetCode AND v.ToMeetCode <> '' " &
                    "WHERE v.Id = @p0", ParseId(Id))
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>The visit's photo (a data URL), or "" when there is none.</summary>
        Public Shared Function GetVisitorLogPhoto(Id As String) As String
            Try
                Return Convert.ToString(DatabaseConnection.Scalar("SELECT IFNULL(Photo, '') FROM visitorlogs WHERE Id = @p0", ParseId(Id)))
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>"" when the visit's fields can be stored, else the message; sets the parsed dates.</summary>
        Private Shared Function CheckLog(Log As Data.Master.VisitorLog, ByRef inDate As Date, ByRef outDate As Date) As String
            Dim formats As String() = {"yyyy-MM-dd HH:mm", "yyyy-M-d H:m"}
            If If(Log.Name, "").Trim() = "" Then Return "Please enter the Name."
            If Log.Status <> "IN" AndAlso Log.Status <> "OUT" Then Return "Please select the Status."
            If Not TryDate(Log.InDate, formats, inDate) Then Return "Invalid In Date."
            If Not TryDate(Log.OutDate, formats, outDate) Then Return "Invalid Out Date."
            If ParseId(Log.VisitorCardId) < 0 Then Return "Invalid Visitor Card."
            Return ""
        End Function

        ''' <summary>Records a visit at the desk and location the log names.</summary>
        Public Shared Sub AddVisitorLog(Log As Data.Master.VisitorLog, ByRef err As ErrorObj)
            Try
                Dim inDate, outDate As Date
                Dim message As String = CheckLog(Log, inDate, outDate)
                If message <> "" Then
                    err.Message = message
                Else
                    DatabaseConnection.Execute("INSERT INTO visitorlogs (LocationId, VisitorDeskId, VisitorCardId, Name, Company, Designation, ContactNumber, Email, Purpose, ToMeetCode, Remarks, Status, InDate, OutDate, Photo) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14)",
                        Math.Max(ParseId(Log.LocationId), 0), Math.Max(ParseId(Log.VisitorDeskId), 0), ParseId(Log.VisitorCardId), Log.Name.Trim(), If(Log.Company, ""), If(Log.Designation, ""),
                        If(Log.ContactNumber, ""), If(Log.Email, ""), If(Log.Purpose, ""), If(Log.ToMeetCode, "").Trim(), If(Log.Remarks, ""), Log.Status, inDate, outDate, If(Log.Photo, ""))
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>Updates the visit Log.Id names; its desk and location stay.</summary>
        Public Shared Sub UpdateVisitorLogById(Log As Data.Master.VisitorLog, ByRef err As ErrorObj)
            Try
                Dim inDate, outDate As Date
                Dim message As String = CheckLog(Log, inDate, outDate)
                If message <> "" Then
                    err.Message = message
                ElseIf DatabaseConnection.Execute("UPDATE visitorlogs SET VisitorCardId = @p0, Name = @p1, Company = @p2, Designation = @p3, ContactNumber = @p4, Email = @p5, Purpose = @p6, " &
                        "ToMeetCode = @p7, Remarks = @p8, Status = @p9, InDate = @p10, OutDate = @p11, Photo = @p12 WHERE Id = @p13",
                        ParseId(Log.VisitorCardId), Log.Name.Trim(), If(Log.Company, ""), If(Log.Designation, ""), If(Log.ContactNumber, ""), If(Log.Email, ""), If(Log.Purpose, ""),
                        If(Log.ToMeetCode, "").Trim(), If(Log.Remarks, ""), Log.Status, inDate, outDate, If(Log.Photo, ""), ParseId(Log.Id)) = 0 Then
                    err.Message = "Visitor Log not found."
                End If
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub
    End Class
End Namespace
