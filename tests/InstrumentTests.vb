Imports System.IO

''' <summary>
''' The program's serial classes against the instrument stand-in on the serial line that the test
''' run brings up (stubs/services.sh): the port opens, commands are answered and a test streams.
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

    Private Shared Sub WriteDecimal(ByVal cmd As clsTTSCommand, ByVal address As Integer, ByVal w1 As Integer, ByVal w2 As Integer, ByVal w3 As Integer)
        cmd.TT_Communique(0, address, w1, w2, w3, 2, True)
        Assert.Equal("", cmd.TT_ErrorCode)
    End Sub

    <Fact>
    Public Sub AWrittenParameterIsReadBack()
        Assert.True(gSerialPort.IsOpen)
        Dim cmd As New clsTTSCommand
        WriteDecimal(cmd, &HC218, 1234, 200, 65535)
        cmd.TT_AnswerCount = -1
        cmd.TT_Communique(0, &HC218, 0, 0, 0, 1, True)
        Dim a() As Byte = cmd.TT_Answer
        Assert.Equal(10, cmd.TT_AnswerCount)
        Assert.Equal(1234, a(0) + 256 * a(1))
        Assert.Equal(200, a(2) + 256 * a(3))
        Assert.Equal(65535, a(4) + 256 * a(5))
    End Sub

    <Fact>
    Public Sub ATestStreamsTheCurveWhoseResultsFollowAtC400()
        Dim cmd As New clsTTSCommand
        WriteDecimal(cmd, &HC20C, 0, 500, 500)
        WriteDecimal(cmd, &HC206, 20, 0, 0)
        cmd.TT_RunTest(101)
        Assert.Equal("", cmd.TT_ErrorCode)
        Dim curve() As Byte = CType(cmd.TT_Answer.Clone, Byte())
        Dim count As Integer = cmd.TT_AnswerCount
        Dim h0 As Integer = curve(0)
        Assert.Equal(400000, ConvertToInt(curve(1), curve(2), curve(3), curve(4)))
        Dim stepSize As Integer = curve(5)
        Dim peak As Integer = 0, peakIndex As Integer = 0
        For k As Integer = 6 To count - 2 Step 2
            Dim f As Integer = (curve(k) + 256 * curve(k + 1)) * h0
            If f > peak Then peak = f : peakIndex = (k - 4) \ 2
        Next

        cmd.TT_AnswerCount = -1
        For address As Integer = &HC400 To &HC43C Step 10
            cmd.TT_Communique(0, address, 0, 0, 0, 1, True)
            Assert.Equal("", cmd.TT_ErrorCode)
        Next
        Dim r() As Byte = cmd.TT_Answer
        Assert.Equal(peak, ConvertToInt(r(0), r(1), r(2), r(3)))
        Assert.Equal(peakIndex * stepSize, ConvertToInt(r(4), r(5), r(6), r(7)))
        Assert.True(ConvertToInt(r(8), r(9), r(10), r(11)) > 0)
        ' Work to break: the curve's force (cN) over its elongation (cm), up to the break.
        Dim work As Double = 0
        For k As Integer = 1 To peakIndex
            work += (curve(4 + 2 * k) + 256 * curve(5 + 2 * k)) * h0 * 0.980665 * stepSize * STEP_SIZE / 10
        Next
        Assert.Equal(work, ConvertToDouble(r(12), r(13), r(14), r(15), r(16), r(17)), 0)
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
