Partial Class frmTesting
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTesting))
        Me.cmdJob1 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.PictureBox()
        Me.cmdJob2 = New System.Windows.Forms.Button()
        Me.cmdJob3 = New System.Windows.Forms.Button()
        Me.cmdJob4 = New System.Windows.Forms.Button()
        Me.cmdJob7 = New System.Windows.Forms.Button()
        Me.cmdJob5 = New System.Windows.Forms.Button()
        Me.cmdJob6 = New System.Windows.Forms.Button()
        Me.cmdJob8 = New System.Windows.Forms.Button()
        Me.cmdJob9 = New System.Windows.Forms.Button()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.pb_RunningTest = New System.Windows.Forms.ProgressBar()
        Me.lbl_currenttest = New System.Windows.Forms.Label()
        Me.lblgrh2 = New System.Windows.Forms.Label()
        Me.lblgrh3 = New System.Windows.Forms.Label()
        Me.lblgrh4 = New System.Windows.Forms.Label()
        Me.PicLines = New System.Windows.Forms.PictureBox()
        Me.MainGraph = New ZedGraph.ZedGraphControl()
        Me.SideGraph1 = New ZedGraph.ZedGraphControl()
        Me.SideGraph2 = New ZedGraph.ZedGraphControl()
        Me.SideGraph3 = New ZedGraph.ZedGraphControl()
        Me.lblDashboard_3A = New System.Windows.Forms.Label()
        Me.lblDashboard_3 = New System.Windows.Forms.Label()
        Me.lblDashboard_2A = New System.Windows.Forms.Label()
        Me.lblDashboard_2 = New System.Windows.Forms.Label()
        Me.lblDashboard_1A = New System.Windows.Forms.Label()
        Me.lblDashboard_1 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbJobQueue = New System.Windows.Forms.ComboBox()
        Me.SideGraph4 = New ZedGraph.ZedGraphControl()
        Me.lblgrh5 = New System.Windows.Forms.Label()
        Me.lbJobOnWork = New System.Windows.Forms.Label()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pcTestData = New System.Windows.Forms.PictureBox()
        Me.DataGridMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DGMenu1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.DeleteMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSingle = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbIntestaQueue = New System.Windows.Forms.Label()
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcTestData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataGridMenu.SuspendLayout()
        Me.DeleteMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdJob1
        '
        Me.cmdJob1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdJob1.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob1.BackgroundImage = CType(resources.GetObject("cmdJob1.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob1.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob1.FlatAppearance.BorderSize = 0
        Me.cmdJob1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob1.Location = New System.Drawing.Point(44, 688)
        Me.cmdJob1.Name = "cmdJob1"
        Me.cmdJob1.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob1.TabIndex = 0
        Me.cmdJob1.Text = "&NEW JOB"
        Me.cmdJob1.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.BackgroundImage = CType(resources.GetObject("cmdClose.BackgroundImage"), System.Drawing.Image)
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdClose.Location = New System.Drawing.Point(1194, 753)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 40)
        Me.cmdClose.TabIndex = 233
        Me.cmdClose.TabStop = False
        '
        'cmdJob2
        '
        Me.cmdJob2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdJob2.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob2.BackgroundImage = CType(resources.GetObject("cmdJob2.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob2.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob2.FlatAppearance.BorderSize = 0
        Me.cmdJob2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob2.Location = New System.Drawing.Point(181, 688)
        Me.cmdJob2.Name = "cmdJob2"
        Me.cmdJob2.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob2.TabIndex = 1
        Me.cmdJob2.Text = "&REPEAT JOB"
        Me.cmdJob2.UseVisualStyleBackColor = False
        '
        'cmdJob3
        '
        Me.cmdJob3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdJob3.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob3.BackgroundImage = CType(resources.GetObject("cmdJob3.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob3.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob3.FlatAppearance.BorderSize = 0
        Me.cmdJob3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob3.Location = New System.Drawing.Point(318, 688)
        Me.cmdJob3.Name = "cmdJob3"
        Me.cmdJob3.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob3.TabIndex = 2
        Me.cmdJob3.Text = "START|SUSPEND|RESUME"
        Me.cmdJob3.UseVisualStyleBackColor = False
        '
        'cmdJob4
        '
        Me.cmdJob4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdJob4.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob4.BackgroundImage = CType(resources.GetObject("cmdJob4.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob4.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob4.FlatAppearance.BorderSize = 0
        Me.cmdJob4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob4.Location = New System.Drawing.Point(376, 688)
        Me.cmdJob4.Name = "cmdJob4"
        Me.cmdJob4.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob4.TabIndex = 4
        Me.cmdJob4.Text = "PR&OGRAMS"
        Me.cmdJob4.UseVisualStyleBackColor = False
        '
        'cmdJob7
        '
        Me.cmdJob7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdJob7.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob7.BackgroundImage = CType(resources.GetObject("cmdJob7.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob7.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob7.FlatAppearance.BorderSize = 0
        Me.cmdJob7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdJob7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob7.Location = New System.Drawing.Point(376, 736)
        Me.cmdJob7.Name = "cmdJob7"
        Me.cmdJob7.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob7.TabIndex = 7
        Me.cmdJob7.Text = "&COMPARE"
        Me.cmdJob7.UseVisualStyleBackColor = False
        '
        'cmdJob5
        '
        Me.cmdJob5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdJob5.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob5.BackgroundImage = CType(resources.GetObject("cmdJob5.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob5.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob5.FlatAppearance.BorderSize = 0
        Me.cmdJob5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob5.Location = New System.Drawing.Point(513, 688)
        Me.cmdJob5.Name = "cmdJob5"
        Me.cmdJob5.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob5.TabIndex = 5
        Me.cmdJob5.Text = "&PRINT"
        Me.cmdJob5.UseVisualStyleBackColor = False
        '
        'cmdJob6
        '
        Me.cmdJob6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdJob6.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob6.BackgroundImage = CType(resources.GetObject("cmdJob6.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob6.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob6.FlatAppearance.BorderSize = 0
        Me.cmdJob6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob6.Location = New System.Drawing.Point(650, 688)
        Me.cmdJob6.Name = "cmdJob6"
        Me.cmdJob6.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob6.TabIndex = 6
        Me.cmdJob6.Text = "&HELP"
        Me.cmdJob6.UseVisualStyleBackColor = False
        '
        'cmdJob8
        '
        Me.cmdJob8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdJob8.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob8.BackgroundImage = CType(resources.GetObject("cmdJob8.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob8.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob8.FlatAppearance.BorderSize = 0
        Me.cmdJob8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob8.Location = New System.Drawing.Point(513, 736)
        Me.cmdJob8.Name = "cmdJob8"
        Me.cmdJob8.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob8.TabIndex = 8
        Me.cmdJob8.UseVisualStyleBackColor = False
        '
        'cmdJob9
        '
        Me.cmdJob9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdJob9.BackColor = System.Drawing.Color.Transparent
        Me.cmdJob9.BackgroundImage = CType(resources.GetObject("cmdJob9.BackgroundImage"), System.Drawing.Image)
        Me.cmdJob9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdJob9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdJob9.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdJob9.FlatAppearance.BorderSize = 0
        Me.cmdJob9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdJob9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdJob9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdJob9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdJob9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdJob9.Location = New System.Drawing.Point(650, 736)
        Me.cmdJob9.Name = "cmdJob9"
        Me.cmdJob9.Size = New System.Drawing.Size(131, 42)
        Me.cmdJob9.TabIndex = 9
        Me.cmdJob9.Text = "&GRAPHS"
        Me.cmdJob9.UseVisualStyleBackColor = False
        '
        'PicLogo
        '
        Me.PicLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.BackgroundImage = CType(resources.GetObject("PicLogo.BackgroundImage"), System.Drawing.Image)
        Me.PicLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicLogo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicLogo.Location = New System.Drawing.Point(813, 756)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(334, 23)
        Me.PicLogo.TabIndex = 237
        Me.PicLogo.TabStop = False
        Me.PicLogo.WaitOnLoad = True
        '
        'pb_RunningTest
        '
        Me.pb_RunningTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pb_RunningTest.ForeColor = System.Drawing.Color.Red
        Me.pb_RunningTest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pb_RunningTest.Location = New System.Drawing.Point(387, 21)
        Me.pb_RunningTest.Name = "pb_RunningTest"
        Me.pb_RunningTest.Size = New System.Drawing.Size(351, 15)
        Me.pb_RunningTest.Step = 1
        Me.pb_RunningTest.TabIndex = 399
        Me.pb_RunningTest.Value = 23
        '
        'lbl_currenttest
        '
        Me.lbl_currenttest.BackColor = System.Drawing.Color.Transparent
        Me.lbl_currenttest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_currenttest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_currenttest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_currenttest.Location = New System.Drawing.Point(384, 6)
        Me.lbl_currenttest.Name = "lbl_currenttest"
        Me.lbl_currenttest.Size = New System.Drawing.Size(351, 15)
        Me.lbl_currenttest.TabIndex = 5
        Me.lbl_currenttest.Text = "Test 10/10   Total Job 100 %"
        '
        'lblgrh2
        '
        Me.lblgrh2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblgrh2.BackColor = System.Drawing.Color.Transparent
        Me.lblgrh2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblgrh2.ForeColor = System.Drawing.Color.Black
        Me.lblgrh2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblgrh2.Location = New System.Drawing.Point(850, 15)
        Me.lblgrh2.Name = "lblgrh2"
        Me.lblgrh2.Size = New System.Drawing.Size(410, 15)
        Me.lblgrh2.TabIndex = 402
        Me.lblgrh2.Text = "Force(gf)"
        '
        'lblgrh3
        '
        Me.lblgrh3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblgrh3.BackColor = System.Drawing.Color.Transparent
        Me.lblgrh3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblgrh3.ForeColor = System.Drawing.Color.Black
        Me.lblgrh3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblgrh3.Location = New System.Drawing.Point(850, 245)
        Me.lblgrh3.Name = "lblgrh3"
        Me.lblgrh3.Size = New System.Drawing.Size(410, 15)
        Me.lblgrh3.TabIndex = 403
        Me.lblgrh3.Text = "Elong.(%) "
        '
        'lblgrh4
        '
        Me.lblgrh4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblgrh4.BackColor = System.Drawing.Color.Transparent
        Me.lblgrh4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblgrh4.ForeColor = System.Drawing.Color.Black
        Me.lblgrh4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblgrh4.Location = New System.Drawing.Point(850, 475)
        Me.lblgrh4.Name = "lblgrh4"
        Me.lblgrh4.Size = New System.Drawing.Size(231, 15)
        Me.lblgrh4.TabIndex = 404
        Me.lblgrh4.Text = "Force Histogram"
        '
        'PicLines
        '
        Me.PicLines.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicLines.BackColor = System.Drawing.Color.Transparent
        Me.PicLines.BackgroundImage = CType(resources.GetObject("PicLines.BackgroundImage"), System.Drawing.Image)
        Me.PicLines.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicLines.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicLines.Location = New System.Drawing.Point(684, 124)
        Me.PicLines.Name = "PicLines"
        Me.PicLines.Size = New System.Drawing.Size(150, 490)
        Me.PicLines.TabIndex = 409
        Me.PicLines.TabStop = False
        Me.PicLines.WaitOnLoad = True
        '
        'MainGraph
        '
        Me.MainGraph.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MainGraph.BackgroundImage = My.Resources.Resources.ZedBkg
        Me.MainGraph.Location = New System.Drawing.Point(-29, 7)
        Me.MainGraph.Name = "MainGraph"
        Me.MainGraph.ScrollGrace = 0.0R
        Me.MainGraph.ScrollMaxX = 0.0R
        Me.MainGraph.ScrollMaxY = 0.0R
        Me.MainGraph.ScrollMaxY2 = 0.0R
        Me.MainGraph.ScrollMinX = 0.0R
        Me.MainGraph.ScrollMinY = 0.0R
        Me.MainGraph.ScrollMinY2 = 0.0R
        Me.MainGraph.Size = New System.Drawing.Size(693, 403)
        Me.MainGraph.TabIndex = 412
        '
        'SideGraph1
        '
        Me.SideGraph1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SideGraph1.BackgroundImage = My.Resources.Resources.ZedBkg
        Me.SideGraph1.Location = New System.Drawing.Point(851, 31)
        Me.SideGraph1.Name = "SideGraph1"
        Me.SideGraph1.ScrollGrace = 0.0R
        Me.SideGraph1.ScrollMaxX = 0.0R
        Me.SideGraph1.ScrollMaxY = 0.0R
        Me.SideGraph1.ScrollMaxY2 = 0.0R
        Me.SideGraph1.ScrollMinX = 0.0R
        Me.SideGraph1.ScrollMinY = 0.0R
        Me.SideGraph1.ScrollMinY2 = 0.0R
        Me.SideGraph1.Size = New System.Drawing.Size(513, 200)
        Me.SideGraph1.TabIndex = 413
        '
        'SideGraph2
        '
        Me.SideGraph2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SideGraph2.BackgroundImage = My.Resources.Resources.ZedBkg
        Me.SideGraph2.Location = New System.Drawing.Point(851, 262)
        Me.SideGraph2.Name = "SideGraph2"
        Me.SideGraph2.ScrollGrace = 0.0R
        Me.SideGraph2.ScrollMaxX = 0.0R
        Me.SideGraph2.ScrollMaxY = 0.0R
        Me.SideGraph2.ScrollMaxY2 = 0.0R
        Me.SideGraph2.ScrollMinX = 0.0R
        Me.SideGraph2.ScrollMinY = 0.0R
        Me.SideGraph2.ScrollMinY2 = 0.0R
        Me.SideGraph2.Size = New System.Drawing.Size(513, 200)
        Me.SideGraph2.TabIndex = 414
        '
        'SideGraph3
        '
        Me.SideGraph3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SideGraph3.AutoSize = True
        Me.SideGraph3.BackgroundImage = My.Resources.Resources.ZedBkg
        Me.SideGraph3.Location = New System.Drawing.Point(851, 493)
        Me.SideGraph3.Name = "SideGraph3"
        Me.SideGraph3.ScrollGrace = 0.0R
        Me.SideGraph3.ScrollMaxX = 0.0R
        Me.SideGraph3.ScrollMaxY = 0.0R
        Me.SideGraph3.ScrollMaxY2 = 0.0R
        Me.SideGraph3.ScrollMinX = 0.0R
        Me.SideGraph3.ScrollMinY = 0.0R
        Me.SideGraph3.ScrollMinY2 = 0.0R
        Me.SideGraph3.Size = New System.Drawing.Size(255, 205)
        Me.SideGraph3.TabIndex = 415
        '
        'lblDashboard_3A
        '
        Me.lblDashboard_3A.BackColor = System.Drawing.Color.Black
        Me.lblDashboard_3A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblDashboard_3A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDashboard_3A.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDashboard_3A.Location = New System.Drawing.Point(210, 22)
        Me.lblDashboard_3A.Name = "lblDashboard_3A"
        Me.lblDashboard_3A.Size = New System.Drawing.Size(76, 29)
        Me.lblDashboard_3A.TabIndex = 421
        Me.lblDashboard_3A.Text = "17,6"
        Me.lblDashboard_3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDashboard_3
        '
        Me.lblDashboard_3.BackColor = System.Drawing.Color.Black
        Me.lblDashboard_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDashboard_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDashboard_3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDashboard_3.Location = New System.Drawing.Point(210, 2)
        Me.lblDashboard_3.Name = "lblDashboard_3"
        Me.lblDashboard_3.Size = New System.Drawing.Size(76, 20)
        Me.lblDashboard_3.TabIndex = 420
        Me.lblDashboard_3.Text = "Tenacity"
        Me.lblDashboard_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDashboard_2A
        '
        Me.lblDashboard_2A.BackColor = System.Drawing.Color.Black
        Me.lblDashboard_2A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblDashboard_2A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDashboard_2A.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDashboard_2A.Location = New System.Drawing.Point(128, 22)
        Me.lblDashboard_2A.Name = "lblDashboard_2A"
        Me.lblDashboard_2A.Size = New System.Drawing.Size(76, 29)
        Me.lblDashboard_2A.TabIndex = 419
        Me.lblDashboard_2A.Text = "7,14"
        Me.lblDashboard_2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDashboard_2
        '
        Me.lblDashboard_2.BackColor = System.Drawing.Color.Black
        Me.lblDashboard_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDashboard_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDashboard_2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDashboard_2.Location = New System.Drawing.Point(128, 2)
        Me.lblDashboard_2.Name = "lblDashboard_2"
        Me.lblDashboard_2.Size = New System.Drawing.Size(76, 20)
        Me.lblDashboard_2.TabIndex = 418
        Me.lblDashboard_2.Text = "Elongat."
        Me.lblDashboard_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDashboard_1A
        '
        Me.lblDashboard_1A.BackColor = System.Drawing.Color.Black
        Me.lblDashboard_1A.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblDashboard_1A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDashboard_1A.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDashboard_1A.Location = New System.Drawing.Point(46, 22)
        Me.lblDashboard_1A.Name = "lblDashboard_1A"
        Me.lblDashboard_1A.Size = New System.Drawing.Size(76, 29)
        Me.lblDashboard_1A.TabIndex = 417
        Me.lblDashboard_1A.Text = "380,12"
        Me.lblDashboard_1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDashboard_1
        '
        Me.lblDashboard_1.BackColor = System.Drawing.Color.Black
        Me.lblDashboard_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDashboard_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDashboard_1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDashboard_1.Location = New System.Drawing.Point(46, 2)
        Me.lblDashboard_1.Name = "lblDashboard_1"
        Me.lblDashboard_1.Size = New System.Drawing.Size(76, 20)
        Me.lblDashboard_1.TabIndex = 416
        Me.lblDashboard_1.Text = "Force"
        Me.lblDashboard_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        '
        'cmbJobQueue
        '
        Me.cmbJobQueue.BackColor = System.Drawing.Color.Khaki
        Me.cmbJobQueue.DisplayMember = "JOBID"
        Me.cmbJobQueue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbJobQueue.FormattingEnabled = True
        Me.cmbJobQueue.Location = New System.Drawing.Point(43, 838)
        Me.cmbJobQueue.Name = "cmbJobQueue"
        Me.cmbJobQueue.Size = New System.Drawing.Size(405, 28)
        Me.cmbJobQueue.TabIndex = 425
        '
        'SideGraph4
        '
        Me.SideGraph4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SideGraph4.AutoSize = True
        Me.SideGraph4.BackgroundImage = My.Resources.Resources.ZedBkg
        Me.SideGraph4.Location = New System.Drawing.Point(1109, 493)
        Me.SideGraph4.Name = "SideGraph4"
        Me.SideGraph4.ScrollGrace = 0.0R
        Me.SideGraph4.ScrollMaxX = 0.0R
        Me.SideGraph4.ScrollMaxY = 0.0R
        Me.SideGraph4.ScrollMaxY2 = 0.0R
        Me.SideGraph4.ScrollMinX = 0.0R
        Me.SideGraph4.ScrollMinY = 0.0R
        Me.SideGraph4.ScrollMinY2 = 0.0R
        Me.SideGraph4.Size = New System.Drawing.Size(255, 205)
        Me.SideGraph4.TabIndex = 426
        '
        'lblgrh5
        '
        Me.lblgrh5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblgrh5.BackColor = System.Drawing.Color.Transparent
        Me.lblgrh5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblgrh5.ForeColor = System.Drawing.Color.Black
        Me.lblgrh5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblgrh5.Location = New System.Drawing.Point(1108, 475)
        Me.lblgrh5.Name = "lblgrh5"
        Me.lblgrh5.Size = New System.Drawing.Size(231, 15)
        Me.lblgrh5.TabIndex = 427
        Me.lblgrh5.Text = "Elongation Histogram"
        '
        'lbJobOnWork
        '
        Me.lbJobOnWork.BackColor = System.Drawing.Color.Transparent
        Me.lbJobOnWork.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbJobOnWork.ForeColor = System.Drawing.Color.Black
        Me.lbJobOnWork.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbJobOnWork.Location = New System.Drawing.Point(81, 461)
        Me.lbJobOnWork.Name = "lbJobOnWork"
        Me.lbJobOnWork.Size = New System.Drawing.Size(656, 18)
        Me.lbJobOnWork.TabIndex = 429
        Me.lbJobOnWork.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Column6
        '
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.Name = "Column9"
        '
        'pcTestData
        '
        Me.pcTestData.BackColor = System.Drawing.Color.Transparent
        Me.pcTestData.ContextMenuStrip = Me.DataGridMenu
        Me.pcTestData.Location = New System.Drawing.Point(45, 482)
        Me.pcTestData.Name = "pcTestData"
        Me.pcTestData.Size = New System.Drawing.Size(692, 270)
        Me.pcTestData.TabIndex = 430
        Me.pcTestData.TabStop = False
        '
        'DataGridMenu
        '
        Me.DataGridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DGMenu1})
        Me.DataGridMenu.Name = "ContextMenuStrip1"
        Me.DataGridMenu.Size = New System.Drawing.Size(309, 26)
        '
        'DGMenu1
        '
        Me.DGMenu1.Name = "DGMenu1"
        Me.DGMenu1.Size = New System.Drawing.Size(308, 22)
        Me.DGMenu1.Text = "Toggle between groupped / ungroupped mode"
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 1
        Me.HScrollBar1.Location = New System.Drawing.Point(45, 755)
        Me.HScrollBar1.Maximum = 10
        Me.HScrollBar1.Minimum = 1
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(693, 15)
        Me.HScrollBar1.TabIndex = 431
        Me.HScrollBar1.Value = 1
        Me.HScrollBar1.Visible = False
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(740, 482)
        Me.VScrollBar1.Minimum = 1
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 270)
        Me.VScrollBar1.TabIndex = 432
        Me.VScrollBar1.Value = 1
        Me.VScrollBar1.Visible = False
        '
        'DeleteMenu
        '
        Me.DeleteMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSingle, Me.DeleteAll})
        Me.DeleteMenu.Name = "ContextMenuStrip1"
        Me.DeleteMenu.Size = New System.Drawing.Size(194, 48)
        '
        'DeleteSingle
        '
        Me.DeleteSingle.Name = "DeleteSingle"
        Me.DeleteSingle.Size = New System.Drawing.Size(193, 22)
        Me.DeleteSingle.Text = "Delete %% job"
        '
        'DeleteAll
        '
        Me.DeleteAll.Name = "DeleteAll"
        Me.DeleteAll.Size = New System.Drawing.Size(193, 22)
        Me.DeleteAll.Text = "Delete all pending jobs"
        '
        'lbIntestaQueue
        '
        Me.lbIntestaQueue.BackColor = System.Drawing.Color.Transparent
        Me.lbIntestaQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbIntestaQueue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbIntestaQueue.Location = New System.Drawing.Point(47, 775)
        Me.lbIntestaQueue.Name = "lbIntestaQueue"
        Me.lbIntestaQueue.Size = New System.Drawing.Size(656, 18)
        Me.lbIntestaQueue.TabIndex = 433
        Me.lbIntestaQueue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTesting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1290, 810)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbIntestaQueue)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.pcTestData)
        Me.Controls.Add(Me.lbJobOnWork)
        Me.Controls.Add(Me.lblgrh5)
        Me.Controls.Add(Me.SideGraph4)
        Me.Controls.Add(Me.cmbJobQueue)
        Me.Controls.Add(Me.lblDashboard_3A)
        Me.Controls.Add(Me.lblDashboard_3)
        Me.Controls.Add(Me.lblDashboard_2A)
        Me.Controls.Add(Me.lblDashboard_2)
        Me.Controls.Add(Me.lblDashboard_1A)
        Me.Controls.Add(Me.lblDashboard_1)
        Me.Controls.Add(Me.SideGraph3)
        Me.Controls.Add(Me.SideGraph2)
        Me.Controls.Add(Me.SideGraph1)
        Me.Controls.Add(Me.MainGraph)
        Me.Controls.Add(Me.PicLines)
        Me.Controls.Add(Me.lblgrh4)
        Me.Controls.Add(Me.lblgrh3)
        Me.Controls.Add(Me.lblgrh2)
        Me.Controls.Add(Me.pb_RunningTest)
        Me.Controls.Add(Me.lbl_currenttest)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.cmdJob9)
        Me.Controls.Add(Me.cmdJob8)
        Me.Controls.Add(Me.cmdJob6)
        Me.Controls.Add(Me.cmdJob5)
        Me.Controls.Add(Me.cmdJob7)
        Me.Controls.Add(Me.cmdJob4)
        Me.Controls.Add(Me.cmdJob3)
        Me.Controls.Add(Me.cmdJob2)
        Me.Controls.Add(Me.cmdJob1)
        Me.Controls.Add(Me.cmdClose)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTesting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcTestData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataGridMenu.ResumeLayout(False)
        Me.DeleteMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
