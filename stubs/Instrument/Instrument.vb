' Stand-in for the yarn tensile tester, which does not exist on this machine. It plays the
' instrument on its end of the serial line (a pty made by socat): it checks each 14-byte frame
' (addresses from the program's config, checksum as TensoModule.Compute_Checksum), answers every
' command once and promptly, keeps the parameters the program writes, and for command 101 streams
' a force/elongation curve computed from them, whose results it then serves at 0xC400.
'
' Usage: mono Instrument.exe --tty PATH --config TensoTester.exe.config
'                            [--fail CMD:STATUS] [--control FILE] [--seed N]
' --fail answers STATUS once to the next command CMD (for instance 100:40, a soft error the
' program handles); a line CMD:STATUS written into the control file does the same while it runs.
Imports System.IO
Imports System.Threading
Imports System.Xml

Module Instrument

    Private pc As Byte = 1
    Private dev As Byte = 2
    Private port As FileStream
    Private ReadOnly mem(&HFFFF + 16) As Byte
    Private failCommand As Integer = -1
    Private failStatus As Integer
    Private controlFile As String
    Private random As New Random(1)

    Sub Main(ByVal args() As String)
        Dim tty As String = Nothing
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--tty" : tty = args(i + 1)
                Case "--config" : ReadAddresses(args(i + 1))
                Case "--fail" : ArmFailure(args(i + 1))
                Case "--control" : controlFile = args(i + 1)
                Case "--seed" : random = New Random(CInt(args(i + 1)))
            End Select
        Next
        port = New FileStream(tty, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Console.WriteLine("Instrument stand-in on " & tty & ", PC address " & pc & ", device address " & dev)
        Dim buffer As New List(Of Byte)
        Dim one(0) As Byte
        Do
            If port.Read(one, 0, 1) <= 0 Then Thread.Sleep(10) : Continue Do
            buffer.Add(one(0))
            If buffer.Count < 14 Then Continue Do
            Dim frame() As Byte = buffer.GetRange(0, 14).ToArray
            If frame(0) <> dev OrElse frame(1) <> pc OrElse frame(2) <> Checksum(frame) Then
                buffer.RemoveAt(0)
                Continue Do
            End If
            buffer.RemoveRange(0, 14)
            Answer(frame)
        Loop
    End Sub

    Private Sub ReadAddresses(ByVal config As String)
        Dim doc As New XmlDocument
        doc.Load(config)
        For Each node As XmlElement In doc.SelectNodes("/configuration/appSettings/add")
            If node.GetAttribute("key") = "PCAddress" Then pc = CByte(node.GetAttribute("value"))
            If node.GetAttribute("key") = "DevAddress" Then dev = CByte(node.GetAttribute("value"))
        Next
    End Sub

    Private Sub ArmFailure(ByVal spec As String)
        Dim parts() As String = spec.Trim.Split(":"c)
        failCommand = CInt(parts(0))
        failStatus = CInt(parts(1))
    End Sub

    ''' <summary>(b0 + b1 + b3 + ... + b13 + 1) mod 256, as the program computes it.</summary>
    Private Function Checksum(ByVal f() As Byte) As Byte
        Dim sum As Integer = 1
        For i As Integer = 0 To 13
            If i <> 2 Then sum += f(i)
        Next
        Return CByte(sum Mod 256)
    End Function

    Private Sub Send(ByVal status As Integer, Optional ByVal data() As Byte = Nothing)
        Dim f(13) As Byte
        f(0) = pc
        f(1) = dev
        f(3) = CByte(status)
        For i As Integer = 0 To 9
            f(4 + i) = If(data Is Nothing OrElse i >= data.Length, CByte(32), data(i))
        Next
        f(2) = Checksum(f)
        port.Write(f, 0, 14)
        port.Flush()
    End Sub

    Private Sub Answer(ByVal f() As Byte)
        Dim command As Integer = f(13)
        If controlFile IsNot Nothing AndAlso File.Exists(controlFile) Then
            ArmFailure(File.ReadAllText(controlFile))
            File.Delete(controlFile)
        End If
        If command = failCommand Then
            failCommand = -1
            Send(failStatus)
            Return
        End If
        Dim address As Integer = f(5) + 256 * f(6)
        Select Case command
            Case 1
                Dim data(9) As Byte
                Array.Copy(mem, address, data, 0, 10)
                Send(13, data)
            Case 2, 7
                Array.Copy(f, 7, mem, address, 6)
                Send(13)
            Case 101
                RunTest()
            Case Else
                Send(13)
        End Select
    End Sub

    Private Function Word(ByVal address As Integer, ByVal n As Integer) As Integer
        Return mem(address + 2 * n) + 256 * mem(address + 2 * n + 1)
    End Function

    ''' <summary>A "decimal" parameter as SetMoreData writes it: w1 + 65536 w2 + w3 / 10000.</summary>
    Private Function DecimalAt(ByVal address As Integer) As Double
        Return Word(address, 0) + 65536.0 * Word(address, 1) + Word(address, 2) / 10000.0
    End Function

    Private Sub PutInt(ByVal offset As Integer, ByVal value As Integer)
        Array.Copy(BitConverter.GetBytes(value), 0, mem, &HC400 + offset, 4)
    End Sub

    ''' <summary>
    ''' Integer part and fraction digits as TensoModule.ConvertToDouble reads them; a fraction
    ''' with a leading zero cannot be sent, so such values keep one decimal.
    ''' </summary>
    Private Sub PutDouble(ByVal offset As Integer, ByVal value As Double)
        value = Math.Max(0, value)
        Dim whole As Integer = CInt(Math.Floor(value))
        Dim fraction As Integer = CInt(Math.Round((value - whole) * 100))
        If fraction >= 100 Then whole += 1 : fraction = 0
        If fraction < 10 Then fraction = CInt(Math.Round(fraction / 10.0)) Else If fraction Mod 10 = 0 Then fraction \= 10
        PutInt(offset, whole)
        mem(&HC400 + offset + 4) = CByte(fraction Mod 256)
        mem(&HC400 + offset + 5) = CByte(fraction \ 256)
    End Sub

    ''' <summary>One specimen: the curve from the written parameters, streamed, and its results.</summary>
    Private Sub RunTest()
        Const STEP_MM As Double = 0.00125
        Dim speed As Double = If(Word(&HC20C, 1) > 0, Word(&HC20C, 1), 500)
        Dim gauge As Double = If(Word(&HC20C, 2) > 0, Word(&HC20C, 2), 500)
        Dim tex As Double = DecimalAt(&HC206)
        If tex <= 0 Then tex = 20
        Dim pretension As Double = DecimalAt(&HC212) / 0.980665
        ' Each specimen differs: tenacity about 15 cN/tex and elongation about 6 %, a few % apart.
        Dim tenacity As Double = 15 * (1 + (random.NextDouble - 0.5) * 0.2)
        Dim elongation As Double = 6 * (1 + (random.NextDouble - 0.5) * 0.2)
        Dim breakForce As Double = tenacity * tex / 0.980665
        Dim breakSteps As Double = elongation * gauge / 100 / STEP_MM
        Dim stepSize As Integer = CInt(Math.Max(1, Math.Min(255, Math.Round(breakSteps / 200))))
        Dim n As Integer = CInt(Math.Round(breakSteps / stepSize))
        Dim force As New List(Of Double)
        For k As Integer = 1 To n
            Dim u As Double = k / n
            force.Add(pretension + (breakForce - pretension) * (0.6 * (1 - Math.Exp(-6 * u)) / (1 - Math.Exp(-6)) + 0.4 * u))
        Next
        Dim peak As Double = force(n - 1)
        force.Add(0.3 * peak)
        force.Add(0.05 * peak)
        While force.Count Mod 5 <> 0
            force.Add(0)
        End While
        Dim h0 As Integer = CInt(Math.Max(1, Math.Ceiling(peak / 65535)))
        Dim raw(force.Count - 1) As Integer
        For k As Integer = 0 To force.Count - 1
            raw(k) = CInt(Math.Round(force(k) / h0))
        Next

        Send(13)
        ' The specimen takes as long as pulling it to break at the written speed; a busy frame (7)
        ' each second keeps the program's watchdog quiet meanwhile.
        Dim seconds As Double = n * stepSize * STEP_MM / speed * 60
        For s As Integer = 1 To CInt(Math.Floor(seconds))
            Thread.Sleep(1000)
            Send(7)
        Next
        Thread.Sleep(CInt((seconds - Math.Floor(seconds)) * 1000))
        Dim header(5) As Byte
        header(0) = CByte(h0)
        Array.Copy(BitConverter.GetBytes(CInt(Math.Round(gauge / STEP_MM))), 0, header, 1, 4)
        header(5) = CByte(stepSize)
        Send(8, header)
        For k As Integer = 0 To raw.Length - 1 Step 5
            Dim data(9) As Byte
            For j As Integer = 0 To 4
                data(2 * j) = CByte(raw(k + j) Mod 256)
                data(2 * j + 1) = CByte(raw(k + j) \ 256)
            Next
            Send(9, data)
        Next
        Send(10)

        ' The results of that same curve, at 0xC400 in the layout ReadMoreData decodes.
        Dim mmPerSample As Double = stepSize * STEP_MM
        Dim gfAt As Func(Of Double, Double) = Function(percent) force(Math.Max(0, Math.Min(n - 1, CInt(Math.Round(percent / 100 * gauge / mmPerSample)) - 1)))
        PutInt(0, raw(n - 1) * h0)
        PutInt(4, n * stepSize)
        PutInt(8, CInt(Math.Round(n * mmPerSample / speed * 60000)))
        Dim work As Double = 0
        Dim partialWork As Double = 0
        Dim f1 As Double = DecimalAt(&HC21A)
        Dim f2 As Double = DecimalAt(&HC220)
        For k As Integer = 0 To n - 1
            Dim cN As Double = force(k) * 0.980665
            work += cN * mmPerSample / 10
            If cN >= f1 AndAlso cN <= f2 Then partialWork += cN * mmPerSample / 10
        Next
        PutDouble(12, work)
        PutDouble(18, partialWork)
        Dim e1 As Double = DecimalAt(&HC228)
        Dim e2 As Double = DecimalAt(&HC22E)
        PutDouble(24, If(e2 > e1, (gfAt(e2) - gfAt(e1)) * 0.980665 / tex / ((e2 - e1) / 100), 0))
        Dim first As Double = elongation / 10
        PutDouble(30, (gfAt(first) - pretension) * 0.980665 / tex / (first / 100))
        Dim im1 As Double = DecimalAt(&HC23C)
        Dim im2 As Double = DecimalAt(&HC242)
        PutDouble(36, If(im1 > 0, (gfAt(im1) - pretension) * 0.980665 / tex / (im1 / 100), 0))
        PutDouble(42, If(im2 > 0, (gfAt(im2) - pretension) * 0.980665 / tex / (im2 / 100), 0))
        Dim threshold As Double = DecimalAt(&HC248)
        Dim reached As Integer = force.FindIndex(Function(x) x * 0.980665 >= threshold)
        If threshold <= 0 OrElse reached < 0 OrElse reached >= n Then reached = -1
        PutDouble(48, If(reached < 0, 0, (reached + 1) * mmPerSample / gauge * 100))
        PutDouble(54, If(reached < 0, 0, (reached + 1) * mmPerSample))
        Dim atElongation As Double = DecimalAt(&HC24E)
        PutDouble(60, If(atElongation > 0 AndAlso atElongation <= elongation, gfAt(atElongation), 0))
    End Sub

End Module
