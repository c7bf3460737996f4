<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdClose = New System.Windows.Forms.PictureBox
        Me.cmdHelp = New System.Windows.Forms.PictureBox
        Me.cmdSettings = New System.Windows.Forms.PictureBox
        Me.cmdDataRetrieve = New System.Windows.Forms.PictureBox
        Me.cmdTest = New System.Windows.Forms.PictureBox
        Me.lblVersion = New System.Windows.Forms.Label
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDataRetrieve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.BackgroundImage = CType(resources.GetObject("cmdClose.BackgroundImage"), System.Drawing.Image)
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdClose.Location = New System.Drawing.Point(1352, 816)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 40)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.TabStop = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.Transparent
        Me.cmdHelp.BackgroundImage = CType(resources.GetObject("cmdHelp.BackgroundImage"), System.Drawing.Image)
        Me.cmdHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdHelp.Location = New System.Drawing.Point(1288, 816)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(40, 40)
        Me.cmdHelp.TabIndex = 8
        Me.cmdHelp.TabStop = False
        '
        'cmdSettings
        '
        Me.cmdSettings.BackColor = System.Drawing.Color.Transparent
        Me.cmdSettings.BackgroundImage = CType(resources.GetObject("cmdSettings.BackgroundImage"), System.Drawing.Image)
        Me.cmdSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSettings.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSettings.Location = New System.Drawing.Point(912, 376)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.Size = New System.Drawing.Size(342, 75)
        Me.cmdSettings.TabIndex = 7
        Me.cmdSettings.TabStop = False
        '
        'cmdDataRetrieve
        '
        Me.cmdDataRetrieve.BackColor = System.Drawing.Color.Transparent
        Me.cmdDataRetrieve.BackgroundImage = CType(resources.GetObject("cmdDataRetrieve.BackgroundImage"), System.Drawing.Image)
        Me.cmdDataRetrieve.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDataRetrieve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDataRetrieve.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdDataRetrieve.Location = New System.Drawing.Point(912, 264)
        Me.cmdDataRetrieve.Name = "cmdDataRetrieve"
        Me.cmdDataRetrieve.Size = New System.Drawing.Size(342, 75)
        Me.cmdDataRetrieve.TabIndex = 6
        Me.cmdDataRetrieve.TabStop = False
        '
        'cmdTest
        '
        Me.cmdTest.BackColor = System.Drawing.Color.Transparent
        Me.cmdTest.BackgroundImage = CType(resources.GetObject("cmdTest.BackgroundImage"), System.Drawing.Image)
        Me.cmdTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdTest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTest.Location = New System.Drawing.Point(912, 152)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(342, 75)
        Me.cmdTest.TabIndex = 5
        Me.cmdTest.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVersion.Location = New System.Drawing.Point(24, 872)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(129, 13)
        Me.lblVersion.TabIndex = 11
        Me.lblVersion.Text = "Last update 02/Jun/2009"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1440, 900)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdSettings)
        Me.Controls.Add(Me.cmdDataRetrieve)
        Me.Controls.Add(Me.cmdTest)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tenso Tester"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDataRetrieve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#Region "bottoni"
    Private WithEvents cmdClose As System.Windows.Forms.PictureBox
    Private WithEvents cmdHelp As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSettings As System.Windows.Forms.PictureBox
    Friend WithEvents cmdDataRetrieve As System.Windows.Forms.PictureBox
    Private WithEvents cmdTest As System.Windows.Forms.PictureBox
#End Region
    Friend WithEvents lblVersion As System.Windows.Forms.Label

End Class
