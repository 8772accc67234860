Imports System.Collections.Concurrent
Imports System.Threading

Public NotInheritable Class GlobalDeviceThrottler
    ' Global limit for maximum concurrent devices
    Private Const MaxConcurrentDevices As Integer = 40
    ' Timeout to prevent orphaned slots if the application crashes or hangs (e.g., 30 seconds)
    Private Const MaxSlotTimeoutSeconds As Integer = 30
    
    ' ConcurrentDictionary acts as our atomic counter and tracking mechanism
    Private Shared ReadOnly ActiveSlots As New ConcurrentDictionary(Of String, DateTime)()
    Private Shared ReadOnly LockObject As New Object()
    
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Attempts to reserve a slot for a device execution.
    ''' </summary>
    ''' <param name="uniqueRequestId">A GUID or unique identifier.</param>
    ''' <returns>True if a slot was acquired, False if the global limit (40) was reached.</returns>
    Public Overloads Shared Function TryAcquireSlot(uniqueRequestId As String) As Boolean
        ' One lock covers cleanup, count check and add, so two callers cannot both pass the limit
        ' check and push past 40.
        SyncLock LockObject
            Dim now As DateTime = DateTime.UtcNow
            
            ' TTL (Time To Live) cleanup for orphaned/hung tasks
            For Each item In ActiveSlots
                ' A slot older than 30 seconds is dropped even if its work is still running.
                If (now - item.Value).TotalSeconds > MaxSlotTimeoutSeconds Then
                    Dim timestamp As DateTime
                    ActiveSlots.TryRemove(item.Key, timestamp)
                End If
            Next
            
            If ActiveSlots.Count >= MaxConcurrentDevices Then
                Return False
            End If
            
            ' A request id already holding a slot returns False and keeps its old timestamp.
            Return ActiveSlots.TryAdd(uniqueRequestId, now)
        End SyncLock
    End Function

    Public Overloads Shared Sub ReleaseSlot(uniqueRequestId As String)
        Dim timestamp As DateTime
        ' Removing an id that expired or was never added does nothing.
        ActiveSlots.TryRemove(uniqueRequestId, timestamp)
    End Sub
End Class
