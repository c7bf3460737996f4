Imports System.Threading

Public Class clsTTSByteArrQueue
    Inherits Queue(Of String)

    Public Class ByteArray
        ''' <summary>
        ''' Upper bound 13 gives 14 bytes, indices 0 to 13.
        ''' </summary>
        Public bArray(13) As Byte
    End Class

    Public Function ConDequeue() As ByteArray   ' SyncLock with Monitor.Wait
        SyncLock Me           ' Enter synchronization block 
            Monitor.Enter(Me)
            Try
                While Count = 0 ' We can't do Dequeue on empty queue, so we wait for an item... 
                    ' Wait releases the lock while blocked and retakes it before returning, letting
                    ' the producer enqueue.
                    Monitor.Wait(Me)
                End While
                Dim TempByteArr As New ByteArray

                Dim s As String = Dequeue()
                Dim s1 As String = "Deq "
                Dim i As Integer

                For i = 0 To 13
                    TempByteArr.bArray(i) = AscW(s.Substring(i, 1))
                    s1 = s1 & Format(TempByteArr.bArray(i), "000") & " "
                Next
            
                objLog.AddItem(s1)
                Return TempByteArr
            Finally
                Monitor.Exit(Me)
            End Try
        End SyncLock ' Exit synchronization block 
    End Function    ' SyncLock with Monitor.Wait

    Public Sub ConEnqueue(ByVal Value As ByteArray)
        ' Producer/consumer producer uses Monitor.Pulse to signal consumer threads to
        ' broadcast or awaken any that are asleep and waiting.

        SyncLock Me
            Monitor.Enter(Me)
            Dim s As String = "Enq "
            Dim s1 As String = ""
            Dim i1 As Integer
            Dim i As Integer

            For i1 = 0 To 13
                ' One character per byte, so every queued string holds exactly 14 characters for
                ' the consumer's Substring loop.
                s1 = s1 & ChrW(Value.bArray(i1))
            Next

            Enqueue(s1)
            For i = 0 To 13
                s = s & Format(Value.bArray(i), "000") & " "
            Next
            objLog.AddItem(s & " " & Count.ToString)
            ' Wakes one waiting consumer, which resumes only after this thread releases the lock.
            Monitor.Pulse(Me)
            Monitor.Exit(Me)
        End SyncLock

    End Sub 'ConEnqueue

End Class
