Imports System.Globalization

Namespace Manage
    Partial Public Class DeviceManagement

        ''' <summary>
        ''' The time of the latest punch copied to the parallel database, "yyyy-MM-dd HH:mm:ss";
        ''' "2000-01-01 00:00:00" when none has been copied.
        ''' </summary>
        Public Shared Function GetLastParalellSyncDate() As String
            Return LastSynced("ParalellSynced")
        End Function

        ''' <summary>
        ''' Counts every punch up to this time as copied to the parallel database and every later one
        ''' as not yet copied, so the sync sends the later ones (again).
        ''' </summary>
        Public Shared Sub SetLastParalellSyncDate(SyncDate As String)
            DatabaseConnection.Execute("UPDATE devicelogs SET ParalellSynced = IF(LogDate <= @p0, 1, 0)", CDate(SyncDate))
        End Sub

        ''' <summary>The latest LogDate among the punches whose flag column is set.</summary>
        Friend Shared Function LastSynced(FlagColumn As String) As String
            Dim last As Object = DatabaseConnection.Scalar("SELECT MAX(LogDate) FROM devicelogs WHERE " & FlagColumn & " = 1")
            If last Is Nothing Then Return "2000-01-01 00:00:00"
            Return CDate(last).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
