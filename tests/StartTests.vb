Imports System.Diagnostics
Imports System.IO
Imports System.Reflection

''' <summary>The program as a user starts it: Mono runs the built exe and its main window opens.</summary>
Public Class StartTests

    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it keeps firing while a modal dialog runs
    ''' its own message loop.
    ''' </summary>
    Private WithEvents answerTimer As New Timer
    Private shownText As String = ""

    Friend Shared Function WindowExists(ByVal title As String) As Boolean
        ' xdotool treats the name as a pattern, hence the anchored titles passed in; it prints one
        ' window id per match and nothing when none matches.
        Dim info As New ProcessStartInfo("xdotool", "search --name """ & title & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim p As Process = Process.Start(info)
        ' Reading the output before WaitForExit keeps a full pipe from blocking the child process.
        Dim found As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return found.Trim <> ""
    End Function

    <Fact>
    Public Sub TheProgramOpensItsMainWindow()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TensoTester.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """")
        info.UseShellExecute = False
        info.WorkingDirectory = Path.GetDirectoryName(exe)
        Dim program As Process = Process.Start(info)
        Try
            Dim seen As Boolean = False
            ' Polls up to 60 times, 500 ms apart, so the window has about 30 seconds to appear.
            For i As Integer = 1 To 60
                If WindowExists("^Tenso Tester$") Then
                    seen = True
                    Exit For
                End If
                Threading.Thread.Sleep(500)
            Next
            Assert.True(seen, "the main window did not open")
            ' With the stand-ins up, Load opens MainConnection and Shown finds the serial port.
            Threading.Thread.Sleep(3000)
            ' Any error dialog would have appeared during the 3-second wait, and the process must
            ' still be running.
            Assert.False(WindowExists("^Database connection error$"))
            Assert.False(WindowExists("^Serial port error$"))
            Assert.False(program.HasExited)
        Finally
            ' Kills only a live process, so a failed assert does not leave the program open.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Answers, a dialog a tick, what frmMain_Click opens: TASTO 2 in its frmMsgBox, then the
    ''' message box that follows, whose text it keeps.
    ''' </summary>
    Private Sub answerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerTimer.Tick
        ' Exit For handles one dialog per tick, since closing a form changes OpenForms while the
        ' loop runs.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmMsgBox Then
                CType(f, frmMsgBox).cmd2.PerformClick()
                Exit For
            End If
            If f.GetType.Name = "MessageBoxForm" Then
                ' The message box form keeps its text in a non-public field, read here by
                ' reflection before the box is closed.
                shownText = CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                f.Close()
                Exit For
            End If
        Next
    End Sub

    <Fact>
    Public Sub AClickOnTheMainWindowSaysWhichButtonOfItsBoxWasPressed()
        Dim main As New frmMain
        answerTimer.Interval = 200
        answerTimer.Start()
        Try
            ' This call returns only after the dialogs it opens are closed; the timer answers them
            ' in the meantime.
            TestingScreenTests.Click(main)
        Finally
            answerTimer.Stop()
            main.Dispose()
        End Try
        Assert.Equal("Premuto TASTO 2", shownText)
    End Sub

End Class
