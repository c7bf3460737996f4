' Drives a request-reply exchange with a serial device over this inherited port, using fixed
' 14-byte frames. TT_Initialize must run first: it stores the addresses and timeout and opens the
' port. Each public command clears the port through FlushAll, has Write_Port build and send a
' frame, and waits in Read_Port for a 14-byte reply in RX_Word. It then checks that reply against
' TX_Word before turning the payload into TxString or appending it to TxAnswer. Failures surface
' as exceptions carrying a short code, and TT_Status holds readable text for some of them.
Imports System.IO.Ports
Imports System.Threading
Public Class clsCommunication
    Inherits SerialPort

    ' Mono's SerialPort throws NotImplementedException from these two setters; nothing here
    ' handles DataReceived, so they only keep their values.
    Public Shadows Property ReceivedBytesThreshold As Integer = 1
    Public Shadows Property DiscardNull As Boolean

    ''' <summary>
    ''' The slave goes into byte 0 and the master into byte 1 of every outgoing frame, and a valid
    ''' reply carries them swapped.
    ''' </summary>
    Private TT_MasterDevice, TT_SlaveDevice As Byte
    Private TT_TimeOut As Double
    ''' <summary>
    ''' 15 elements are allocated, but only indexes 0 to 13 are ever sent or filled.
    ''' </summary>
    Private TX_Word(14) As Byte
    Private RX_Word(14) As Byte
    ''' <summary>
    ''' HxString holds the last reply as three-digit decimals separated by spaces, e.g. byte 13
    ''' becomes "013 ".
    ''' </summary>
    Private TxString, HxString As String
    Private TT_Status As String
    ''' <summary>
    ''' Filled by TT_Communique, with TxCount as the next free index. Only TT_Initialize or the
    ''' TT_AnswerCount setter reset the count, so successive calls append, and 5000 is the last
    ''' usable index.
    ''' </summary>
    Private TxAnswer(5000) As Byte
    Private TxCount As Integer

    ''' <summary>
    ''' Received characters not yet consumed. Read_Port keeps anything past the first 14 here, so a
    ''' following frame can be taken without FlushAll in between.
    ''' </summary>
    Private TT_InpBuffer As String = ""

    Property TT_Answer() As Byte()
        Get
            Return TxAnswer
        End Get
        Set(ByVal value As Byte())
            TxAnswer = value
        End Set
    End Property
    Property TT_AnswerCount() As Integer
        Get
            Return TxCount
        End Get
        Set(ByVal value As Integer)
            TxCount = value
        End Set
    End Property
    Property TT_TextStatus() As String
        Get
            Return TT_Status
        End Get
        Set(ByVal value As String)
            TT_Status = value
        End Set
    End Property
    Property TT_TextAnswer() As String
        Get
            Return TxString
        End Get
        Set(ByVal value As String)
            TxString = value
        End Set
    End Property

    Private Sub InitArray(ByRef bb() As Byte)
        For ii = 0 To 14
            bb(ii) = 0
        Next
    End Sub

    ''' <summary>
    ''' The eleven arguments fill bytes 3 to 13 in order. The addresses are written next and the
    ''' checksum last, so Compute_Checksum sees the new payload and addresses while byte 2 is still
    ''' zero after FlushAll in every calling method.
    ''' </summary>
    Private Sub Write_Port(ByVal b04 As Byte, ByVal b05 As Byte, ByVal b06 As Byte, _
                ByVal b07 As Byte, ByVal b08 As Byte, ByVal b09 As Byte, _
               ByVal b10 As Byte, ByVal b11 As Byte, ByVal b12 As Byte, _
                ByVal b13 As Byte, ByVal b14 As Byte)


        Dim s As String = ""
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
        ' Each byte becomes one character, and SerialPort.Write encodes the string with the
        ' Encoding set in TT_Initialize.
        For ii = 0 To 13
            s = s + Chr(TX_Word(ii))
        Next
        Try
            Write(s)
        Catch ex As Exception
            Throw New Exception("HelpW01 " & ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Returns an empty string on success, Help017A when nothing arrived before the timeout, and
    ''' Help017B when fewer than 14 characters arrived. It does not throw for these cases, leaving
    ''' that to the callers.
    ''' </summary>
    Private Function Read_Port() As String
        Dim AwaitData As Boolean
        Dim StartTime As Double = Microsoft.VisualBasic.DateAndTime.Timer
        Dim eS As String = ""


        AwaitData = True
        Do While AwaitData '--- Cycle until full answer of expected length or time-out 
            Application.DoEvents()
            ' The timeout only ends the wait while the total is still short. If 14 or more
            ' characters are available by then, the check below ends the loop normally.
            If ElapsedSince(StartTime) > TT_TimeOut Then '---- Elapsed time > Time out ?
                If Me.BytesToRead = 0 Then
                    eS = "Help017A" ' No answer
                    Return eS
                End If
                If Me.BytesToRead + TT_InpBuffer.Count < 14 Then
                    eS = "Help017B" ' Done, but answer is < expected length
                    Return eS
                End If
            End If
            If Me.BytesToRead + TT_InpBuffer.Count >= 14 Then AwaitData = False
        Loop
        If Me.BytesToRead + TT_InpBuffer.Count >= 14 Then
            ' ReadExisting takes everything waiting, which may be more than one frame, but only
            ' the first 14 characters are decoded.
            TT_InpBuffer += ReadExisting()
            ' Load RX_Word with the first 14 bytes of TT_InpBuffer
            HxString = ""
            For ii = 0 To 13
                RX_Word(ii) = Asc(TT_InpBuffer.Substring(ii, 1))
                HxString = HxString + Format(RX_Word(ii), "000") + " "
            Next
            ' For exactly 14 characters, Substring(14) yields an empty string rather than
            ' throwing.
            TT_InpBuffer = TT_InpBuffer.Substring(14)
        End If
        Return eS
    End Function

    ''' <summary>
    ''' Command &amp;H82 carries the subfunction and three parameter bytes, with &amp;H9 to &amp;HE
    ''' as filler. An iSubFunction outside 0 to 255 makes CByte throw.
    ''' </summary>
    Sub TT_PLCQuery(iSubFunction As Integer, iDOut As Byte, iNBit As Byte, iBitVal As Byte)
        Dim es As String
        FlushAll()
        Write_Port(&H82, CByte(iSubFunction), iDOut, iNBit, iBitVal, &H9, &HA, &HB, _
                    &HC, &HD, &HE)
        es = Read_Port()
        If es <> "" Then
            Throw New Exception(es)
        End If
        ' A valid reply has both addresses swapped, a matching checksum and status &HD in byte 3.
        ' The other fixed commands repeat this same test with their own error code.
        If (TX_Word(0) <> RX_Word(1)) Or _
           (TX_Word(1) <> RX_Word(0)) Or _
           (RX_Word(2) <> Compute_Checksum(RX_Word)) Or _
           (RX_Word(3) <> &HD) Then
            Throw New Exception("HelpF82")
        End If
        TxString = ""
        ' Only subfunctions 0 and 1 get a prefix, so any other value leaves the text starting with
        ' the numbers.
        Select Case iSubFunction
            Case 0
                TxString = "Ex..: "
            Case 1
                TxString = "Mx..: "
        End Select
        TxString = TxString + RX_Word(4).ToString + " "
        TxString = TxString + RX_Word(5).ToString + " "
        TxString = TxString + "Status: " + RX_Word(7).ToString + " "
        ' Bytes 8 to 13 are three little-endian 16-bit values, e.g. byte 9 = 1 and byte 8 = 44
        ' give 1*256+44 = 300.
        TxString = TxString + (RX_Word(9) * 256 + RX_Word(8)).ToString + " "
        TxString = TxString + (RX_Word(11) * 256 + RX_Word(10)).ToString + " "
        TxString = TxString + (RX_Word(13) * 256 + RX_Word(12)).ToString
    End Sub
    Sub TT_PortSpeed(iSpeed As Integer)
        Dim es As String
        FlushAll()
        ' The speed travels as a character: iSpeed 3 becomes 3+48 = 51, the code of "3". A sum
        ' outside 0 to 255 makes CByte throw.
        Write_Port(&H65, CByte(iSpeed + 48), &H6, &H7, &H8, &H9, &HA, _
                                &HB, &HC, &HD, &HE)

        es = Read_Port()
        If es <> "" Then
            Throw New Exception(es)
        End If
        If (TX_Word(0) <> RX_Word(1)) Or _
           (TX_Word(1) <> RX_Word(0)) Or _
           (RX_Word(2) <> Compute_Checksum(RX_Word)) Or _
           (RX_Word(3) <> &HD) Then
            Throw New Exception("HelpF65")
        End If
    End Sub
    Sub TT_PlcSoftVersion()
        Dim es As String
        FlushAll()
        Write_Port(&H52, &H5, &H6, &H7, &H8, &H9, &HA, _
                                &HB, &HC, &HD, &HE)

        es = Read_Port()
        If es <> "" Then
            Throw New Exception(es)
        End If
        If (TX_Word(0) <> RX_Word(1)) Or _
           (TX_Word(1) <> RX_Word(0)) Or _
           (RX_Word(2) <> Compute_Checksum(RX_Word)) Or _
           (RX_Word(3) <> &HD) Then
            Throw New Exception("HelpF52")
        End If
        ' Two little-endian words from bytes 4 to 7, e.g. byte 5 = 2 and byte 4 = 5 give "517".
        TxString = (RX_Word(5) * 256 + RX_Word(4)).ToString + " "
        TxString = TxString + (RX_Word(7) * 256 + RX_Word(6)).ToString
    End Sub
    Sub TT_SoftVersion()
        Dim es As String
        FlushAll()
        Write_Port(&H50, &H5, &H6, &H7, &H8, &H9, &HA, _
                                &HB, &HC, &HD, &HE)

        es = Read_Port()
        If es <> "" Then
            Throw New Exception(es)
        End If
        If (TX_Word(0) <> RX_Word(1)) Or _
           (TX_Word(1) <> RX_Word(0)) Or _
           (RX_Word(2) <> Compute_Checksum(RX_Word)) Or _
           (RX_Word(3) <> &HD) Then
            Throw New Exception("HelpF50")
        End If
        TxString = ""
        ' The ten payload bytes become one character each, with no trimming.
        For ii = 4 To 13
            TxString = TxString & Chr(RX_Word(ii))
        Next
    End Sub

    Sub TT_Identify()
        Dim es As String
        FlushAll()
        Write_Port(&H3C, &H5, &H6, &H7, &H8, &H9, &HA, _
                                &HB, &HC, &HD, &HE)

        es = Read_Port()
        If es <> "" Then
            Throw New Exception(es)
        End If
        If (TX_Word(0) <> RX_Word(1)) Or _
           (TX_Word(1) <> RX_Word(0)) Or _
           (RX_Word(2) <> Compute_Checksum(RX_Word)) Or _
           (RX_Word(3) <> &HD) Then
            Throw New Exception("HelpF3C")
        End If
        TxString = ""
        For ii = 4 To 13
            TxString = TxString & Chr(RX_Word(ii))
        Next
    End Sub

    ''' <summary>
    ''' Sends the characters "1" to "9" and ":" and expects them echoed unchanged in bytes 4 to 13.
    ''' Unlike the other commands, it sets TT_Status before each failure so a caller can show it
    ''' after catching the exception.
    ''' </summary>
    Sub TT_Ping()
        Dim es As String
        FlushAll()
        Try
            Write_Port(&H28, &H31, &H32, &H33, &H34, &H35, &H36, _
                                &H37, &H38, &H39, &H3A)
            TT_Status = "Ping sent to " & PortName


        Catch ex As Exception
            ' A send failure does not throw; the caller sees TT_Status holding the error instead
            ' of the "Ping sent" text.
            TT_Status = ex.Message
            Exit Sub
        End Try
        es = Read_Port()
        If es <> "" Then
            If es = "Help017A" Then '---- No answer
                TT_Status = "No answer from device"
            ElseIf es = "Help017B" Then
                TT_Status = "Answer shorter than expected"
            End If
            ' Both read failures are raised under the single code Help017, and the difference is
            ' left in TT_Status.
            es = "Help017"
            Throw New Exception(es)
        End If

        If (TX_Word(0) <> RX_Word(1)) Or _
           (TX_Word(1) <> RX_Word(0)) Or _
           (RX_Word(2) <> Compute_Checksum(RX_Word)) Or _
           (RX_Word(3) <> &HD) Then
            TT_Status = "Bad answer1 (ping): "
            For ii = 0 To 13
                TT_Status = TT_Status + " " + Format(RX_Word(ii), "000")
            Next
            Throw New Exception("HelpF28")
        End If
        ' The first byte that differs from what was sent dumps the whole reply into TT_Status and
        ' raises HelpF28B.
        For ii = 4 To 13
            If (TX_Word(ii) <> RX_Word(ii)) Then
                TT_Status = "Bad answer2 (ping): "
                For iii = 0 To 13
                    TT_Status = TT_Status + " " + Format(RX_Word(iii), "000")
                Next
                Throw New Exception("HelpF28B")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Calling this again closes and reopens the port with the new settings and addresses.
    ''' </summary>
    Sub TT_Initialize(ByVal SerialPort As String, ByVal MasterDev As Byte, _
                    ByVal SlaveDev As Byte, ByVal TimeOut As Double)

        TT_MasterDevice = MasterDev
        TT_SlaveDevice = SlaveDev
        TT_TimeOut = TimeOut

        If Me.IsOpen = True Then Me.Close()

        With Me
            .PortName = SerialPort
            .BaudRate = objParam.BaudRate
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One
            .Handshake = Handshake.None
            ' These assignments go to the shadowed properties declared above, so they are only
            ' stored.
            .ReceivedBytesThreshold = 100
            .DiscardNull = False
            ' This encoding decides how the Chr and Asc values in Write_Port and Read_Port map to
            ' bytes on the wire.
            .Encoding = System.Text.Encoding.Default
            Try
                .Open()
                TT_Status = .PortName & " opened at " & .BaudRate.ToString & " baud"
                ' The buffer and answer count are reset only after a successful Open, so a failed
                ' open keeps the old values.
                TT_InpBuffer = ""
                TxCount = 0
            Catch ex As Exception
                TT_Status = ex.Message
                Throw New Exception("Help002")
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Sends command &amp;H64 with iCommandCode in the last byte, then reads replies until one with
    ''' a final status arrives.
    ''' </summary>
    Sub TT_Communique(ByVal iSegPointer As Byte, ByVal iInstPointer As Integer, _
                      ByVal iData1 As Integer, ByVal iData2 As Integer, _
                      ByVal iData3 As Integer, ByVal iCommandCode As Integer)
        Dim ES As String
        Dim ii, iy As Integer
        Dim bStop As Boolean = False
        FlushAll()

        ' Code 1 sends the segment and instruction pointer, codes 2 and 7 add three data words,
        ' and the listed codes send spaces only. Any other code sends nothing, yet the loop below
        ' still waits and ends in Help017A if no data comes. A command code above 255 fails its
        ' conversion to Byte.
        Select Case iCommandCode
            Case 1 'Assignements
                Write_Port(&H64, iSegPointer, _
                           LowByte(iInstPointer), HighByte(iInstPointer), &H20, _
                           &H20, &H20, &H20, &H20, &H20, iCommandCode)
            Case 2, 7 'Expression
                Write_Port(&H64, iSegPointer, _
                            LowByte(iInstPointer), HighByte(iInstPointer), _
                            LowByte(iData1), HighByte(iData1), _
                            LowByte(iData2), HighByte(iData2), _
                            LowByte(iData3), HighByte(iData3), iCommandCode)
            Case 0, 3 To 6, 8 To 26, 100
                Write_Port(&H64, &H20, &H20, &H20, &H20, &H20, &H20, &H20, &H20, _
                                &H20, iCommandCode)
        End Select
        bStop = False
        Do While Not bStop
            ES = Read_Port()
            If ES <> "" Then
                Throw New Exception(ES)
            End If
            ' Byte 3 is not tested here because it carries the status handled below.
            If (TX_Word(0) <> RX_Word(1)) Or _
               (TX_Word(1) <> RX_Word(0)) Or _
               (RX_Word(2) <> Compute_Checksum(RX_Word)) Then
                Throw New Exception("HelpF64" + iCommandCode.ToString)
            End If

            Select Case RX_Word(3)
                Case &HD 'Assignement successful
                    For ii = 4 To 13
                        ' Each accepted frame appends ten bytes, and writing past index 5000
                        ' throws IndexOutOfRangeException.
                        TxAnswer(TxCount) = RX_Word(ii)
                        TxCount = TxCount + 1
                    Next
                    bStop = True
                ' Status &H7 means another frame follows. The loop reads again without FlushAll,
                ' so a frame already held in TT_InpBuffer is used first.
                Case &H7
                    bStop = False
                ' This status counts as data only for command &H13 (19). For other commands it
                ' becomes an error code such as "HelpF64530" for command 5 with status 30.
                Case &H1E ' Seg ptr ok, instr not
                    bStop = True
                    If iCommandCode = &H13 Then
                        For iy = 4 To 13
                            TxAnswer(TxCount) = RX_Word(iy)
                            TxCount = TxCount + 1
                        Next
                    Else
                        Throw New Exception("HelpF64" + iCommandCode.ToString + RX_Word(3).ToString)
                    End If
                Case Else
                    bStop = True
                    Throw New Exception("HelpF64" + iCommandCode.ToString + RX_Word(3).ToString)
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' The remainder of a negative value is negative and makes CByte throw, so the valid range is 0
    ''' to 65535. For example, 1000 gives 232.
    ''' </summary>
    Private Function LowByte(ByVal iVal As Integer) As Byte

        Dim modulo As Integer
        modulo = iVal Mod 256
        Return CByte(modulo)

    End Function

    ''' <summary>
    ''' Integer division, so 1000 \ 256 = 3. Values of 65536 or more exceed a byte and make CByte
    ''' throw.
    ''' </summary>
    Private Function HighByte(ByVal iVal As Integer) As Byte

        Dim modulo As Integer
        modulo = iVal \ 256
        Return CByte(modulo)

    End Function

    ''' <summary>
    ''' Discards input repeatedly, calling Wait between rounds, until the port reports nothing
    ''' waiting. It then zeroes both frames and clears the output buffer and TT_InpBuffer, so the
    ''' next reply cannot mix with leftovers of an earlier exchange.
    ''' </summary>
    Private Sub FlushAll()

        Do While Me.BytesToRead > 0
            Me.DiscardInBuffer()
            Call Wait(5)
        Loop
        InitArray(TX_Word)
        InitArray(RX_Word)
        Me.DiscardInBuffer()
        Me.DiscardOutBuffer()
        TT_InpBuffer = ""

    End Sub
   
End Class
