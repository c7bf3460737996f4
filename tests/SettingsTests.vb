Imports System.Configuration

''' <summary>frmSettings writes through the program's own clsParametri into the exe's config.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub OkWritesTheSerialLineAndCancelWritesNothing()
        ' The old values are put back in Finally, so later tests start from the serial settings
        ' they found.
        Dim oldBaud As Integer = objParam.BaudRate
        Dim oldTimeout As Integer = objParam.ComTimeout
        Try
            ShowSecondTab = True
            Dim f As New frmSettings
            f.Show()
            Application.DoEvents()
            ' ShowSecondTab is used up on opening: the form starts on tab 1 and clears the flag,
            ' so the next form opens on tab 0.
            Assert.Equal(1, f.TabControl1.SelectedIndex)
            Assert.False(ShowSecondTab)
            f.cmbBaudRate.Text = "19200"
            f.nudComTimeout.Value = 7
            f.cmdOK.PerformClick()
            Assert.Equal(19200, objParam.BaudRate)
            Assert.Equal(7, objParam.ComTimeout)
            ' OK must also write to the exe's config file, not only to objParam.
            Dim saved = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
            Assert.Equal("19200", saved.AppSettings.Settings("BaudRate").Value)

            f = New frmSettings
            f.Show()
            Application.DoEvents()
            Assert.Equal(0, f.TabControl1.SelectedIndex)
            Assert.Equal("19200", f.cmbBaudRate.Text)
            f.cmbBaudRate.Text = "9600"
            ' Cancel must leave objParam at the value OK saved.
            f.cmdCancel.PerformClick()
            Assert.Equal(19200, objParam.BaudRate)
        Finally
            objParam.BaudRate = oldBaud
            objParam.ComTimeout = oldTimeout
        End Try
    End Sub

End Class
