' Frames 14-byte commands for a serial device and interprets its replies. clsTTSComm is a
' SerialPort that opens with fixed 8-N-1 settings, logs and writes each frame, and runs a polling
' thread that raises its own DataReceived when bytes are waiting. clsTTSCommand fills TX_Word with
' the slave and master addresses, a checksum, the byte 100 and the command's arguments, then sends
' it through gSerialPort. Each reply is taken as a 14-byte array dequeued from gBigQueue, where
' marker arrays stand for a timeout or dirty data. Payload bytes of good replies are appended to
' TxAnswer, while error replies set TT_Repeat and the error properties or throw exceptions whose
' messages start with Help codes.
Imports System.Threading
Imports System.Text
Imports System.IO.Ports

''' <summary>
''' Members marked Shadows are bound by the static type, so code holding this object as a plain
''' SerialPort reaches the base members instead, and gets neither the polling thread nor this
''' DataReceived event.
''' </summary>
Public Class clsTTSComm
    Inherits SerialPort

    ' Mono's SerialPort throws NotImplementedException from the ReceivedBytesThreshold and
    ' DiscardNull setters and never raises DataReceived. These stand in with .NET's meaning:
    ' DataReceived is raised on a worker thread once ReceivedBytesThreshold bytes are waiting.
    Public Shadows Property ReceivedBytesThreshold As Integer = 1
    ''' <summary>
    ''' Only stored, so TT_Initialize can assign it without reaching the base setter; nothing in
    ''' this class acts on its value.
    ''' </summary>
    Public Shadows Property DiscardNull As Boolean
    Public Shadows Event DataReceived As SerialDataReceivedEventHandler

    Public Shadows Sub Open()
        MyBase.Open()
        ' A poller is started on each Open and ends by itself once IsOpen turns false after Close;
        ' as a background thread it does not keep the process alive.
        Dim poll As New Thread(AddressOf PollReceived)
        poll.IsBackground = True
        poll.Start()
    End Sub

    Private Sub PollReceived()
        Try
            While IsOpen
                ' While the threshold is met the event is raised again at once without sleeping,
                ' so a handler must read the waiting bytes or it is called repeatedly in a tight
                ' loop. The event args are Nothing, so handlers must not read e.EventType.
                If BytesToRead >= ReceivedBytesThreshold Then
                    RaiseEvent DataReceived(Me, Nothing)
                Else
                    Thread.Sleep(5)
                End If
            End While
        Catch ex As Exception
            ' The port was closed between the check and the read.
        End Try
    End Sub

    ''' <summary>
    ''' Sends bytes 0 to 13 of bArray as one frame; a shorter array throws IndexOutOfRangeException
    ''' before anything is logged or written. Each byte becomes one character through Chr, and Write
    ''' then encodes the string with the port's Encoding. The log line is 'Wrt ' followed by
    ''' three-digit decimals, e.g. bytes 1 and 2 give 'Wrt 001 002 ...'.
    ''' </summary>
    Public Sub TT_Write(ByVal bArray() As Byte)
        Dim sArray As String = ""
        Dim strMessageSd As String = "Wrt "
        Dim a As Integer = 0

        Do While a <= 13
            sArray = sArray & Chr(bArray(a))
            a = a + 1
        Loop

        For a = 0 To 13
            strMessageSd += Format(bArray(a), "000") & " "
        Next
        objLog.AddItem(strMessageSd)

        Try
            Write(sArray)
        Catch ex As Exception
            ' Write failures surface as a plain Exception whose message is HelpW01 followed by the
            ' original message.
            Throw New Exception("HelpW01" & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Reopens the port under the given name with the baud rate from objParam. Inside With Me the
    ''' threshold, DiscardNull and Open resolve to the shadowing members, so the base setters are
    ''' not reached and the polling thread is started.
    ''' </summary>
    Public Sub TT_Initialize(ByVal SerialPort As String)
        If Me.IsOpen Then Me.Close()
        With Me
            .PortName = SerialPort
            .BaudRate = objParam.BaudRate
            .Parity = System.IO.Ports.Parity.None
            .DataBits = 8
            .StopBits = System.IO.Ports.StopBits.One
            .Handshake = System.IO.Ports.Handshake.None
            .ReceivedBytesThreshold = 1
            .DiscardNull = False
            .Encoding = System.Text.Encoding.Default
            Try
                .Open()
            Catch ex As Exception
                ' Any failure while opening is reported only as Help002; the underlying message is
                ' dropped.
                Throw New Exception("Help002")
            End Try
        End With

    End Sub

    Public Sub TT_Close()
        Try
            Me.Close()
        Catch ex As Exception
            ' Close failures are rethrown with the HelpCls prefix in front of the original
            ' message.
            Throw New Exception("HelpCls" & ex.Message)
        End Try
    End Sub

End Class

''' <summary>
''' Every method works on the shared TX_Word, RX_Word, TxCount and TimeoutCounter fields, so calls
''' on one instance must not overlap.
''' </summary>
Public Class clsTTSCommand

    Private TimeoutCounter As Integer = 0
    Private TT_MasterDevice As Byte
    Private TT_SlaveDevice As Byte
    Private TT_TimeOut As Double = 1
    ''' <summary>
    ''' Both frame buffers have 15 slots, but only indices 0 to 13 are sent and read.
    ''' </summary>
    Private TX_Word(14) As Byte
    Private RX_Word(14) As Byte
    Private TxString As String
    Private HxString As String
    Private TT_Status As String
    ''' <summary>
    ''' Accumulates reply payloads. TxCount is the index of the last byte written, so -1 means empty
    ''' and the length is TxCount + 1.
    ''' </summary>
    Private TxAnswer(20000) As Byte
    Private TxCount As Integer
    Private TxRepeat As Boolean
    Private TT_InpBuffer As String = ""
    Private TT_ErrCode As String = ""
    Private TT_ErrToShow As String = ""
    Private TT_Send100 As Boolean = False

    ''' <summary>
    ''' The addresses are read from objParam only here, so a changed objParam needs a new instance.
    ''' </summary>
    Public Sub New()
        TT_MasterDevice = objParam.PCAddress
        TT_SlaveDevice = objParam.DevAddress
        TT_TimeOut = objParam.ComTimeout
    End Sub

    Public Property TT_Repeat() As Boolean
        Get
            TT_Repeat = TxRepeat
        End Get
        Set(ByVal value As Boolean)
            TxRepeat = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the buffer itself, not a copy, and the setter replaces it, so its length limits how
    ''' many bytes TT_Communique and TT_RunTest can append.
    ''' </summary>
    Public Property TT_Answer() As Byte()
        Get
            TT_Answer = TxAnswer
        End Get
        Set(ByVal value() As Byte)
            TxAnswer = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports a length while the setter takes a last index: setting 0 makes the getter
    ''' return 1, and setting -1 empties the buffer for the next appends.
    ''' </summary>
    Public Property TT_AnswerCount() As Integer
        Get
            TT_AnswerCount = TxCount + 1
        End Get
        Set(ByVal value As Integer)
            TxCount = value
        End Set
    End Property

    Public Property TT_TextStatus() As String
        Get
            TT_TextStatus = TT_Status
        End Get
        Set(ByVal value As String)
            TT_Status = value
        End Set
    End Property

    Public Property TT_ErrorCode() As String
        Get
            TT_ErrorCode = TT_ErrCode
        End Get
        Set(ByVal value As String)
            TT_ErrCode = value
        End Set
    End Property
    Public Property TT_ErrorToShow() As String
        Get
            TT_ErrorToShow = TT_ErrToShow
        End Get
        Set(ByVal value As String)
            TT_ErrToShow = value
        End Set
    End Property
    Public Property TT_Send100First() As Boolean
        Get
            TT_Send100First = TT_Send100
        End Get
        Set(ByVal value As Boolean)
            TT_Send100 = value
        End Set
    End Property


    Public Property TT_TextAnswer() As String
        Get
            TT_TextAnswer = TxString
        End Get
        Set(ByVal value As String)
            TxString = value
        End Set
    End Property


    ''' <summary>
    ''' Despite the name, each byte is held as three decimal digits plus a space, e.g. 13 gives '013
    ''' '.
    ''' </summary>
    Public Property TT_HexAnswer() As String
        Get
            TT_HexAnswer = HxString
        End Get
        Set(ByVal value As String)
            HxString = value
        End Set
    End Property

    ''' <summary>
    ''' Zeroes indices 0 to 14, so the array must have at least 15 elements.
    ''' </summary>
    Private Sub InitArray(ByRef bb() As Byte)
        Dim I As Integer = 0
        For I = 0 To 14
            bb(I) = 0
        Next
    End Sub


    ''' <summary>
    ''' The eleven arguments fill frame bytes 3 to 13 and the addresses fill bytes 0 and 1. The
    ''' checksum goes into byte 2 last, so every other byte is already final when Compute_Checksum
    ''' reads the frame.
    ''' </summary>
    Private Sub DataPrepare(ByVal b04 As Byte, ByVal b05 As Byte, ByVal b06 As Byte, ByVal b07 As Byte, _
                            ByVal b08 As Byte, ByVal b09 As Byte, ByVal b10 As Byte, ByVal b11 As Byte, _
                            ByVal b12 As Byte, ByVal b13 As Byte, ByVal b14 As Byte)
        TX_Word(3) = b04
        TX_Word(4) = b05
        TX_Word(5) = b06
        TX_Word(6) = b07
        TX_Word(7) = b08
        TX_Word(8) = b09
        TX_Word(9) = b10
        TX_Word(10) = b11
        TX_Word(11) = b12
        TX_Word(12) = b13
        TX_Word(13) = b14
        TX_Word(0) = TT_SlaveDevice
        TX_Word(1) = TT_MasterDevice
        TX_Word(2) = Compute_Checksum(TX_Word)
    End Sub


    ''' <summary>
    ''' Sends one command and waits for one reply, resending on timeouts or dirty data until the
    ''' limits below are reached. When byte 3 of the reply is 13, bytes 4 to 13 are appended to
    ''' TxAnswer. Recognised error statuses set TT_Repeat and the error properties for the caller to
    ''' act on, and any other status throws.
    ''' </summary>
    Public Sub TT_Communique(ByVal iSegPointer As Byte, ByVal iInstPointer As Integer, ByVal iData1 As Integer, _
                             ByVal iData2 As Integer, ByVal iData3 As Integer, ByVal iCommandCode As Integer, _
                             ByVal bThreadRunning As Boolean)

        Dim iLoopWrtCtrl As Integer = 0
        Dim iLoopRdCtrl As Integer = 0
        Dim bEndLoop As Boolean = False
        TxRepeat = False
        TT_ErrCode = ""
        TT_ErrToShow = ""


        ' With no worker thread running nothing is sent; RX_Word is filled with spaces (32) and
        ' the answer buffer is left as it is.
        If bThreadRunning = False Then
            For iLoopRdCtrl = 0 To 13
                RX_Word(iLoopRdCtrl) = 32
            Next
            Exit Sub
        End If

        iLoopRdCtrl = 0
        TimeoutCounter = 0

        Do
            Select Case iCommandCode
                ' A read keeps TxCount, so consecutive reads append their payloads one after
                ' another, while the codes below start from an empty answer.
                Case 1      ' Read data command.
                    DataPrepare(100, iSegPointer, LowByte(iInstPointer), HighByte(iInstPointer), _
                                32, 32, 32, 32, 32, 32, iCommandCode)
                ' Each Integer argument goes out low byte first, and it must lie in 0 to 65535,
                ' since outside that range the Byte result of LowByte or HighByte throws
                ' OverflowException.
                Case 7, 2   ' Write data command.
                    TxCount = -1
                    DataPrepare(100, iSegPointer, LowByte(iInstPointer), HighByte(iInstPointer), _
                                LowByte(iData1), HighByte(iData1), _
                                LowByte(iData2), HighByte(iData2), _
                                LowByte(iData3), HighByte(iData3), iCommandCode)
                ' Command-only codes send spaces in bytes 4 to 12 and the code in byte 13. A code
                ' that matches no case leaves TX_Word as the previous call built it, and that
                ' frame is sent.
                Case 0, 3 To 6, 8 To 26, 100, 103, 104  ' one byte command
                    TxCount = -1
                    DataPrepare(100, 32, 32, 32, 32, 32, 32, 32, 32, 32, iCommandCode)
            End Select
            ' Send the command.
            objLog.AddItem("Command code = " & iCommandCode.ToString)
            gSerialPort.TT_Write(TX_Word)
            ' clear data from the buffer.
            For iLoopWrtCtrl = 0 To 13
                ' ReadPortQueue throws before copying when it gets a marker, so a failed read
                ' leaves these zeros and the error messages below report byte 3 as 0.
                RX_Word(iLoopWrtCtrl) = 0
            Next

            Try
                ReadPortQueue()
                TimeoutCounter = 0        ' ( Timoeut Handler ).
                iLoopRdCtrl = 0
            Catch e As Exception
                Select Case e.Message
                    Case "Timeout"
                        objLog.AddItem("Timeout! Counter goes to " & (TimeoutCounter + 1).ToString)
                        ' Each timeout resends the frame through Continue Do. Because the counter
                        ' starts at 0 for each call and dirty data does not reset it, the fifth
                        ' timeout in the call throws Help64T with the code and 'Errore 0'.
                        TimeoutCounter += 1
                        If TimeoutCounter >= 5 Then
                            objLog.AddItem("Timeout! Counter is " & TimeoutCounter.ToString)
                            TimeoutCounter = 0        ' ( Timoeut Handler ).
                            iLoopRdCtrl = 0
                            Throw New Exception("Help64T" & iCommandCode.ToString & " Errore " & RX_Word(3).ToString)
                        End If
                    Case "DirtyData"
                        ' Dirty replies have their own counter: the frame is resent after each of
                        ' the first ten, and the eleventh throws Help64D.
                        iLoopRdCtrl += 1
                        If iLoopRdCtrl > 10 Then
                            TimeoutCounter = 0        ' ( Timoeut Handler ).
                            iLoopRdCtrl = 0
                            Throw New Exception("Help64D" & iCommandCode.ToString & " Errore " & RX_Word(3).ToString)
                        End If
                    Case Else
                        TimeoutCounter = 0        ' ( Timoeut Handler ).
                        iLoopRdCtrl = 0
                        ' Any other queue failure is rethrown as a plain Exception that carries
                        ' only the message.
                        Throw New Exception(e.Message)
                End Select
                Continue Do
            End Try
            Exit Do
        Loop

        ' Byte 3 of the reply is its status, and 13 means success.
        If RX_Word(3) <> 13 Then
            Select Case RX_Word(3)
                Case 19 To 34, 40 To 42, 50 To 51, 60, 100, 110, 119
                    ' WhatKindOfErrorIsThis returns 3 for status 40 and 2 for the other listed
                    ' statuses. Both kinds record the error and set TT_Repeat without throwing,
                    ' and kind 2 also sets TT_Send100First; no payload is appended in either case.
                    Select Case WhatKindOfErrorIsThis(RX_Word(3))
                        Case 0 ' Check Sum error.
                            FlushPortQueue()
                            TxRepeat = True
                            If RX_Word(3) = 0 Then
                                Throw New Exception("Help64T" & iCommandCode.ToString & " Errore " & RX_Word(3).ToString)
                            Else
                                Throw New Exception("HelpF64" & iCommandCode.ToString & " Errore " & RX_Word(3).ToString)
                            End If
                        Case 1 ' Not Found
                            TxRepeat = False
                            Throw New Exception("HelpF64" & RX_Word(3).ToString)
                        Case 2 ' Busy error, warning, not found
                            TT_ErrCode = "HelpF64" & RX_Word(3).ToString
                            TT_ErrToShow = RX_Word(3).ToString
                            TT_Send100First = True
                            TxRepeat = True
                        Case 3 ' Busy error, warning, not found
                            TT_ErrCode = "HelpF64" & RX_Word(3).ToString
                            TT_ErrToShow = RX_Word(3).ToString
                            TxRepeat = True
                    End Select
                Case Else
                    ' For an unlisted status, the frame sent and the reply received are logged as
                    ' decimal values, and the call throws HelpF64 with the code and status, with
                    ' TT_Repeat left false.
                    Dim sError As String = "Question: "
                    Dim m As Integer = 0
                    Do While m <= 13
                        sError = sError & Format(TX_Word(m), "000") & " "
                        m = m + 1
                    Loop
                    TT_Status = "Bad answer in cmq " & iCommandCode.ToString & ": " & TT_HexAnswer
                    objLog.AddItem(sError)
                    objLog.AddItem(TT_Status)
                    TxRepeat = False
                    Throw New Exception("HelpF64" & iCommandCode.ToString & " Errore " & RX_Word(3).ToString)
            End Select
        Else
            ' With TxCount at -1, the ten bytes land in TxAnswer 0 to 9 and TT_AnswerCount becomes
            ' 10.
            For n As Integer = 4 To 13
                TxCount += 1
                TxAnswer(TxCount) = RX_Word(n)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Sends the command once, then collects a reply sequence without resending: status 13, then 8,
    ''' then any number of 9s, and 10 to end. A timeout only waits for the next reply, and the fifth
    ''' in a row throws HELP64T. Any other queue failure, dirty data included, is rethrown at once.
    ''' </summary>
    Public Sub TT_RunTest(ByVal iCommandCode As Integer)

        Dim bUpToDate As Boolean = False
        Dim sError As String = ""
        Dim i As Integer
        Dim State As Integer = 0
        Dim bNestedHold As Boolean = False

        DataPrepare(100, 32, 32, 32, 32, 32, 32, 32, 32, 32, iCommandCode)
        gSerialPort.TT_Write(TX_Word)

        bUpToDate = False
        ' Unlike a read in TT_Communique, the answer always starts empty.
        TxCount = -1
        TimeoutCounter = 0
        Do
            TxRepeat = False
            TT_ErrCode = ""
            TT_ErrToShow = ""

            Try
                ReadPortQueue()
                TimeoutCounter = 0        ' ( Timoeut Handler ).
            Catch e As Exception
                If e.Message = "Timeout" Then
                    objLog.AddItem("Timeout! Counter goes to " & (TimeoutCounter + 1).ToString)
                    TimeoutCounter += 1
                    If TimeoutCounter >= 5 Then
                        objLog.AddItem("Timeout! Counter is " & TimeoutCounter.ToString)
                        TimeoutCounter = 0        ' ( Timoeut Handler ).
                        Throw New Exception("HELP64T")
                    End If
                    Continue Do
                Else
                    Throw New Exception(e.Message)
                End If
            End Try

            ' Cleared after each good read, so it stays set only when the last reply was an error
            ' status of kind 2.
            TT_Send100First = False
            Select Case RX_Word(3)
                ' 13 is accepted only as the first reply and moves to state 1. A 13 in any other
                ' state flushes the queue, sets TT_Repeat and ends the loop.
                Case 13
                    Select Case State
                        Case 0
                            State = 1
                            bUpToDate = False
                        Case Else
                            FlushPortQueue()
                            TxRepeat = True
                            bUpToDate = True
                    End Select

                ' 8 after 13 appends the six bytes 4 to 9 and moves to state 2.
                Case 8
                    Select Case State
                        Case 1
                            State = 2
                            For f As Integer = 4 To 9
                                TxCount += 1
                                TxAnswer(TxCount) = RX_Word(f)
                            Next
                            bUpToDate = False
                        Case Else
                            FlushPortQueue()
                            TxRepeat = True
                            bUpToDate = True
                    End Select

                ' Each 9 in state 2 appends bytes 4 to 13 and stays in state 2. Example: the
                ' replies 13, 8, 9, 9, 10 leave TxCount at -1 + 6 + 10 + 10 = 25, which is 26
                ' bytes.
                Case 9
                    Select Case State
                        Case 2
                            If bNestedHold Then
                                bNestedHold = False
                            Else
                                For f As Integer = 4 To 13
                                    TxCount += 1
                                    TxAnswer(TxCount) = RX_Word(f)
                                Next
                            End If
                            bUpToDate = False
                        Case Else
                            FlushPortQueue()
                            TxRepeat = True
                            bUpToDate = True
                    End Select

                ' 10 in state 2 is the normal end. Any reply out of order flushes the queue, sets
                ' TT_Repeat and ends the loop, keeping whatever payload has been collected.
                Case 10
                    Select Case State
                        Case 2
                            State = 3
                            bUpToDate = True
                        Case Else
                            FlushPortQueue()
                            TxRepeat = True
                            bUpToDate = True
                    End Select


                ' Other statuses are sorted by WhatKindOfErrorIsThis into kind 3 for 40 and kind 2
                ' otherwise. Both record the error and end the loop, and kind 2 also sets
                ' TT_Send100First.
                Case Else   ' all other answers are considered an error
                    Select Case WhatKindOfErrorIsThis(RX_Word(3))
                        Case 0 ' Check Sum error.
                            FlushPortQueue()
                            TxRepeat = True
                            bUpToDate = True
                            If RX_Word(3) = 0 Then
                                Throw New Exception("Help64T" & iCommandCode.ToString & " Errore " & RX_Word(3).ToString)
                            Else
                                Throw New Exception("HelpF64" & iCommandCode.ToString & " Errore " & RX_Word(3).ToString)
                            End If
                        Case 1 ' Not Found
                            TxRepeat = False
                            bUpToDate = True
                            Throw New Exception("HelpF64" & RX_Word(3).ToString)
                        Case 2 ' Busy error, warning, not found
                            TT_ErrCode = "HelpF64" & RX_Word(3).ToString
                            TT_ErrToShow = RX_Word(3).ToString
                            TT_Send100First = True
                            TxRepeat = True
                            bUpToDate = True
                        Case 3 ' Busy error, warning, not found
                            TT_ErrCode = "HelpF64" & RX_Word(3).ToString
                            TT_ErrToShow = RX_Word(3).ToString
                            TxRepeat = True
                            bUpToDate = True
                    End Select

            End Select
        Loop Until bUpToDate

        ' HxString is rebuilt from the collected answer, not from the last reply; when TxCount is
        ' -1 the loop does not run and it stays empty.
        HxString = ""
        For i = 0 To TxCount
            HxString = HxString & Format(TxAnswer(i), "000") & " "
        Next

    End Sub

    ''' <summary>
    ''' Together with HighByte, splits 0 to 65535 into two bytes, e.g. 1000 Mod 256 = 232 and 1000 \
    ''' 256 = 3.
    ''' </summary>
    Private Function LowByte(ByVal iVal As Integer) As Byte
        LowByte = iVal Mod 256
    End Function

    Private Function HighByte(ByVal iVal As Integer) As Byte
        HighByte = iVal \ 256
    End Function


    ''' <summary>
    ''' A reply whose first four bytes are all 255 is a timeout marker, and all 254 is a dirty-data
    ''' marker. Both throw with exactly those strings before RX_Word is touched, and the callers
    ''' branch on them. Otherwise the first 14 bytes are copied into RX_Word.
    ''' </summary>
    Private Sub ReadPortQueue()
        Dim sReadBuf As String = ""
        Dim bArray(13) As Byte
        ' The dequeued array replaces the local one and must hold at least 14 bytes.
        bArray = gBigQueue.ConDequeue.bArray

        If bArray(0) = 255 And bArray(1) = 255 And bArray(2) = 255 And bArray(3) = 255 Then
            Throw New Exception("Timeout")
        End If

        If bArray(0) = 254 And bArray(1) = 254 And bArray(2) = 254 And bArray(3) = 254 Then
            Throw New Exception("DirtyData")
        End If

        HxString = ""
        For m As Integer = 0 To 13
            RX_Word(m) = bArray(m)
            HxString += Format(RX_Word(m), "000") & " "
        Next

    End Sub

    ''' <summary>
    ''' Sorts a status code into a kind: 3 for 40 and 2 for anything else.
    ''' </summary>
    Private Function WhatKindOfErrorIsThis(ByVal iErrorCode As Integer) As Integer
        Dim iResult As Integer = 2
        If iErrorCode = 40 Then iResult = 3
        WhatKindOfErrorIsThis = iResult
    End Function

    ''' <summary>
    ''' Reads and discards queued replies until a timeout marker arrives. Dirty-data markers, other
    ''' failures and good replies alike are dropped, and reading continues.
    ''' </summary>
    Public Sub WaitForTimeout()

        TimeoutCounter = 0
        While True
            Try
                ReadPortQueue()
            Catch e As Exception
                If e.Message = "Timeout" Then
                    Exit While
                End If
            End Try
        End While
    End Sub

End Class
