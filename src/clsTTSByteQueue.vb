' A byte queue for passing bytes between threads: ConDequeue waits on the queue's own monitor
' while it is empty, and ConEnqueue adds a byte and pulses one waiting reader.
Imports System.Threading

Public Class clsTTSByteQueue
    Inherits System.Collections.Generic.Queue(Of Byte)

    Public Function ConDequeue() As Byte

        Monitor.Enter(Me)
        Try
            While Me.Count = 0
                Monitor.Wait(Me)
            End While
            ConDequeue = Me.Dequeue
        Finally
            Monitor.Exit(Me)
        End Try

    End Function
    Public Sub ConEnqueue(ByVal Value As Byte)

        Monitor.Enter(Me)
        Me.Enqueue(Value)
        Monitor.Pulse(Me)
        Monitor.Exit(Me)

    End Sub

End Class
