<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.lblMainConnection = New System.Windows.Forms.Label()
        Me.txbMainConnection = New System.Windows.Forms.TextBox()
        Me.ckbKeepJob = New System.Windows.Forms.CheckBox()
        Me.lblClampDelay = New System.Windows.Forms.Label()
        Me.nudClampDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblElongation = New System.Windows.Forms.Label()
        Me.nudElongation = New System.Windows.Forms.NumericUpDown()
        Me.lblCellForce = New System.Windows.Forms.Label()
        Me.nudCellForce = New System.Windows.Forms.NumericUpDown()
        Me.lblSerialPort = New System.Windows.Forms.Label()
        Me.cmbSerialPort = New System.Windows.Forms.ComboBox()
        Me.lblBaudRate = New System.Windows.Forms.Label()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.lblPCAddress = New System.Windows.Forms.Label()
        Me.nudPCAddress = New System.Windows.Forms.NumericUpDown()
        Me.lblDevAddress = New System.Windows.Forms.Label()
        Me.nudDevAddress = New System.Windows.Forms.NumericUpDown()
        Me.lblComTimeout = New System.Windows.Forms.Label()
        Me.nudComTimeout = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(590, 240)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblLanguage)
        Me.TabPage1.Controls.Add(Me.cmbLanguage)
        Me.TabPage1.Controls.Add(Me.lblMainConnection)
        Me.TabPage1.Controls.Add(Me.txbMainConnection)
        Me.TabPage1.Controls.Add(Me.ckbKeepJob)
        Me.TabPage1.Controls.Add(Me.lblClampDelay)
        Me.TabPage1.Controls.Add(Me.nudClampDelay)
        Me.TabPage1.Controls.Add(Me.lblElongation)
        Me.TabPage1.Controls.Add(Me.nudElongation)
        Me.TabPage1.Controls.Add(Me.lblCellForce)
        Me.TabPage1.Controls.Add(Me.nudCellForce)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(582, 214)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblSerialPort)
        Me.TabPage2.Controls.Add(Me.cmbSerialPort)
        Me.TabPage2.Controls.Add(Me.lblBaudRate)
        Me.TabPage2.Controls.Add(Me.cmbBaudRate)
        Me.TabPage2.Controls.Add(Me.lblPCAddress)
        Me.TabPage2.Controls.Add(Me.nudPCAddress)
        Me.TabPage2.Controls.Add(Me.lblDevAddress)
        Me.TabPage2.Controls.Add(Me.nudDevAddress)
        Me.TabPage2.Controls.Add(Me.lblComTimeout)
        Me.TabPage2.Controls.Add(Me.nudComTimeout)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(582, 214)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Serial line"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblLanguage
        '
        Me.lblLanguage.Location = New System.Drawing.Point(12, 18)
        Me.lblLanguage.Size = New System.Drawing.Size(150, 20)
        Me.lblLanguage.Text = "Language"
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.TabIndex = 0
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.Location = New System.Drawing.Point(170, 15)
        Me.cmbLanguage.Size = New System.Drawing.Size(250, 21)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.TabIndex = 1
        '
        'lblMainConnection
        '
        Me.lblMainConnection.Location = New System.Drawing.Point(12, 48)
        Me.lblMainConnection.Size = New System.Drawing.Size(150, 20)
        Me.lblMainConnection.Text = "Database connection"
        Me.lblMainConnection.Name = "lblMainConnection"
        Me.lblMainConnection.TabIndex = 2
        '
        'txbMainConnection
        '
        Me.txbMainConnection.Location = New System.Drawing.Point(170, 45)
        Me.txbMainConnection.Size = New System.Drawing.Size(390, 20)
        Me.txbMainConnection.Name = "txbMainConnection"
        Me.txbMainConnection.TabIndex = 3
        '
        'ckbKeepJob
        '
        Me.ckbKeepJob.Location = New System.Drawing.Point(170, 75)
        Me.ckbKeepJob.Size = New System.Drawing.Size(250, 20)
        Me.ckbKeepJob.Text = "Keep queued jobs"
        Me.ckbKeepJob.Name = "ckbKeepJob"
        Me.ckbKeepJob.TabIndex = 4
        '
        'lblClampDelay
        '
        Me.lblClampDelay.Location = New System.Drawing.Point(12, 108)
        Me.lblClampDelay.Size = New System.Drawing.Size(150, 20)
        Me.lblClampDelay.Text = "Clamp delay"
        Me.lblClampDelay.Name = "lblClampDelay"
        Me.lblClampDelay.TabIndex = 5
        '
        'nudClampDelay
        '
        Me.nudClampDelay.Location = New System.Drawing.Point(170, 105)
        Me.nudClampDelay.Size = New System.Drawing.Size(120, 20)
        Me.nudClampDelay.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudClampDelay.Name = "nudClampDelay"
        Me.nudClampDelay.TabIndex = 6
        '
        'lblElongation
        '
        Me.lblElongation.Location = New System.Drawing.Point(12, 138)
        Me.lblElongation.Size = New System.Drawing.Size(150, 20)
        Me.lblElongation.Text = "Elongation"
        Me.lblElongation.Name = "lblElongation"
        Me.lblElongation.TabIndex = 7
        '
        'nudElongation
        '
        Me.nudElongation.Location = New System.Drawing.Point(170, 135)
        Me.nudElongation.Size = New System.Drawing.Size(120, 20)
        Me.nudElongation.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudElongation.Name = "nudElongation"
        Me.nudElongation.TabIndex = 8
        '
        'lblCellForce
        '
        Me.lblCellForce.Location = New System.Drawing.Point(12, 168)
        Me.lblCellForce.Size = New System.Drawing.Size(150, 20)
        Me.lblCellForce.Text = "Cell force"
        Me.lblCellForce.Name = "lblCellForce"
        Me.lblCellForce.TabIndex = 9
        '
        'nudCellForce
        '
        Me.nudCellForce.Location = New System.Drawing.Point(170, 165)
        Me.nudCellForce.Size = New System.Drawing.Size(120, 20)
        Me.nudCellForce.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudCellForce.Name = "nudCellForce"
        Me.nudCellForce.TabIndex = 10
        '
        'lblSerialPort
        '
        Me.lblSerialPort.Location = New System.Drawing.Point(12, 18)
        Me.lblSerialPort.Size = New System.Drawing.Size(150, 20)
        Me.lblSerialPort.Text = "Serial port"
        Me.lblSerialPort.Name = "lblSerialPort"
        Me.lblSerialPort.TabIndex = 0
        '
        'cmbSerialPort
        '
        Me.cmbSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSerialPort.Location = New System.Drawing.Point(170, 15)
        Me.cmbSerialPort.Size = New System.Drawing.Size(200, 21)
        Me.cmbSerialPort.Name = "cmbSerialPort"
        Me.cmbSerialPort.TabIndex = 1
        '
        'lblBaudRate
        '
        Me.lblBaudRate.Location = New System.Drawing.Point(12, 48)
        Me.lblBaudRate.Size = New System.Drawing.Size(150, 20)
        Me.lblBaudRate.Text = "Baud rate"
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.TabIndex = 2
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudRate.Location = New System.Drawing.Point(170, 45)
        Me.cmbBaudRate.Size = New System.Drawing.Size(120, 21)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.TabIndex = 3
        '
        'lblPCAddress
        '
        Me.lblPCAddress.Location = New System.Drawing.Point(12, 78)
        Me.lblPCAddress.Size = New System.Drawing.Size(150, 20)
        Me.lblPCAddress.Text = "PC address"
        Me.lblPCAddress.Name = "lblPCAddress"
        Me.lblPCAddress.TabIndex = 4
        '
        'nudPCAddress
        '
        Me.nudPCAddress.Location = New System.Drawing.Point(170, 75)
        Me.nudPCAddress.Size = New System.Drawing.Size(120, 20)
        Me.nudPCAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPCAddress.Name = "nudPCAddress"
        Me.nudPCAddress.TabIndex = 5
        '
        'lblDevAddress
        '
        Me.lblDevAddress.Location = New System.Drawing.Point(12, 108)
        Me.lblDevAddress.Size = New System.Drawing.Size(150, 20)
        Me.lblDevAddress.Text = "Device address"
        Me.lblDevAddress.Name = "lblDevAddress"
        Me.lblDevAddress.TabIndex = 6
        '
        'nudDevAddress
        '
        Me.nudDevAddress.Location = New System.Drawing.Point(170, 105)
        Me.nudDevAddress.Size = New System.Drawing.Size(120, 20)
        Me.nudDevAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDevAddress.Name = "nudDevAddress"
        Me.nudDevAddress.TabIndex = 7
        '
        'lblComTimeout
        '
        Me.lblComTimeout.Location = New System.Drawing.Point(12, 138)
        Me.lblComTimeout.Size = New System.Drawing.Size(150, 20)
        Me.lblComTimeout.Text = "Timeout (s)"
        Me.lblComTimeout.Name = "lblComTimeout"
        Me.lblComTimeout.TabIndex = 8
        '
        'nudComTimeout
        '
        Me.nudComTimeout.Location = New System.Drawing.Point(170, 135)
        Me.nudComTimeout.Size = New System.Drawing.Size(120, 20)
        Me.nudComTimeout.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nudComTimeout.Name = "nudComTimeout"
        Me.nudComTimeout.TabIndex = 9
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(396, 262)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(502, 262)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(614, 304)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblMainConnection As System.Windows.Forms.Label
    Friend WithEvents txbMainConnection As System.Windows.Forms.TextBox
    Friend WithEvents ckbKeepJob As System.Windows.Forms.CheckBox
    Friend WithEvents lblClampDelay As System.Windows.Forms.Label
    Friend WithEvents nudClampDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblElongation As System.Windows.Forms.Label
    Friend WithEvents nudElongation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCellForce As System.Windows.Forms.Label
    Friend WithEvents nudCellForce As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSerialPort As System.Windows.Forms.Label
    Friend WithEvents cmbSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblPCAddress As System.Windows.Forms.Label
    Friend WithEvents nudPCAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDevAddress As System.Windows.Forms.Label
    Friend WithEvents nudDevAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblComTimeout As System.Windows.Forms.Label
    Friend WithEvents nudComTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
