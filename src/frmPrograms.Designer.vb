<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrograms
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrograms))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdNuovo = New System.Windows.Forms.Button()
        Me.cmdCopia = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.IdProgram = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Program_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdNuovo
        '
        Me.cmdNuovo.BackColor = System.Drawing.Color.Transparent
        Me.cmdNuovo.BackgroundImage = CType(resources.GetObject("cmdNuovo.BackgroundImage"), System.Drawing.Image)
        Me.cmdNuovo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNuovo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdNuovo.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdNuovo.FlatAppearance.BorderSize = 0
        Me.cmdNuovo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdNuovo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdNuovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdNuovo.Location = New System.Drawing.Point(448, 40)
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Size = New System.Drawing.Size(136, 40)
        Me.cmdNuovo.TabIndex = 0
        Me.cmdNuovo.Text = "&ADD program"
        Me.cmdNuovo.UseVisualStyleBackColor = False
        '
        'cmdCopia
        '
        Me.cmdCopia.BackColor = System.Drawing.Color.Transparent
        Me.cmdCopia.BackgroundImage = CType(resources.GetObject("cmdCopia.BackgroundImage"), System.Drawing.Image)
        Me.cmdCopia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCopia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCopia.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdCopia.FlatAppearance.BorderSize = 0
        Me.cmdCopia.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdCopia.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdCopia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCopia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdCopia.Location = New System.Drawing.Point(448, 88)
        Me.cmdCopia.Name = "cmdCopia"
        Me.cmdCopia.Size = New System.Drawing.Size(136, 40)
        Me.cmdCopia.TabIndex = 1
        Me.cmdCopia.Text = "&COPY program"
        Me.cmdCopia.UseVisualStyleBackColor = False
        '
        'cmdModifica
        '
        Me.cmdModifica.BackColor = System.Drawing.Color.Transparent
        Me.cmdModifica.BackgroundImage = CType(resources.GetObject("cmdModifica.BackgroundImage"), System.Drawing.Image)
        Me.cmdModifica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdModifica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdModifica.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdModifica.FlatAppearance.BorderSize = 0
        Me.cmdModifica.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdModifica.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdModifica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdModifica.Location = New System.Drawing.Point(448, 136)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(136, 40)
        Me.cmdModifica.TabIndex = 2
        Me.cmdModifica.Text = "&MODIFY program"
        Me.cmdModifica.UseVisualStyleBackColor = False
        '
        'cmdElimina
        '
        Me.cmdElimina.BackColor = System.Drawing.Color.Transparent
        Me.cmdElimina.BackgroundImage = CType(resources.GetObject("cmdElimina.BackgroundImage"), System.Drawing.Image)
        Me.cmdElimina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdElimina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdElimina.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdElimina.FlatAppearance.BorderSize = 0
        Me.cmdElimina.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdElimina.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdElimina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdElimina.Location = New System.Drawing.Point(448, 184)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(136, 40)
        Me.cmdElimina.TabIndex = 3
        Me.cmdElimina.Text = "&DELETE program"
        Me.cmdElimina.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.AutoSize = True
        Me.lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitolo.Location = New System.Drawing.Point(8, 16)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(163, 16)
        Me.lblTitolo.TabIndex = 5
        Me.lblTitolo.Text = "Existing programs are:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdProgram, Me.Program_Name})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(11, 40)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(421, 379)
        Me.DataGridView1.TabIndex = 6
        '
        'IdProgram
        '
        Me.IdProgram.DataPropertyName = "IdProgram"
        Me.IdProgram.HeaderText = "Column1"
        Me.IdProgram.Name = "IdProgram"
        '
        'Program_Name
        '
        Me.Program_Name.DataPropertyName = "Program_Name"
        Me.Program_Name.HeaderText = "Column1"
        Me.Program_Name.Name = "Program_Name"
        '
        'frmPrograms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 431)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdElimina)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.cmdCopia)
        Me.Controls.Add(Me.cmdNuovo)
        Me.Controls.Add(Me.lblTitolo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrograms"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PROGRAMMING"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdNuovo As System.Windows.Forms.Button
    Friend WithEvents cmdCopia As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents IdProgram As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Program_Name As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
