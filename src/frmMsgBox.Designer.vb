<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgBox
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsgBox))
        Me.lblMsg = New System.Windows.Forms.Label
        Me.cmd3 = New System.Windows.Forms.Button
        Me.cmd2 = New System.Windows.Forms.Button
        Me.pbIcon = New System.Windows.Forms.PictureBox
        Me.cmd1 = New System.Windows.Forms.Button
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsg.AutoEllipsis = True
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Firebrick
        Me.lblMsg.Location = New System.Drawing.Point(128, 8)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(490, 120)
        Me.lblMsg.TabIndex = 20
        Me.lblMsg.Text = "SEI SICURO DI VOLER ANNULLARE L'INTERO LAVORO?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "INFORMAZIONI UTILI:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nel caso si decida di annullare il lavoro, verranno" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "salvati sul database solamente i test completati" & _
            " con successo!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmd3
        '
        Me.cmd3.BackColor = System.Drawing.Color.Transparent
        Me.cmd3.BackgroundImage = My.Resources.Resources.cmdGeneral
        Me.cmd3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd3.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmd3.FlatAppearance.BorderSize = 0
        Me.cmd3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmd3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd3.Location = New System.Drawing.Point(132, 152)
        Me.cmd3.Name = "cmd3"
        Me.cmd3.Size = New System.Drawing.Size(136, 40)
        Me.cmd3.TabIndex = 2
        Me.cmd3.Text = "cmd3"
        Me.cmd3.UseVisualStyleBackColor = False
        '
        'cmd2
        '
        Me.cmd2.BackColor = System.Drawing.Color.Transparent
        Me.cmd2.BackgroundImage = My.Resources.Resources.cmdGeneral
        Me.cmd2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd2.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmd2.FlatAppearance.BorderSize = 0
        Me.cmd2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd2.Location = New System.Drawing.Point(305, 152)
        Me.cmd2.Name = "cmd2"
        Me.cmd2.Size = New System.Drawing.Size(136, 40)
        Me.cmd2.TabIndex = 1
        Me.cmd2.Text = "cmd2"
        Me.cmd2.UseVisualStyleBackColor = False
        '
        'pbIcon
        '
        Me.pbIcon.BackColor = System.Drawing.Color.Transparent
        Me.pbIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbIcon.Location = New System.Drawing.Point(8, 8)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(104, 96)
        Me.pbIcon.TabIndex = 24
        Me.pbIcon.TabStop = False
        '
        'cmd1
        '
        Me.cmd1.BackColor = System.Drawing.Color.Transparent
        Me.cmd1.BackgroundImage = My.Resources.Resources.cmdGeneral
        Me.cmd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd1.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmd1.FlatAppearance.BorderSize = 0
        Me.cmd1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd1.Location = New System.Drawing.Point(482, 152)
        Me.cmd1.Name = "cmd1"
        Me.cmd1.Size = New System.Drawing.Size(136, 40)
        Me.cmd1.TabIndex = 0
        Me.cmd1.Text = "cmd1"
        Me.cmd1.UseVisualStyleBackColor = False
        '
        'frmMsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 204)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbIcon)
        Me.Controls.Add(Me.cmd3)
        Me.Controls.Add(Me.cmd2)
        Me.Controls.Add(Me.cmd1)
        Me.Controls.Add(Me.lblMsg)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMsgBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Message"
        Me.TopMost = True
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents cmd1 As System.Windows.Forms.Button
    Friend WithEvents cmd2 As System.Windows.Forms.Button
    Friend WithEvents cmd3 As System.Windows.Forms.Button
    Friend WithEvents pbIcon As System.Windows.Forms.PictureBox
End Class
