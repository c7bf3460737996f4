<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectProg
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectProg))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.IDProgram = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Program_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmd3 = New System.Windows.Forms.Button
        Me.cmd2 = New System.Windows.Forms.Button
        Me.cmd1 = New System.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDProgram, Me.Program_Name})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(9, 79)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(424, 246)
        Me.DataGridView1.TabIndex = 9
        '
        'IDProgram
        '
        Me.IDProgram.DataPropertyName = "IDProgram"
        Me.IDProgram.HeaderText = "Column1"
        Me.IDProgram.Name = "IDProgram"
        '
        'Program_Name
        '
        Me.Program_Name.DataPropertyName = "Program_Name"
        Me.Program_Name.HeaderText = "Column1"
        Me.Program_Name.Name = "Program_Name"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(341, 40)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "What do you want to do?"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(6, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(424, 24)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "I want to choose an available program!"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(6, 341)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(424, 24)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "I want to use my personal settings!"
        '
        'cmd3
        '
        Me.cmd3.BackColor = System.Drawing.Color.Transparent
        Me.cmd3.BackgroundImage = CType(resources.GetObject("cmd3.BackgroundImage"), System.Drawing.Image)
        Me.cmd3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd3.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmd3.FlatAppearance.BorderSize = 0
        Me.cmd3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmd3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmd3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd3.Location = New System.Drawing.Point(297, 368)
        Me.cmd3.Name = "cmd3"
        Me.cmd3.Size = New System.Drawing.Size(136, 40)
        Me.cmd3.TabIndex = 23
        Me.cmd3.Text = "Test FABRIC"
        Me.cmd3.UseVisualStyleBackColor = False
        '
        'cmd2
        '
        Me.cmd2.BackColor = System.Drawing.Color.Transparent
        Me.cmd2.BackgroundImage = CType(resources.GetObject("cmd2.BackgroundImage"), System.Drawing.Image)
        Me.cmd2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd2.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmd2.FlatAppearance.BorderSize = 0
        Me.cmd2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmd2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd2.Location = New System.Drawing.Point(153, 368)
        Me.cmd2.Name = "cmd2"
        Me.cmd2.Size = New System.Drawing.Size(136, 40)
        Me.cmd2.TabIndex = 22
        Me.cmd2.Text = "Test LEA"
        Me.cmd2.UseVisualStyleBackColor = False
        '
        'cmd1
        '
        Me.cmd1.BackColor = System.Drawing.Color.Transparent
        Me.cmd1.BackgroundImage = CType(resources.GetObject("cmd1.BackgroundImage"), System.Drawing.Image)
        Me.cmd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd1.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmd1.FlatAppearance.BorderSize = 0
        Me.cmd1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmd1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd1.Location = New System.Drawing.Point(9, 368)
        Me.cmd1.Name = "cmd1"
        Me.cmd1.Size = New System.Drawing.Size(136, 40)
        Me.cmd1.TabIndex = 20
        Me.cmd1.Text = "Test YARN"
        Me.cmd1.UseVisualStyleBackColor = False
        '
        'frmSelectProg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 416)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd3)
        Me.Controls.Add(Me.cmd2)
        Me.Controls.Add(Me.cmd1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectProg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd3 As System.Windows.Forms.Button
    Friend WithEvents cmd2 As System.Windows.Forms.Button
    Friend WithEvents cmd1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IDProgram As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Program_Name As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
