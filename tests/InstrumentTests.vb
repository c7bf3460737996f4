Imports System.IO

''' <summary>
''' The program's serial classes against the instrument stand-in on the serial line that the test
''' run brings up (stubs/services.sh): the port opens, the program's frames are answered and a soft
''' error is handled. A test's curve and results are read in TestingScreenTests' job run.
''' </summary>
<Collection("serial line")>
Public Class InstrumentTests
    Implements IDisposable

    Private ReadOnly reader As clsTTSDataReader

    Public Sub New()
        gSerialPort.TT_Initialize(objParam.SerialPort)
        reader = New clsTTSDataReader
        reader.StartThread()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reader.StopThread()
        gSerialPort.Close()
    End Sub

    <Fact>
    Public Sub AWrittenParameterIsReadBack()
        Assert.True(gSerialPort.IsOpen)
        Dim cmd As New clsTTSCommand
        cmd.TT_Communique(0, &HC218, 1234, 200, 65535, 2, True)
        Assert.Equal("", cmd.TT_ErrorCode)
        cmd.TT_AnswerCount = -1
        cmd.TT_Communique(0, &HC218, 0, 0, 0, 1, True)
        Dim a() As Byte = cmd.TT_Answer
        Assert.Equal(10, cmd.TT_AnswerCount)
        Assert.Equal(1234, a(0) + 256 * a(1))
        Assert.Equal(200, a(2) + 256 * a(3))
        Assert.Equal(65535, a(4) + 256 * a(5))
    End Sub

    ''' <summary>
    ''' A frame as the reader queues it, holding bytes from position first on: byte 3 is a reply's
    ''' status and four 255 from byte 0 mark a timeout.
    ''' </summary>
    Private Shared Sub Queue(ByVal first As Integer, ByVal ParamArray bytes() As Byte)
        Dim frame As New clsTTSByteArrQueue.ByteArray
        bytes.CopyTo(frame.bArray, first)
        gBigQueue.ConEnqueue(frame)
    End Sub

    <Fact>
    Public Sub ATimeoutDuringATestWaitsForTheNextFrame()
        ' The test's frames are queued here; the instrument's one answer to command 18 is left
        ' unread.
        reader.SuspendThread()
        gBigQueue.Clear()
        Queue(3, 13)
        Queue(3, 8, 1, 2, 3, 4, 5, 6)
        Queue(0, 255, 255, 255, 255)
        Queue(3, 9, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20)
        Queue(3, 10)
        Dim cmd As New clsTTSCommand
        cmd.TT_RunTest(18)
        Assert.False(cmd.TT_Repeat)
        Assert.Equal(16, cmd.TT_AnswerCount)
        Assert.Equal(CByte(11), cmd.TT_Answer(6))
        Assert.EndsWith("020 ", cmd.TT_HexAnswer)
    End Sub

    <Fact>
    Public Sub ASoftErrorIsReportedAndTheRepeatedCommandIsAnswered()
        File.WriteAllText(Environment.GetEnvironmentVariable("INSTRUMENT_CONTROL"), "100:40")
        Dim cmd As New clsTTSCommand
        cmd.TT_Communique(0, 0, 0, 0, 0, 100, True)
        Assert.Equal("HelpF6440", cmd.TT_ErrorCode)
        Assert.True(cmd.TT_Repeat)
        Assert.False(cmd.TT_Send100First)
        cmd.TT_Communique(0, 0, 0, 0, 0, 100, True)
        Assert.Equal("", cmd.TT_ErrorCode)
        Assert.False(cmd.TT_Repeat)
    End Sub

End Class

''' <summary>The stop commands that frmTesting sends on its own port after closing gSerialPort.</summary>
<Collection("serial line")>
Public Class StopCommandTests

    <Fact>
    Public Sub TheStopCommandsAreAnswered()
        Dim comm As New clsCommunication
        comm.TT_Initialize(objParam.SerialPort, CByte(objParam.PCAddress), CByte(objParam.DevAddress), objParam.ComTimeout)
        Try
            comm.TT_Communique(0, 0, 0, 0, 0, 18)
            comm.TT_Communique(0, 0, 0, 0, 0, 11)
            Assert.Equal(20, comm.TT_AnswerCount)
        Finally
            comm.Close()
        End Try
    End Sub

End Class
