Imports System.Diagnostics
Imports System.IO

''' <summary>The program as a user starts it: Mono runs the built exe and its main window opens.</summary>
Public Class StartTests

    Friend Shared Function WindowExists(ByVal title As String) As Boolean
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", "search --name """ & title & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim found As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return found.Trim <> ""
    End Function

    <Fact>
    Public Sub TheProgramOpensItsMainWindow()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TensoTester.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(exe)}
        Dim program As Process = Process.Start(info)
        Try
            Dim seen As Boolean = False
            For i As Integer = 1 To 60
                If WindowExists("^Tenso Tester$") Then seen = True : Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.True(seen, "the main window did not open")
            ' With the stand-ins up, Load opens MainConnection and Shown finds the serial port.
            Threading.Thread.Sleep(3000)
            Assert.False(WindowExists("^Database connection error$"))
            Assert.False(WindowExists("^Serial port error$"))
            Assert.False(program.HasExited)
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

End Class
