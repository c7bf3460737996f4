' Assembles characters arriving on the serial port into 14-byte frames on a background thread. The
' DataReceived handler copies each received character into gLittleQueue as a byte. DoThread takes
' 14 bytes at a time, has CheckVoce realign them until the addresses and checksum match, and
' enqueues the result into gBigQueue. A ManualResetEvent gates the loop so SuspendThread and
' ResumeThread can pause it, and StopThread and BreakThread signal it while setting the stop flag.
Imports System.Threading
Imports System.IO.Ports

Public Class clsTTSDataReader

    ''' <summary>
    ''' Starts signalled, so the worker loop runs until SuspendThread resets it; WaitOne with -1
    ''' then blocks with no timeout until the event is set again.
    ''' </summary>
    Dim m_DataReaderEvents As New ManualResetEvent(True)
    Private DataReaderThread As System.Threading.Thread
    Private WithEvents objComm As clsTTSComm = gSerialPort

    'flag che controlla l'uscita forzata (non dalla fine di un ciclo sulla coda)
    <ThreadStatic()> _
    Dim StartTime As Double = 0
    <ThreadStatic()> _
    Dim iStopThread As Integer = 0

    Public Event ThreadError(ByVal sender As Object, ByVal e As Exception)
    Public Event ThreadCompleted(ByVal sender As Object)

    Public Sub New()
        DataReaderThread = New Thread(AddressOf Me.DoThread)
        DataReaderThread.Name = "TTSReader"

        'startup queues
        gLittleQueue.Clear()
        gBigQueue.Clear()
    End Sub

    Public Sub StartThread()
        ' A live thread cannot be started a second time, so a running reader is only unblocked.
        If DataReaderThread.IsAlive Then
            Me.m_DataReaderEvents.Set()
            Exit Sub
        End If
        iStopThread = 0
        gLittleQueue.Clear()
        Me.InitializeThread()
        Me.m_DataReaderEvents.Set()

        Try
            DataReaderThread.Start()
        Catch e As System.Exception
        End Try
    End Sub

    Public Sub StopThread()
        m_DataReaderEvents.Set()
        ' Set comes first so a suspended loop wakes up and can reach the stop check.
        iStopThread = 1
    End Sub

    Public Sub BreakThread()
        m_DataReaderEvents.Set()
        iStopThread = 2
    End Sub

    Public Sub SuspendThread()
        Me.m_DataReaderEvents.Reset()
    End Sub

    Public Sub ResumeThread()
        StartTime = DateAndTime.Timer
        Me.m_DataReaderEvents.Set()
    End Sub

    Private Sub InitializeThread()
        ' A finished Thread object cannot be restarted, so a dead one is replaced by a new thread
        ' bound to DoThread.
        If Me.DataReaderThread.IsAlive = False Then
            Me.DataReaderThread = Nothing
            DataReaderThread = New Thread(AddressOf Me.DoThread)
            DataReaderThread.Name = "TTSRaeder"
        End If

        m_DataReaderEvents.Close()
        m_DataReaderEvents = Nothing
        Me.m_DataReaderEvents = New ManualResetEvent(True)
        'startup queues
        gLittleQueue.Clear()
        gBigQueue.Clear()
        'reset stop flag
        iStopThread = 0
    End Sub

    Private Sub DoThread()
        Dim Ele As New clsTTSByteArrQueue.ByteArray
        Dim iLoop As Integer

        'timing parameters
        StartTime = DateAndTime.Timer

        Do
            'blocco del thread in attesa
            Me.m_DataReaderEvents.WaitOne(-1, True)
            'thread in esecuzione
            Try
                ' Only a complete 14-byte frame is processed; with fewer bytes the queue is left
                ' untouched and the watchdog branch runs instead.
                If gLittleQueue.Count >= 14 Then
                    'pick up first 14 elements
                    For iLoop = 0 To 13
                        Ele.bArray(iLoop) = gLittleQueue.ConDequeue()
                    Next iLoop

                    'testing new frame (without arresting thread's execution)
                    If Not CheckVoce(Ele) Then
                        ' CheckVoce gave up waiting for a byte, so every byte is set to 254.
                        ' Frames whose byte 3 is 7 are not passed on to gBigQueue.
                        For iLoop = 0 To 13
                            Ele.bArray(iLoop) = (254)
                        Next iLoop
                    End If

                    'insert useful information in bigqueue
                    If Not Ele.bArray(3) = 7 Then gBigQueue.ConEnqueue(Ele)

                    'reset timer
                    StartTime = DateAndTime.Timer

                Else
                    'check the watchdog for disconnection
                    If ElapsedSince(StartTime) >= objParam.ComTimeout Then
                        ' No full frame arrived within objParam.ComTimeout, so a frame of fourteen
                        ' 0xFF bytes is queued. Restarting the timer then queues at most one such
                        ' frame per timeout period.
                        For iLoop = 0 To 13
                            Ele.bArray(iLoop) = &HFF
                        Next
                        gBigQueue.ConEnqueue(Ele)
                        StartTime = DateAndTime.Timer
                    End If
                End If

                'exiting ?
                If iStopThread > 0 Then
                    ' The flag is checked only after a pass, so a frame already dequeued is
                    ' finished first.
                    Exit Do
                End If
            Catch ex As Exception
                ' Any exception raises ThreadError on the reader thread and then ends the loop.
                RaiseEvent ThreadError(Me, ex)
                Exit Do
            End Try

        Loop

    End Sub

    Private Sub objComm_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles objComm.DataReceived
        Dim indata As String = gSerialPort.ReadExisting()

        For i As Integer = 0 To indata.Length - 1
            'add received byte in buffer   
            gLittleQueue.ConEnqueue(CByte(Asc(indata.Substring(i, 1))))
        Next
    End Sub

    ''' <summary>
    ''' Slides a 14-byte window until byte 0 equals objParam.PCAddress, byte 1 equals
    ''' objParam.DevAddress and byte 2 equals Compute_Checksum of the frame. On each mismatch it
    ''' logs the frame, drops byte 0 and appends the next byte from gLittleQueue. It returns False
    ''' if no byte arrives within 5 seconds.
    ''' </summary>
    Private Function CheckVoce(ByRef ele As clsTTSByteArrQueue.ByteArray) As Boolean
        Dim bRes As Boolean = False
        Dim sLog As String = ""
        Dim iLoop As Integer
        Dim StartTime As Double

        Do While bRes = False
            'check address and checksum
            bRes = (ele.bArray(0) <> objParam.PCAddress) Or (ele.bArray(1) <> objParam.DevAddress) Or _
            (ele.bArray(2) <> Compute_Checksum(ele.bArray))
            ' Here bRes means a mismatch, so False marks a valid frame and the function returns
            ' True.
            If bRes = False Then Exit Do

            'log
            sLog = "Received "
            For iLoop = 0 To 13
                sLog &= Format(ele.bArray(iLoop), "000") & " "
            Next iLoop
            objLog.AddItem(sLog)

            'wait until next byte becomes available
            StartTime = DateAndTime.Timer
            ' Polls the queue until a byte is available, giving up after 5 seconds.
            Do
                If gLittleQueue.Count > 0 Then
                    Exit Do
                ElseIf ElapsedSince(StartTime) > 5 Then
                    Return False
                End If
            Loop

            'shift left 
            For iLoop = 0 To 12
                ' Example: bytes 9,1,2,… become 1,2,…, and the new byte goes into position 13.
                ele.bArray(iLoop) = ele.bArray(iLoop + 1)
            Next iLoop
            ele.bArray(13) = gLittleQueue.ConDequeue()

            'log again
            sLog = "Shifted "
            For iLoop = 0 To 13
                sLog &= Format(ele.bArray(iLoop), "000") & " "
            Next iLoop
            objLog.AddItem(sLog)

            ' Resetting bRes keeps the outer loop running so the shifted frame is tested again.
            bRes = False
        Loop

        'checks on frame...
        Return True

    End Function

End Class
