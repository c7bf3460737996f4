''' <summary>
''' Settings dialog. The first page holds the language, the database connection, KeepJob and the
''' instrument values; the second page (index 1) holds the serial line. OK writes every value
''' through objParam, which saves the exe's config; Cancel closes and writes nothing.
''' </summary>
Public Class frmSettings

    Private Sub frmSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ObjGlobalization.SetControlsAttribute(Me)

        ' Languages are shown as frmNewJob.CaricaLingue shows them, "CODE - DESCRIPTION". tbLang has
        ' no rows (and no columns) when the language files could not be read.
        cmbLanguage.Items.Clear()
        For Each row As DataRow In tbLang.Rows
            cmbLanguage.Items.Add(row(1) + " - " + row(2))
            If row(1).ToString = objParam.CodLanguage Then cmbLanguage.SelectedIndex = cmbLanguage.Items.Count - 1
        Next
        txbMainConnection.Text = objParam.MainConnection
        ckbKeepJob.Checked = (objParam.KeepJob <> "N")
        nudClampDelay.Value = objParam.ClampDelay
        nudElongation.Value = objParam.Elongation
        nudCellForce.Value = objParam.CellForce

        cmbSerialPort.Items.Clear()
        For Each s As String In My.Computer.Ports.SerialPortNames
            cmbSerialPort.Items.Add(s)
        Next
        cmbSerialPort.SelectedIndex = cmbSerialPort.Items.IndexOf(objParam.SerialPort)
        cmbBaudRate.Text = objParam.BaudRate.ToString
        nudPCAddress.Value = objParam.PCAddress
        nudDevAddress.Value = objParam.DevAddress
        nudComTimeout.Value = objParam.ComTimeout

        ' frmMain sets the flag when the configured serial port does not exist.
        If ShowSecondTab Then
            TabControl1.SelectedIndex = 1
            ShowSecondTab = False
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        With objParam
            If cmbLanguage.SelectedIndex >= 0 Then
                Dim row As DataRow = tbLang.Rows(cmbLanguage.SelectedIndex)
                .IdLanguage = CInt(row(0))
                .CodLanguage = row(1).ToString
                .DesLanguage = row(2).ToString
            End If
            If ckbKeepJob.Checked Then
                .KeepJob = "Y"
            Else
                .KeepJob = "N"
            End If
            .ClampDelay = nudClampDelay.Value
            .Elongation = nudElongation.Value
            .CellForce = nudCellForce.Value

            ' With no port listed the configured one is kept.
            If cmbSerialPort.SelectedIndex >= 0 Then .SerialPort = cmbSerialPort.Text
            .BaudRate = CInt(cmbBaudRate.Text)
            .PCAddress = nudPCAddress.Value
            .DevAddress = nudDevAddress.Value
            .ComTimeout = nudComTimeout.Value
        End With

        ' A new connection string is applied at once, so that Test and Data retrieval see the new
        ' state. A failure is reported as frmMain_Load reports it.
        If txbMainConnection.Text <> objParam.MainConnection Then
            objParam.MainConnection = txbMainConnection.Text
            CloseMainConnection()
            Try
                OpenMainConnection(objParam.MainConnection)
            Catch exMy As Exception
                MessageBox.Show(exMy.Message, "Database connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
