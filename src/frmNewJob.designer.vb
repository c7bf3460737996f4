Partial Class frmNewJob
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewJob))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblWWW = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBoxUM = New System.Windows.Forms.GroupBox()
        Me.cmbPreTensionUnit = New System.Windows.Forms.ComboBox()
        Me.cmbElongationUnit = New System.Windows.Forms.ComboBox()
        Me.lblUMelongation = New System.Windows.Forms.Label()
        Me.lblUMpretension = New System.Windows.Forms.Label()
        Me.lblUMtenacity = New System.Windows.Forms.Label()
        Me.lblUMforce = New System.Windows.Forms.Label()
        Me.cmbTenacityUnit = New System.Windows.Forms.ComboBox()
        Me.cmbCountUnit = New System.Windows.Forms.ComboBox()
        Me.lblUMcount = New System.Windows.Forms.Label()
        Me.cmbForceUnit = New System.Windows.Forms.ComboBox()
        Me.GroupBoxReports = New System.Windows.Forms.GroupBox()
        Me.dgPrintGraph = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgPrintNum = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgReports = New System.Windows.Forms.DataGridView()
        Me.Col1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Testo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RowValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblDisplayResults = New System.Windows.Forms.Label()
        Me.lblPrintResults = New System.Windows.Forms.Label()
        Me.GroupBoxMeasuringConditions = New System.Windows.Forms.GroupBox()
        Me.lblYoungUM = New System.Windows.Forms.Label()
        Me.txbYoungModulus = New System.Windows.Forms.TextBox()
        Me.lblYoung = New System.Windows.Forms.Label()
        Me.txbForceLimitMax = New System.Windows.Forms.TextBox()
        Me.lblForceLimitUMmax = New System.Windows.Forms.Label()
        Me.lblForceLimitUMmin = New System.Windows.Forms.Label()
        Me.lblForceLimit = New System.Windows.Forms.Label()
        Me.txbForceLimitMin = New System.Windows.Forms.TextBox()
        Me.txbElongLimitMax = New System.Windows.Forms.TextBox()
        Me.lblElongLimitUMmax = New System.Windows.Forms.Label()
        Me.lblElongLimitUMmin = New System.Windows.Forms.Label()
        Me.lblElongLimit = New System.Windows.Forms.Label()
        Me.txbElongLimitMin = New System.Windows.Forms.TextBox()
        Me.txbPartialWorkMax = New System.Windows.Forms.TextBox()
        Me.lblPartialWorkUMmax = New System.Windows.Forms.Label()
        Me.lblPartialWorkUMmin = New System.Windows.Forms.Label()
        Me.lblPartialWork = New System.Windows.Forms.Label()
        Me.txbPartialWorkMin = New System.Windows.Forms.TextBox()
        Me.txbSecantModulusMax = New System.Windows.Forms.TextBox()
        Me.lblSecantUMmax = New System.Windows.Forms.Label()
        Me.lblSecantUMmin = New System.Windows.Forms.Label()
        Me.lblSecant = New System.Windows.Forms.Label()
        Me.txbSecantModulusMin = New System.Windows.Forms.TextBox()
        Me.lblForceElong = New System.Windows.Forms.Label()
        Me.lblForceElongUM = New System.Windows.Forms.Label()
        Me.lblElongForceUM = New System.Windows.Forms.Label()
        Me.txbForceAtElong = New System.Windows.Forms.TextBox()
        Me.txbElongAtForce = New System.Windows.Forms.TextBox()
        Me.lblElongForce = New System.Windows.Forms.Label()
        Me.lblInitial2UM = New System.Windows.Forms.Label()
        Me.txbInitialModulus2 = New System.Windows.Forms.TextBox()
        Me.lblInitial2 = New System.Windows.Forms.Label()
        Me.lblInitial1UM = New System.Windows.Forms.Label()
        Me.txbInitialModulus1 = New System.Windows.Forms.TextBox()
        Me.lblInitial1 = New System.Windows.Forms.Label()
        Me.lblClampPressureUM = New System.Windows.Forms.Label()
        Me.lblClampPressure = New System.Windows.Forms.Label()
        Me.lblPreTensionUM = New System.Windows.Forms.Label()
        Me.txbPreTension = New System.Windows.Forms.TextBox()
        Me.lblPreTension = New System.Windows.Forms.Label()
        Me.txbRitorti = New System.Windows.Forms.TextBox()
        Me.lblNominalCountUM = New System.Windows.Forms.Label()
        Me.lblRitorti = New System.Windows.Forms.Label()
        Me.txbNominalCount = New System.Windows.Forms.TextBox()
        Me.lblNominalCount = New System.Windows.Forms.Label()
        Me.txbIniLength = New System.Windows.Forms.TextBox()
        Me.txbTestingSpeed = New System.Windows.Forms.TextBox()
        Me.ckbAutoChanger = New System.Windows.Forms.CheckBox()
        Me.lblNtests_A = New System.Windows.Forms.Label()
        Me.lblNtests = New System.Windows.Forms.Label()
        Me.dgMachines = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbMeasureType = New System.Windows.Forms.ComboBox()
        Me.lblMeasureType = New System.Windows.Forms.Label()
        Me.lblIniLengthUM = New System.Windows.Forms.Label()
        Me.lblIniLength = New System.Windows.Forms.Label()
        Me.lblTestingSpeedUM = New System.Windows.Forms.Label()
        Me.lblTestingSpeed = New System.Windows.Forms.Label()
        Me.txbNtests = New System.Windows.Forms.TextBox()
        Me.txbNsamples = New System.Windows.Forms.TextBox()
        Me.lblNsamples = New System.Windows.Forms.Label()
        Me.udClampPressure = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxOptionalConditions = New System.Windows.Forms.GroupBox()
        Me.Ncopies2 = New System.Windows.Forms.NumericUpDown()
        Me.txbSampleID = New System.Windows.Forms.TextBox()
        Me.lblSampleID = New System.Windows.Forms.Label()
        Me.lblPrintCopiesLg2 = New System.Windows.Forms.Label()
        Me.cmbPrintLanguage2 = New System.Windows.Forms.ComboBox()
        Me.lblPrintInLg2 = New System.Windows.Forms.Label()
        Me.cmbPrintLanguage1 = New System.Windows.Forms.ComboBox()
        Me.Ncopies1 = New System.Windows.Forms.NumericUpDown()
        Me.lblPrintCopiesLg1 = New System.Windows.Forms.Label()
        Me.lblPrintInLg1 = New System.Windows.Forms.Label()
        Me.ckbAuto_FEscale = New System.Windows.Forms.CheckBox()
        Me.txbFEscaleElongMax = New System.Windows.Forms.TextBox()
        Me.txbFEscaleForceMax = New System.Windows.Forms.TextBox()
        Me.lblFEscaleElongationUM = New System.Windows.Forms.Label()
        Me.lblFEscaleElongation = New System.Windows.Forms.Label()
        Me.lblFEscaleForceUM = New System.Windows.Forms.Label()
        Me.lblFEscaleForce = New System.Windows.Forms.Label()
        Me.cmbMaterialType = New System.Windows.Forms.ComboBox()
        Me.lblMaterialType = New System.Windows.Forms.Label()
        Me.cmbMaterial = New System.Windows.Forms.ComboBox()
        Me.lblMaterial = New System.Windows.Forms.Label()
        Me.GroupBoxIdentifications = New System.Windows.Forms.GroupBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.cmbCustomer = New System.Windows.Forms.ComboBox()
        Me.cmbArticle = New System.Windows.Forms.ComboBox()
        Me.TextBoxComment2 = New System.Windows.Forms.TextBox()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.cmbOperator = New System.Windows.Forms.ComboBox()
        Me.TextBoxComment1 = New System.Windows.Forms.TextBox()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.lblArticle = New System.Windows.Forms.Label()
        Me.cmd1 = New System.Windows.Forms.Button()
        Me.cmd2 = New System.Windows.Forms.Button()
        Me.cmd3 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxUM.SuspendLayout()
        Me.GroupBoxReports.SuspendLayout()
        CType(Me.dgPrintGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPrintNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxMeasuringConditions.SuspendLayout()
        CType(Me.dgMachines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udClampPressure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxOptionalConditions.SuspendLayout()
        CType(Me.Ncopies2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ncopies1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxIdentifications.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblWWW
        '
        Me.lblWWW.AutoSize = True
        Me.lblWWW.Font = New System.Drawing.Font("Verdana", 27.75!, System.Drawing.FontStyle.Bold)
        Me.lblWWW.ForeColor = System.Drawing.Color.Blue
        Me.lblWWW.Location = New System.Drawing.Point(8, 680)
        Me.lblWWW.Name = "lblWWW"
        Me.lblWWW.Size = New System.Drawing.Size(343, 45)
        Me.lblWWW.TabIndex = 3
        Me.lblWWW.Text = "www.testerlab.example"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1256, 664)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBoxUM)
        Me.TabPage1.Controls.Add(Me.GroupBoxReports)
        Me.TabPage1.Controls.Add(Me.GroupBoxMeasuringConditions)
        Me.TabPage1.Controls.Add(Me.GroupBoxOptionalConditions)
        Me.TabPage1.Controls.Add(Me.GroupBoxIdentifications)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1248, 635)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        '
        'GroupBoxUM
        '
        Me.GroupBoxUM.Controls.Add(Me.cmbPreTensionUnit)
        Me.GroupBoxUM.Controls.Add(Me.cmbElongationUnit)
        Me.GroupBoxUM.Controls.Add(Me.lblUMelongation)
        Me.GroupBoxUM.Controls.Add(Me.lblUMpretension)
        Me.GroupBoxUM.Controls.Add(Me.lblUMtenacity)
        Me.GroupBoxUM.Controls.Add(Me.lblUMforce)
        Me.GroupBoxUM.Controls.Add(Me.cmbTenacityUnit)
        Me.GroupBoxUM.Controls.Add(Me.cmbCountUnit)
        Me.GroupBoxUM.Controls.Add(Me.lblUMcount)
        Me.GroupBoxUM.Controls.Add(Me.cmbForceUnit)
        Me.GroupBoxUM.Location = New System.Drawing.Point(888, 400)
        Me.GroupBoxUM.Name = "GroupBoxUM"
        Me.GroupBoxUM.Size = New System.Drawing.Size(152, 224)
        Me.GroupBoxUM.TabIndex = 7
        Me.GroupBoxUM.TabStop = False
        Me.GroupBoxUM.Text = "Measuring units"
        '
        'cmbPreTensionUnit
        '
        Me.cmbPreTensionUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbPreTensionUnit.FormattingEnabled = True
        Me.cmbPreTensionUnit.Items.AddRange(New Object() {"N", "cN", "Kgf", "gf", "lbf"})
        Me.cmbPreTensionUnit.Location = New System.Drawing.Point(24, 112)
        Me.cmbPreTensionUnit.MaxDropDownItems = 15
        Me.cmbPreTensionUnit.Name = "cmbPreTensionUnit"
        Me.cmbPreTensionUnit.Size = New System.Drawing.Size(104, 24)
        Me.cmbPreTensionUnit.TabIndex = 47
        Me.cmbPreTensionUnit.Text = "gf"
        '
        'cmbElongationUnit
        '
        Me.cmbElongationUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbElongationUnit.FormattingEnabled = True
        Me.cmbElongationUnit.Items.AddRange(New Object() {"% (mm)", "% (inch)", "mm", "inch"})
        Me.cmbElongationUnit.Location = New System.Drawing.Point(24, 32)
        Me.cmbElongationUnit.MaxDropDownItems = 15
        Me.cmbElongationUnit.Name = "cmbElongationUnit"
        Me.cmbElongationUnit.Size = New System.Drawing.Size(104, 24)
        Me.cmbElongationUnit.TabIndex = 45
        Me.cmbElongationUnit.Text = "% (mm)"
        '
        'lblUMelongation
        '
        Me.lblUMelongation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMelongation.Location = New System.Drawing.Point(24, 16)
        Me.lblUMelongation.Name = "lblUMelongation"
        Me.lblUMelongation.Size = New System.Drawing.Size(104, 16)
        Me.lblUMelongation.TabIndex = 63
        Me.lblUMelongation.Text = "Elongation :"
        '
        'lblUMpretension
        '
        Me.lblUMpretension.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMpretension.Location = New System.Drawing.Point(24, 96)
        Me.lblUMpretension.Name = "lblUMpretension"
        Me.lblUMpretension.Size = New System.Drawing.Size(104, 16)
        Me.lblUMpretension.TabIndex = 61
        Me.lblUMpretension.Text = "Pre-Tension :"
        '
        'lblUMtenacity
        '
        Me.lblUMtenacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMtenacity.Location = New System.Drawing.Point(24, 176)
        Me.lblUMtenacity.Name = "lblUMtenacity"
        Me.lblUMtenacity.Size = New System.Drawing.Size(104, 16)
        Me.lblUMtenacity.TabIndex = 57
        Me.lblUMtenacity.Text = "Tenacity :"
        '
        'lblUMforce
        '
        Me.lblUMforce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMforce.Location = New System.Drawing.Point(24, 56)
        Me.lblUMforce.Name = "lblUMforce"
        Me.lblUMforce.Size = New System.Drawing.Size(104, 16)
        Me.lblUMforce.TabIndex = 56
        Me.lblUMforce.Text = "Force :"
        '
        'cmbTenacityUnit
        '
        Me.cmbTenacityUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbTenacityUnit.FormattingEnabled = True
        Me.cmbTenacityUnit.Items.AddRange(New Object() {"cN/Tex", "cN/dTex", "gr/Den", "RKM"})
        Me.cmbTenacityUnit.Location = New System.Drawing.Point(24, 192)
        Me.cmbTenacityUnit.MaxDropDownItems = 15
        Me.cmbTenacityUnit.Name = "cmbTenacityUnit"
        Me.cmbTenacityUnit.Size = New System.Drawing.Size(104, 24)
        Me.cmbTenacityUnit.TabIndex = 49
        Me.cmbTenacityUnit.Text = "RKM"
        '
        'cmbCountUnit
        '
        Me.cmbCountUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbCountUnit.FormattingEnabled = True
        Me.cmbCountUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbCountUnit.Items.AddRange(New Object() {"Tex", "dTex", "Denier", "Nm", "Nec", "Nel", "New", "Ts", "ug/inch", "grains/yd"})
        Me.cmbCountUnit.Location = New System.Drawing.Point(24, 152)
        Me.cmbCountUnit.MaxDropDownItems = 15
        Me.cmbCountUnit.Name = "cmbCountUnit"
        Me.cmbCountUnit.Size = New System.Drawing.Size(104, 24)
        Me.cmbCountUnit.TabIndex = 48
        Me.cmbCountUnit.Text = "Nec"
        '
        'lblUMcount
        '
        Me.lblUMcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMcount.Location = New System.Drawing.Point(24, 136)
        Me.lblUMcount.Name = "lblUMcount"
        Me.lblUMcount.Size = New System.Drawing.Size(104, 16)
        Me.lblUMcount.TabIndex = 55
        Me.lblUMcount.Text = "Count :"
        '
        'cmbForceUnit
        '
        Me.cmbForceUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbForceUnit.FormattingEnabled = True
        Me.cmbForceUnit.Items.AddRange(New Object() {"N", "cN", "Kgf", "gf", "lbf"})
        Me.cmbForceUnit.Location = New System.Drawing.Point(24, 72)
        Me.cmbForceUnit.MaxDropDownItems = 15
        Me.cmbForceUnit.Name = "cmbForceUnit"
        Me.cmbForceUnit.Size = New System.Drawing.Size(104, 24)
        Me.cmbForceUnit.TabIndex = 46
        Me.cmbForceUnit.Text = "gf"
        '
        'GroupBoxReports
        '
        Me.GroupBoxReports.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxReports.Controls.Add(Me.dgPrintGraph)
        Me.GroupBoxReports.Controls.Add(Me.Label1)
        Me.GroupBoxReports.Controls.Add(Me.dgPrintNum)
        Me.GroupBoxReports.Controls.Add(Me.dgReports)
        Me.GroupBoxReports.Controls.Add(Me.lblDisplayResults)
        Me.GroupBoxReports.Controls.Add(Me.lblPrintResults)
        Me.GroupBoxReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxReports.Location = New System.Drawing.Point(1048, 8)
        Me.GroupBoxReports.Name = "GroupBoxReports"
        Me.GroupBoxReports.Size = New System.Drawing.Size(192, 616)
        Me.GroupBoxReports.TabIndex = 2
        Me.GroupBoxReports.TabStop = False
        Me.GroupBoxReports.Text = "Reports"
        '
        'dgPrintGraph
        '
        Me.dgPrintGraph.AllowUserToAddRows = False
        Me.dgPrintGraph.AllowUserToDeleteRows = False
        Me.dgPrintGraph.AllowUserToResizeColumns = False
        Me.dgPrintGraph.AllowUserToResizeRows = False
        Me.dgPrintGraph.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgPrintGraph.BackgroundColor = System.Drawing.Color.Khaki
        Me.dgPrintGraph.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgPrintGraph.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrintGraph.ColumnHeadersVisible = False
        Me.dgPrintGraph.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgPrintGraph.Location = New System.Drawing.Point(10, 472)
        Me.dgPrintGraph.Name = "dgPrintGraph"
        Me.dgPrintGraph.RowHeadersVisible = False
        Me.dgPrintGraph.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgPrintGraph.Size = New System.Drawing.Size(176, 138)
        Me.dgPrintGraph.TabIndex = 72
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.NullValue = resources.GetObject("DataGridViewCellStyle1.NullValue")
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn2.Width = 20
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = ""
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 133
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = ""
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = ""
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(10, 454)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Print graphic results"
        '
        'dgPrintNum
        '
        Me.dgPrintNum.AllowUserToAddRows = False
        Me.dgPrintNum.AllowUserToDeleteRows = False
        Me.dgPrintNum.AllowUserToResizeColumns = False
        Me.dgPrintNum.AllowUserToResizeRows = False
        Me.dgPrintNum.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgPrintNum.BackgroundColor = System.Drawing.Color.Khaki
        Me.dgPrintNum.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgPrintNum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrintNum.ColumnHeadersVisible = False
        Me.dgPrintNum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.dgPrintNum.Location = New System.Drawing.Point(10, 304)
        Me.dgPrintNum.Name = "dgPrintNum"
        Me.dgPrintNum.RowHeadersVisible = False
        Me.dgPrintNum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgPrintNum.Size = New System.Drawing.Size(176, 138)
        Me.dgPrintNum.TabIndex = 70
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.NullValue = resources.GetObject("DataGridViewCellStyle4.NullValue")
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 20
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 133
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = ""
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'dgReports
        '
        Me.dgReports.AllowUserToAddRows = False
        Me.dgReports.AllowUserToDeleteRows = False
        Me.dgReports.AllowUserToResizeColumns = False
        Me.dgReports.AllowUserToResizeRows = False
        Me.dgReports.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgReports.BackgroundColor = System.Drawing.Color.Khaki
        Me.dgReports.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgReports.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgReports.ColumnHeadersVisible = False
        Me.dgReports.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Testo, Me.Indice, Me.RowValue})
        Me.dgReports.Location = New System.Drawing.Point(10, 43)
        Me.dgReports.Name = "dgReports"
        Me.dgReports.RowHeadersVisible = False
        Me.dgReports.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgReports.Size = New System.Drawing.Size(176, 229)
        Me.dgReports.TabIndex = 67
        '
        'Col1
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.NullValue = resources.GetObject("DataGridViewCellStyle7.NullValue")
        Me.Col1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Col1.HeaderText = ""
        Me.Col1.Name = "Col1"
        Me.Col1.ReadOnly = True
        Me.Col1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col1.Width = 20
        '
        'Testo
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Testo.DefaultCellStyle = DataGridViewCellStyle8
        Me.Testo.HeaderText = ""
        Me.Testo.Name = "Testo"
        Me.Testo.ReadOnly = True
        Me.Testo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Testo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Testo.Width = 133
        '
        'Indice
        '
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indice.DefaultCellStyle = DataGridViewCellStyle9
        Me.Indice.HeaderText = ""
        Me.Indice.Name = "Indice"
        Me.Indice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Indice.Visible = False
        '
        'RowValue
        '
        Me.RowValue.HeaderText = ""
        Me.RowValue.Name = "RowValue"
        Me.RowValue.Visible = False
        '
        'lblDisplayResults
        '
        Me.lblDisplayResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDisplayResults.Location = New System.Drawing.Point(8, 24)
        Me.lblDisplayResults.Name = "lblDisplayResults"
        Me.lblDisplayResults.Size = New System.Drawing.Size(176, 16)
        Me.lblDisplayResults.TabIndex = 65
        Me.lblDisplayResults.Text = "Display results"
        '
        'lblPrintResults
        '
        Me.lblPrintResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPrintResults.Location = New System.Drawing.Point(8, 286)
        Me.lblPrintResults.Name = "lblPrintResults"
        Me.lblPrintResults.Size = New System.Drawing.Size(176, 16)
        Me.lblPrintResults.TabIndex = 64
        Me.lblPrintResults.Text = "Print numeric results"
        '
        'GroupBoxMeasuringConditions
        '
        Me.GroupBoxMeasuringConditions.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblYoungUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbYoungModulus)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblYoung)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbForceLimitMax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblForceLimitUMmax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblForceLimitUMmin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblForceLimit)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbForceLimitMin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbElongLimitMax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblElongLimitUMmax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblElongLimitUMmin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblElongLimit)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbElongLimitMin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbPartialWorkMax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblPartialWorkUMmax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblPartialWorkUMmin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblPartialWork)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbPartialWorkMin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbSecantModulusMax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblSecantUMmax)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblSecantUMmin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblSecant)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbSecantModulusMin)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblForceElong)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblForceElongUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblElongForceUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbForceAtElong)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbElongAtForce)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblElongForce)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblInitial2UM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbInitialModulus2)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblInitial2)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblInitial1UM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbInitialModulus1)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblInitial1)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblClampPressureUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblClampPressure)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblPreTensionUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbPreTension)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblPreTension)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbRitorti)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblNominalCountUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblRitorti)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbNominalCount)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblNominalCount)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbIniLength)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbTestingSpeed)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.ckbAutoChanger)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblNtests_A)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblNtests)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.dgMachines)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.cmbMeasureType)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblMeasureType)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblIniLengthUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblIniLength)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblTestingSpeedUM)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblTestingSpeed)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbNtests)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.txbNsamples)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.lblNsamples)
        Me.GroupBoxMeasuringConditions.Controls.Add(Me.udClampPressure)
        Me.GroupBoxMeasuringConditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxMeasuringConditions.Location = New System.Drawing.Point(8, 128)
        Me.GroupBoxMeasuringConditions.Name = "GroupBoxMeasuringConditions"
        Me.GroupBoxMeasuringConditions.Size = New System.Drawing.Size(1032, 264)
        Me.GroupBoxMeasuringConditions.TabIndex = 1
        Me.GroupBoxMeasuringConditions.TabStop = False
        Me.GroupBoxMeasuringConditions.Text = "Measuring Conditions"
        '
        'lblYoungUM
        '
        Me.lblYoungUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblYoungUM.Location = New System.Drawing.Point(944, 123)
        Me.lblYoungUM.Name = "lblYoungUM"
        Me.lblYoungUM.Size = New System.Drawing.Size(80, 16)
        Me.lblYoungUM.TabIndex = 119
        Me.lblYoungUM.Text = "%"
        Me.lblYoungUM.Visible = False
        '
        'txbYoungModulus
        '
        Me.txbYoungModulus.BackColor = System.Drawing.Color.Khaki
        Me.txbYoungModulus.Location = New System.Drawing.Point(856, 120)
        Me.txbYoungModulus.MaxLength = 10
        Me.txbYoungModulus.Name = "txbYoungModulus"
        Me.txbYoungModulus.Size = New System.Drawing.Size(88, 22)
        Me.txbYoungModulus.TabIndex = 29
        Me.txbYoungModulus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbYoungModulus.Visible = False
        '
        'lblYoung
        '
        Me.lblYoung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblYoung.Location = New System.Drawing.Point(664, 123)
        Me.lblYoung.Name = "lblYoung"
        Me.lblYoung.Size = New System.Drawing.Size(192, 16)
        Me.lblYoung.TabIndex = 117
        Me.lblYoung.Text = "Young's Modulus :"
        Me.lblYoung.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblYoung.Visible = False
        '
        'txbForceLimitMax
        '
        Me.txbForceLimitMax.BackColor = System.Drawing.Color.Khaki
        Me.txbForceLimitMax.Location = New System.Drawing.Point(888, 24)
        Me.txbForceLimitMax.MaxLength = 10
        Me.txbForceLimitMax.Name = "txbForceLimitMax"
        Me.txbForceLimitMax.Size = New System.Drawing.Size(56, 22)
        Me.txbForceLimitMax.TabIndex = 22
        Me.txbForceLimitMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbForceLimitMax.Visible = False
        '
        'lblForceLimitUMmax
        '
        Me.lblForceLimitUMmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblForceLimitUMmax.Location = New System.Drawing.Point(944, 27)
        Me.lblForceLimitUMmax.Name = "lblForceLimitUMmax"
        Me.lblForceLimitUMmax.Size = New System.Drawing.Size(80, 16)
        Me.lblForceLimitUMmax.TabIndex = 116
        Me.lblForceLimitUMmax.Text = "Max.   gf"
        Me.lblForceLimitUMmax.Visible = False
        '
        'lblForceLimitUMmin
        '
        Me.lblForceLimitUMmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblForceLimitUMmin.Location = New System.Drawing.Point(800, 27)
        Me.lblForceLimitUMmin.Name = "lblForceLimitUMmin"
        Me.lblForceLimitUMmin.Size = New System.Drawing.Size(32, 16)
        Me.lblForceLimitUMmin.TabIndex = 115
        Me.lblForceLimitUMmin.Text = "Min."
        Me.lblForceLimitUMmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblForceLimitUMmin.Visible = False
        '
        'lblForceLimit
        '
        Me.lblForceLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblForceLimit.Location = New System.Drawing.Point(664, 27)
        Me.lblForceLimit.Name = "lblForceLimit"
        Me.lblForceLimit.Size = New System.Drawing.Size(128, 16)
        Me.lblForceLimit.TabIndex = 114
        Me.lblForceLimit.Text = "Force limit :"
        Me.lblForceLimit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblForceLimit.Visible = False
        '
        'txbForceLimitMin
        '
        Me.txbForceLimitMin.BackColor = System.Drawing.Color.Khaki
        Me.txbForceLimitMin.Location = New System.Drawing.Point(832, 24)
        Me.txbForceLimitMin.MaxLength = 10
        Me.txbForceLimitMin.Name = "txbForceLimitMin"
        Me.txbForceLimitMin.Size = New System.Drawing.Size(56, 22)
        Me.txbForceLimitMin.TabIndex = 21
        Me.txbForceLimitMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbForceLimitMin.Visible = False
        '
        'txbElongLimitMax
        '
        Me.txbElongLimitMax.BackColor = System.Drawing.Color.Khaki
        Me.txbElongLimitMax.Location = New System.Drawing.Point(888, 48)
        Me.txbElongLimitMax.MaxLength = 10
        Me.txbElongLimitMax.Name = "txbElongLimitMax"
        Me.txbElongLimitMax.Size = New System.Drawing.Size(56, 22)
        Me.txbElongLimitMax.TabIndex = 24
        Me.txbElongLimitMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbElongLimitMax.Visible = False
        '
        'lblElongLimitUMmax
        '
        Me.lblElongLimitUMmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblElongLimitUMmax.Location = New System.Drawing.Point(944, 51)
        Me.lblElongLimitUMmax.Name = "lblElongLimitUMmax"
        Me.lblElongLimitUMmax.Size = New System.Drawing.Size(80, 16)
        Me.lblElongLimitUMmax.TabIndex = 111
        Me.lblElongLimitUMmax.Text = "Max.   %"
        Me.lblElongLimitUMmax.Visible = False
        '
        'lblElongLimitUMmin
        '
        Me.lblElongLimitUMmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblElongLimitUMmin.Location = New System.Drawing.Point(800, 51)
        Me.lblElongLimitUMmin.Name = "lblElongLimitUMmin"
        Me.lblElongLimitUMmin.Size = New System.Drawing.Size(32, 16)
        Me.lblElongLimitUMmin.TabIndex = 110
        Me.lblElongLimitUMmin.Text = "Min."
        Me.lblElongLimitUMmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblElongLimitUMmin.Visible = False
        '
        'lblElongLimit
        '
        Me.lblElongLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblElongLimit.Location = New System.Drawing.Point(664, 51)
        Me.lblElongLimit.Name = "lblElongLimit"
        Me.lblElongLimit.Size = New System.Drawing.Size(128, 16)
        Me.lblElongLimit.TabIndex = 109
        Me.lblElongLimit.Text = "Elongation limit :"
        Me.lblElongLimit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblElongLimit.Visible = False
        '
        'txbElongLimitMin
        '
        Me.txbElongLimitMin.BackColor = System.Drawing.Color.Khaki
        Me.txbElongLimitMin.Location = New System.Drawing.Point(832, 48)
        Me.txbElongLimitMin.MaxLength = 10
        Me.txbElongLimitMin.Name = "txbElongLimitMin"
        Me.txbElongLimitMin.Size = New System.Drawing.Size(56, 22)
        Me.txbElongLimitMin.TabIndex = 23
        Me.txbElongLimitMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbElongLimitMin.Visible = False
        '
        'txbPartialWorkMax
        '
        Me.txbPartialWorkMax.BackColor = System.Drawing.Color.Khaki
        Me.txbPartialWorkMax.Location = New System.Drawing.Point(888, 72)
        Me.txbPartialWorkMax.MaxLength = 10
        Me.txbPartialWorkMax.Name = "txbPartialWorkMax"
        Me.txbPartialWorkMax.Size = New System.Drawing.Size(56, 22)
        Me.txbPartialWorkMax.TabIndex = 26
        Me.txbPartialWorkMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbPartialWorkMax.Visible = False
        '
        'lblPartialWorkUMmax
        '
        Me.lblPartialWorkUMmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPartialWorkUMmax.Location = New System.Drawing.Point(944, 75)
        Me.lblPartialWorkUMmax.Name = "lblPartialWorkUMmax"
        Me.lblPartialWorkUMmax.Size = New System.Drawing.Size(80, 16)
        Me.lblPartialWorkUMmax.TabIndex = 106
        Me.lblPartialWorkUMmax.Text = "F2   gf"
        Me.lblPartialWorkUMmax.Visible = False
        '
        'lblPartialWorkUMmin
        '
        Me.lblPartialWorkUMmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPartialWorkUMmin.Location = New System.Drawing.Point(800, 75)
        Me.lblPartialWorkUMmin.Name = "lblPartialWorkUMmin"
        Me.lblPartialWorkUMmin.Size = New System.Drawing.Size(32, 16)
        Me.lblPartialWorkUMmin.TabIndex = 105
        Me.lblPartialWorkUMmin.Text = "F1"
        Me.lblPartialWorkUMmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPartialWorkUMmin.Visible = False
        '
        'lblPartialWork
        '
        Me.lblPartialWork.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPartialWork.Location = New System.Drawing.Point(664, 75)
        Me.lblPartialWork.Name = "lblPartialWork"
        Me.lblPartialWork.Size = New System.Drawing.Size(136, 16)
        Me.lblPartialWork.TabIndex = 104
        Me.lblPartialWork.Text = "Partial work done :"
        Me.lblPartialWork.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPartialWork.Visible = False
        '
        'txbPartialWorkMin
        '
        Me.txbPartialWorkMin.BackColor = System.Drawing.Color.Khaki
        Me.txbPartialWorkMin.Location = New System.Drawing.Point(832, 72)
        Me.txbPartialWorkMin.MaxLength = 10
        Me.txbPartialWorkMin.Name = "txbPartialWorkMin"
        Me.txbPartialWorkMin.Size = New System.Drawing.Size(56, 22)
        Me.txbPartialWorkMin.TabIndex = 25
        Me.txbPartialWorkMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbPartialWorkMin.Visible = False
        '
        'txbSecantModulusMax
        '
        Me.txbSecantModulusMax.BackColor = System.Drawing.Color.Khaki
        Me.txbSecantModulusMax.Location = New System.Drawing.Point(888, 96)
        Me.txbSecantModulusMax.MaxLength = 10
        Me.txbSecantModulusMax.Name = "txbSecantModulusMax"
        Me.txbSecantModulusMax.Size = New System.Drawing.Size(56, 22)
        Me.txbSecantModulusMax.TabIndex = 28
        Me.txbSecantModulusMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbSecantModulusMax.Visible = False
        '
        'lblSecantUMmax
        '
        Me.lblSecantUMmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblSecantUMmax.Location = New System.Drawing.Point(944, 99)
        Me.lblSecantUMmax.Name = "lblSecantUMmax"
        Me.lblSecantUMmax.Size = New System.Drawing.Size(80, 16)
        Me.lblSecantUMmax.TabIndex = 101
        Me.lblSecantUMmax.Text = "E2   pippo"
        Me.lblSecantUMmax.Visible = False
        '
        'lblSecantUMmin
        '
        Me.lblSecantUMmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblSecantUMmin.Location = New System.Drawing.Point(800, 99)
        Me.lblSecantUMmin.Name = "lblSecantUMmin"
        Me.lblSecantUMmin.Size = New System.Drawing.Size(32, 16)
        Me.lblSecantUMmin.TabIndex = 100
        Me.lblSecantUMmin.Text = "E1"
        Me.lblSecantUMmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSecantUMmin.Visible = False
        '
        'lblSecant
        '
        Me.lblSecant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblSecant.Location = New System.Drawing.Point(664, 99)
        Me.lblSecant.Name = "lblSecant"
        Me.lblSecant.Size = New System.Drawing.Size(136, 16)
        Me.lblSecant.TabIndex = 99
        Me.lblSecant.Text = "Secant Modulus :"
        Me.lblSecant.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSecant.Visible = False
        '
        'txbSecantModulusMin
        '
        Me.txbSecantModulusMin.BackColor = System.Drawing.Color.Khaki
        Me.txbSecantModulusMin.Location = New System.Drawing.Point(832, 96)
        Me.txbSecantModulusMin.MaxLength = 10
        Me.txbSecantModulusMin.Name = "txbSecantModulusMin"
        Me.txbSecantModulusMin.Size = New System.Drawing.Size(56, 22)
        Me.txbSecantModulusMin.TabIndex = 27
        Me.txbSecantModulusMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbSecantModulusMin.Visible = False
        '
        'lblForceElong
        '
        Me.lblForceElong.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblForceElong.Location = New System.Drawing.Point(664, 219)
        Me.lblForceElong.Name = "lblForceElong"
        Me.lblForceElong.Size = New System.Drawing.Size(192, 16)
        Me.lblForceElong.TabIndex = 97
        Me.lblForceElong.Text = "Force at elongation :"
        Me.lblForceElong.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblForceElong.Visible = False
        '
        'lblForceElongUM
        '
        Me.lblForceElongUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblForceElongUM.Location = New System.Drawing.Point(944, 219)
        Me.lblForceElongUM.Name = "lblForceElongUM"
        Me.lblForceElongUM.Size = New System.Drawing.Size(80, 16)
        Me.lblForceElongUM.TabIndex = 96
        Me.lblForceElongUM.Text = "%"
        Me.lblForceElongUM.Visible = False
        '
        'lblElongForceUM
        '
        Me.lblElongForceUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblElongForceUM.Location = New System.Drawing.Point(944, 195)
        Me.lblElongForceUM.Name = "lblElongForceUM"
        Me.lblElongForceUM.Size = New System.Drawing.Size(80, 16)
        Me.lblElongForceUM.TabIndex = 95
        Me.lblElongForceUM.Text = "gf"
        Me.lblElongForceUM.Visible = False
        '
        'txbForceAtElong
        '
        Me.txbForceAtElong.BackColor = System.Drawing.Color.Khaki
        Me.txbForceAtElong.Location = New System.Drawing.Point(856, 216)
        Me.txbForceAtElong.MaxLength = 10
        Me.txbForceAtElong.Name = "txbForceAtElong"
        Me.txbForceAtElong.Size = New System.Drawing.Size(88, 22)
        Me.txbForceAtElong.TabIndex = 33
        Me.txbForceAtElong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbForceAtElong.Visible = False
        '
        'txbElongAtForce
        '
        Me.txbElongAtForce.BackColor = System.Drawing.Color.Khaki
        Me.txbElongAtForce.Location = New System.Drawing.Point(856, 192)
        Me.txbElongAtForce.MaxLength = 10
        Me.txbElongAtForce.Name = "txbElongAtForce"
        Me.txbElongAtForce.Size = New System.Drawing.Size(88, 22)
        Me.txbElongAtForce.TabIndex = 32
        Me.txbElongAtForce.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbElongAtForce.Visible = False
        '
        'lblElongForce
        '
        Me.lblElongForce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblElongForce.Location = New System.Drawing.Point(664, 195)
        Me.lblElongForce.Name = "lblElongForce"
        Me.lblElongForce.Size = New System.Drawing.Size(192, 16)
        Me.lblElongForce.TabIndex = 92
        Me.lblElongForce.Text = "Elongation at force :"
        Me.lblElongForce.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblElongForce.Visible = False
        '
        'lblInitial2UM
        '
        Me.lblInitial2UM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblInitial2UM.Location = New System.Drawing.Point(944, 171)
        Me.lblInitial2UM.Name = "lblInitial2UM"
        Me.lblInitial2UM.Size = New System.Drawing.Size(80, 16)
        Me.lblInitial2UM.TabIndex = 91
        Me.lblInitial2UM.Text = "%"
        Me.lblInitial2UM.Visible = False
        '
        'txbInitialModulus2
        '
        Me.txbInitialModulus2.BackColor = System.Drawing.Color.Khaki
        Me.txbInitialModulus2.Location = New System.Drawing.Point(856, 168)
        Me.txbInitialModulus2.MaxLength = 10
        Me.txbInitialModulus2.Name = "txbInitialModulus2"
        Me.txbInitialModulus2.Size = New System.Drawing.Size(88, 22)
        Me.txbInitialModulus2.TabIndex = 31
        Me.txbInitialModulus2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbInitialModulus2.Visible = False
        '
        'lblInitial2
        '
        Me.lblInitial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblInitial2.Location = New System.Drawing.Point(664, 171)
        Me.lblInitial2.Name = "lblInitial2"
        Me.lblInitial2.Size = New System.Drawing.Size(192, 16)
        Me.lblInitial2.TabIndex = 89
        Me.lblInitial2.Text = "Initial Modulus II :"
        Me.lblInitial2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblInitial2.Visible = False
        '
        'lblInitial1UM
        '
        Me.lblInitial1UM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblInitial1UM.Location = New System.Drawing.Point(944, 147)
        Me.lblInitial1UM.Name = "lblInitial1UM"
        Me.lblInitial1UM.Size = New System.Drawing.Size(80, 16)
        Me.lblInitial1UM.TabIndex = 88
        Me.lblInitial1UM.Text = "%"
        Me.lblInitial1UM.Visible = False
        '
        'txbInitialModulus1
        '
        Me.txbInitialModulus1.BackColor = System.Drawing.Color.Khaki
        Me.txbInitialModulus1.Location = New System.Drawing.Point(856, 144)
        Me.txbInitialModulus1.MaxLength = 10
        Me.txbInitialModulus1.Name = "txbInitialModulus1"
        Me.txbInitialModulus1.Size = New System.Drawing.Size(88, 22)
        Me.txbInitialModulus1.TabIndex = 30
        Me.txbInitialModulus1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txbInitialModulus1.Visible = False
        '
        'lblInitial1
        '
        Me.lblInitial1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblInitial1.Location = New System.Drawing.Point(664, 147)
        Me.lblInitial1.Name = "lblInitial1"
        Me.lblInitial1.Size = New System.Drawing.Size(192, 16)
        Me.lblInitial1.TabIndex = 86
        Me.lblInitial1.Text = "Initial Modulus I :"
        Me.lblInitial1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblInitial1.Visible = False
        '
        'lblClampPressureUM
        '
        Me.lblClampPressureUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblClampPressureUM.Location = New System.Drawing.Point(272, 203)
        Me.lblClampPressureUM.Name = "lblClampPressureUM"
        Me.lblClampPressureUM.Size = New System.Drawing.Size(56, 16)
        Me.lblClampPressureUM.TabIndex = 55
        Me.lblClampPressureUM.Text = "%"
        '
        'lblClampPressure
        '
        Me.lblClampPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblClampPressure.Location = New System.Drawing.Point(8, 203)
        Me.lblClampPressure.Name = "lblClampPressure"
        Me.lblClampPressure.Size = New System.Drawing.Size(176, 16)
        Me.lblClampPressure.TabIndex = 53
        Me.lblClampPressure.Text = "Clamp pressure :"
        Me.lblClampPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPreTensionUM
        '
        Me.lblPreTensionUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPreTensionUM.Location = New System.Drawing.Point(272, 179)
        Me.lblPreTensionUM.Name = "lblPreTensionUM"
        Me.lblPreTensionUM.Size = New System.Drawing.Size(56, 16)
        Me.lblPreTensionUM.TabIndex = 52
        Me.lblPreTensionUM.Text = "cN/Tex"
        '
        'txbPreTension
        '
        Me.txbPreTension.BackColor = System.Drawing.Color.Khaki
        Me.txbPreTension.Location = New System.Drawing.Point(184, 176)
        Me.txbPreTension.MaxLength = 10
        Me.txbPreTension.Name = "txbPreTension"
        Me.txbPreTension.Size = New System.Drawing.Size(88, 22)
        Me.txbPreTension.TabIndex = 18
        Me.txbPreTension.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPreTension
        '
        Me.lblPreTension.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPreTension.Location = New System.Drawing.Point(8, 179)
        Me.lblPreTension.Name = "lblPreTension"
        Me.lblPreTension.Size = New System.Drawing.Size(176, 16)
        Me.lblPreTension.TabIndex = 50
        Me.lblPreTension.Text = "Pre-Tension :"
        Me.lblPreTension.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txbRitorti
        '
        Me.txbRitorti.BackColor = System.Drawing.Color.Khaki
        Me.txbRitorti.Location = New System.Drawing.Point(248, 104)
        Me.txbRitorti.MaxLength = 1
        Me.txbRitorti.Name = "txbRitorti"
        Me.txbRitorti.Size = New System.Drawing.Size(24, 22)
        Me.txbRitorti.TabIndex = 15
        Me.txbRitorti.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNominalCountUM
        '
        Me.lblNominalCountUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblNominalCountUM.Location = New System.Drawing.Point(272, 107)
        Me.lblNominalCountUM.Name = "lblNominalCountUM"
        Me.lblNominalCountUM.Size = New System.Drawing.Size(56, 16)
        Me.lblNominalCountUM.TabIndex = 48
        Me.lblNominalCountUM.Text = "Nec"
        '
        'lblRitorti
        '
        Me.lblRitorti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRitorti.Location = New System.Drawing.Point(232, 107)
        Me.lblRitorti.Name = "lblRitorti"
        Me.lblRitorti.Size = New System.Drawing.Size(16, 16)
        Me.lblRitorti.TabIndex = 46
        Me.lblRitorti.Text = "/"
        '
        'txbNominalCount
        '
        Me.txbNominalCount.BackColor = System.Drawing.Color.Khaki
        Me.txbNominalCount.Location = New System.Drawing.Point(152, 104)
        Me.txbNominalCount.MaxLength = 10
        Me.txbNominalCount.Name = "txbNominalCount"
        Me.txbNominalCount.Size = New System.Drawing.Size(72, 22)
        Me.txbNominalCount.TabIndex = 14
        Me.txbNominalCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNominalCount
        '
        Me.lblNominalCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblNominalCount.Location = New System.Drawing.Point(8, 107)
        Me.lblNominalCount.Name = "lblNominalCount"
        Me.lblNominalCount.Size = New System.Drawing.Size(144, 16)
        Me.lblNominalCount.TabIndex = 45
        Me.lblNominalCount.Text = "Nominal count :"
        Me.lblNominalCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txbIniLength
        '
        Me.txbIniLength.BackColor = System.Drawing.Color.Khaki
        Me.txbIniLength.Location = New System.Drawing.Point(184, 152)
        Me.txbIniLength.MaxLength = 5
        Me.txbIniLength.Name = "txbIniLength"
        Me.txbIniLength.Size = New System.Drawing.Size(88, 22)
        Me.txbIniLength.TabIndex = 17
        Me.txbIniLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbTestingSpeed
        '
        Me.txbTestingSpeed.BackColor = System.Drawing.Color.Khaki
        Me.txbTestingSpeed.Location = New System.Drawing.Point(184, 128)
        Me.txbTestingSpeed.MaxLength = 6
        Me.txbTestingSpeed.Name = "txbTestingSpeed"
        Me.txbTestingSpeed.Size = New System.Drawing.Size(88, 22)
        Me.txbTestingSpeed.TabIndex = 16
        Me.txbTestingSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckbAutoChanger
        '
        Me.ckbAutoChanger.AutoSize = True
        Me.ckbAutoChanger.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbAutoChanger.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ckbAutoChanger.Location = New System.Drawing.Point(67, 80)
        Me.ckbAutoChanger.Name = "ckbAutoChanger"
        Me.ckbAutoChanger.Size = New System.Drawing.Size(204, 20)
        Me.ckbAutoChanger.TabIndex = 13
        Me.ckbAutoChanger.Text = "I want to use the Auto Changer"
        Me.ckbAutoChanger.UseVisualStyleBackColor = True
        '
        'lblNtests_A
        '
        Me.lblNtests_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblNtests_A.Location = New System.Drawing.Point(272, 59)
        Me.lblNtests_A.Name = "lblNtests_A"
        Me.lblNtests_A.Size = New System.Drawing.Size(52, 16)
        Me.lblNtests_A.TabIndex = 42
        Me.lblNtests_A.Text = "tests"
        '
        'lblNtests
        '
        Me.lblNtests.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblNtests.Location = New System.Drawing.Point(184, 59)
        Me.lblNtests.Name = "lblNtests"
        Me.lblNtests.Size = New System.Drawing.Size(52, 16)
        Me.lblNtests.TabIndex = 41
        Me.lblNtests.Text = "each"
        Me.lblNtests.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgMachines
        '
        Me.dgMachines.AllowUserToAddRows = False
        Me.dgMachines.AllowUserToDeleteRows = False
        Me.dgMachines.AllowUserToResizeColumns = False
        Me.dgMachines.AllowUserToResizeRows = False
        Me.dgMachines.BackgroundColor = System.Drawing.Color.Khaki
        Me.dgMachines.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMachines.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.dgMachines.Location = New System.Drawing.Point(346, 24)
        Me.dgMachines.Name = "dgMachines"
        Me.dgMachines.RowHeadersVisible = False
        Me.dgMachines.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Khaki
        Me.dgMachines.Size = New System.Drawing.Size(304, 232)
        Me.dgMachines.TabIndex = 20
        '
        'Column1
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column1.HeaderText = "Test #"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 75
        '
        'Column2
        '
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column2.HeaderText = "Machine's name"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'cmbMeasureType
        '
        Me.cmbMeasureType.BackColor = System.Drawing.Color.Khaki
        Me.cmbMeasureType.FormattingEnabled = True
        Me.cmbMeasureType.Location = New System.Drawing.Point(152, 24)
        Me.cmbMeasureType.Name = "cmbMeasureType"
        Me.cmbMeasureType.Size = New System.Drawing.Size(120, 24)
        Me.cmbMeasureType.TabIndex = 10
        '
        'lblMeasureType
        '
        Me.lblMeasureType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblMeasureType.Location = New System.Drawing.Point(8, 27)
        Me.lblMeasureType.Name = "lblMeasureType"
        Me.lblMeasureType.Size = New System.Drawing.Size(144, 16)
        Me.lblMeasureType.TabIndex = 29
        Me.lblMeasureType.Text = "Measurement type :"
        Me.lblMeasureType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIniLengthUM
        '
        Me.lblIniLengthUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblIniLengthUM.Location = New System.Drawing.Point(272, 155)
        Me.lblIniLengthUM.Name = "lblIniLengthUM"
        Me.lblIniLengthUM.Size = New System.Drawing.Size(56, 16)
        Me.lblIniLengthUM.TabIndex = 26
        Me.lblIniLengthUM.Text = "mm"
        '
        'lblIniLength
        '
        Me.lblIniLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblIniLength.Location = New System.Drawing.Point(8, 155)
        Me.lblIniLength.Name = "lblIniLength"
        Me.lblIniLength.Size = New System.Drawing.Size(176, 16)
        Me.lblIniLength.TabIndex = 24
        Me.lblIniLength.Text = "Initial length :"
        Me.lblIniLength.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTestingSpeedUM
        '
        Me.lblTestingSpeedUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblTestingSpeedUM.Location = New System.Drawing.Point(272, 131)
        Me.lblTestingSpeedUM.Name = "lblTestingSpeedUM"
        Me.lblTestingSpeedUM.Size = New System.Drawing.Size(61, 16)
        Me.lblTestingSpeedUM.TabIndex = 23
        Me.lblTestingSpeedUM.Text = "mm/min"
        '
        'lblTestingSpeed
        '
        Me.lblTestingSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblTestingSpeed.Location = New System.Drawing.Point(8, 131)
        Me.lblTestingSpeed.Name = "lblTestingSpeed"
        Me.lblTestingSpeed.Size = New System.Drawing.Size(176, 16)
        Me.lblTestingSpeed.TabIndex = 6
        Me.lblTestingSpeed.Text = "Testing speed :"
        Me.lblTestingSpeed.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txbNtests
        '
        Me.txbNtests.BackColor = System.Drawing.Color.Khaki
        Me.txbNtests.Location = New System.Drawing.Point(240, 56)
        Me.txbNtests.MaxLength = 3
        Me.txbNtests.Name = "txbNtests"
        Me.txbNtests.Size = New System.Drawing.Size(32, 22)
        Me.txbNtests.TabIndex = 12
        Me.txbNtests.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbNsamples
        '
        Me.txbNsamples.BackColor = System.Drawing.Color.Khaki
        Me.txbNsamples.Location = New System.Drawing.Point(152, 56)
        Me.txbNsamples.MaxLength = 3
        Me.txbNsamples.Name = "txbNsamples"
        Me.txbNsamples.Size = New System.Drawing.Size(32, 22)
        Me.txbNsamples.TabIndex = 11
        Me.txbNsamples.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNsamples
        '
        Me.lblNsamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblNsamples.Location = New System.Drawing.Point(8, 59)
        Me.lblNsamples.Name = "lblNsamples"
        Me.lblNsamples.Size = New System.Drawing.Size(144, 16)
        Me.lblNsamples.TabIndex = 2
        Me.lblNsamples.Text = "Number of samples :"
        Me.lblNsamples.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'udClampPressure
        '
        Me.udClampPressure.BackColor = System.Drawing.Color.Khaki
        Me.udClampPressure.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udClampPressure.Location = New System.Drawing.Point(184, 200)
        Me.udClampPressure.Name = "udClampPressure"
        Me.udClampPressure.Size = New System.Drawing.Size(88, 22)
        Me.udClampPressure.TabIndex = 19
        Me.udClampPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udClampPressure.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GroupBoxOptionalConditions
        '
        Me.GroupBoxOptionalConditions.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxOptionalConditions.Controls.Add(Me.Ncopies2)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.txbSampleID)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblSampleID)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblPrintCopiesLg2)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.cmbPrintLanguage2)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblPrintInLg2)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.cmbPrintLanguage1)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.Ncopies1)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblPrintCopiesLg1)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblPrintInLg1)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.ckbAuto_FEscale)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.txbFEscaleElongMax)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.txbFEscaleForceMax)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblFEscaleElongationUM)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblFEscaleElongation)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblFEscaleForceUM)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblFEscaleForce)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.cmbMaterialType)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblMaterialType)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.cmbMaterial)
        Me.GroupBoxOptionalConditions.Controls.Add(Me.lblMaterial)
        Me.GroupBoxOptionalConditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxOptionalConditions.Location = New System.Drawing.Point(8, 400)
        Me.GroupBoxOptionalConditions.Name = "GroupBoxOptionalConditions"
        Me.GroupBoxOptionalConditions.Size = New System.Drawing.Size(872, 224)
        Me.GroupBoxOptionalConditions.TabIndex = 3
        Me.GroupBoxOptionalConditions.TabStop = False
        Me.GroupBoxOptionalConditions.Text = "Optional Conditions"
        '
        'Ncopies2
        '
        Me.Ncopies2.BackColor = System.Drawing.Color.Khaki
        Me.Ncopies2.Location = New System.Drawing.Point(688, 56)
        Me.Ncopies2.Name = "Ncopies2"
        Me.Ncopies2.Size = New System.Drawing.Size(56, 22)
        Me.Ncopies2.TabIndex = 44
        Me.Ncopies2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbSampleID
        '
        Me.txbSampleID.BackColor = System.Drawing.Color.Khaki
        Me.txbSampleID.Enabled = False
        Me.txbSampleID.Location = New System.Drawing.Point(472, 120)
        Me.txbSampleID.Name = "txbSampleID"
        Me.txbSampleID.Size = New System.Drawing.Size(88, 22)
        Me.txbSampleID.TabIndex = 60
        Me.txbSampleID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSampleID
        '
        Me.lblSampleID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblSampleID.Location = New System.Drawing.Point(368, 123)
        Me.lblSampleID.Name = "lblSampleID"
        Me.lblSampleID.Size = New System.Drawing.Size(104, 16)
        Me.lblSampleID.TabIndex = 59
        Me.lblSampleID.Text = "Sample ID :"
        Me.lblSampleID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPrintCopiesLg2
        '
        Me.lblPrintCopiesLg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPrintCopiesLg2.Location = New System.Drawing.Point(752, 59)
        Me.lblPrintCopiesLg2.Name = "lblPrintCopiesLg2"
        Me.lblPrintCopiesLg2.Size = New System.Drawing.Size(80, 16)
        Me.lblPrintCopiesLg2.TabIndex = 63
        Me.lblPrintCopiesLg2.Text = "copies"
        '
        'cmbPrintLanguage2
        '
        Me.cmbPrintLanguage2.BackColor = System.Drawing.Color.Khaki
        Me.cmbPrintLanguage2.FormattingEnabled = True
        Me.cmbPrintLanguage2.Location = New System.Drawing.Point(472, 56)
        Me.cmbPrintLanguage2.MaxDropDownItems = 15
        Me.cmbPrintLanguage2.Name = "cmbPrintLanguage2"
        Me.cmbPrintLanguage2.Size = New System.Drawing.Size(208, 24)
        Me.cmbPrintLanguage2.TabIndex = 43
        '
        'lblPrintInLg2
        '
        Me.lblPrintInLg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPrintInLg2.Location = New System.Drawing.Point(360, 59)
        Me.lblPrintInLg2.Name = "lblPrintInLg2"
        Me.lblPrintInLg2.Size = New System.Drawing.Size(112, 16)
        Me.lblPrintInLg2.TabIndex = 62
        Me.lblPrintInLg2.Text = "Print in :"
        Me.lblPrintInLg2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbPrintLanguage1
        '
        Me.cmbPrintLanguage1.BackColor = System.Drawing.Color.Khaki
        Me.cmbPrintLanguage1.FormattingEnabled = True
        Me.cmbPrintLanguage1.Location = New System.Drawing.Point(472, 24)
        Me.cmbPrintLanguage1.MaxDropDownItems = 15
        Me.cmbPrintLanguage1.Name = "cmbPrintLanguage1"
        Me.cmbPrintLanguage1.Size = New System.Drawing.Size(208, 24)
        Me.cmbPrintLanguage1.TabIndex = 41
        '
        'Ncopies1
        '
        Me.Ncopies1.BackColor = System.Drawing.Color.Khaki
        Me.Ncopies1.Location = New System.Drawing.Point(688, 24)
        Me.Ncopies1.Name = "Ncopies1"
        Me.Ncopies1.Size = New System.Drawing.Size(56, 22)
        Me.Ncopies1.TabIndex = 42
        Me.Ncopies1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrintCopiesLg1
        '
        Me.lblPrintCopiesLg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPrintCopiesLg1.Location = New System.Drawing.Point(752, 27)
        Me.lblPrintCopiesLg1.Name = "lblPrintCopiesLg1"
        Me.lblPrintCopiesLg1.Size = New System.Drawing.Size(80, 16)
        Me.lblPrintCopiesLg1.TabIndex = 61
        Me.lblPrintCopiesLg1.Text = "copies"
        '
        'lblPrintInLg1
        '
        Me.lblPrintInLg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblPrintInLg1.Location = New System.Drawing.Point(360, 27)
        Me.lblPrintInLg1.Name = "lblPrintInLg1"
        Me.lblPrintInLg1.Size = New System.Drawing.Size(112, 16)
        Me.lblPrintInLg1.TabIndex = 60
        Me.lblPrintInLg1.Text = "Print in :"
        Me.lblPrintInLg1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckbAuto_FEscale
        '
        Me.ckbAuto_FEscale.AutoSize = True
        Me.ckbAuto_FEscale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbAuto_FEscale.Checked = True
        Me.ckbAuto_FEscale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbAuto_FEscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ckbAuto_FEscale.Location = New System.Drawing.Point(168, 96)
        Me.ckbAuto_FEscale.Name = "ckbAuto_FEscale"
        Me.ckbAuto_FEscale.Size = New System.Drawing.Size(157, 20)
        Me.ckbAuto_FEscale.TabIndex = 38
        Me.ckbAuto_FEscale.Text = "F-E curve - Auto scale"
        Me.ckbAuto_FEscale.UseVisualStyleBackColor = True
        '
        'txbFEscaleElongMax
        '
        Me.txbFEscaleElongMax.BackColor = System.Drawing.Color.Khaki
        Me.txbFEscaleElongMax.Enabled = False
        Me.txbFEscaleElongMax.Location = New System.Drawing.Point(240, 144)
        Me.txbFEscaleElongMax.MaxLength = 10
        Me.txbFEscaleElongMax.Name = "txbFEscaleElongMax"
        Me.txbFEscaleElongMax.Size = New System.Drawing.Size(88, 22)
        Me.txbFEscaleElongMax.TabIndex = 40
        Me.txbFEscaleElongMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbFEscaleForceMax
        '
        Me.txbFEscaleForceMax.BackColor = System.Drawing.Color.Khaki
        Me.txbFEscaleForceMax.Enabled = False
        Me.txbFEscaleForceMax.Location = New System.Drawing.Point(240, 120)
        Me.txbFEscaleForceMax.MaxLength = 10
        Me.txbFEscaleForceMax.Name = "txbFEscaleForceMax"
        Me.txbFEscaleForceMax.Size = New System.Drawing.Size(88, 22)
        Me.txbFEscaleForceMax.TabIndex = 39
        Me.txbFEscaleForceMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFEscaleElongationUM
        '
        Me.lblFEscaleElongationUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblFEscaleElongationUM.Location = New System.Drawing.Point(328, 147)
        Me.lblFEscaleElongationUM.Name = "lblFEscaleElongationUM"
        Me.lblFEscaleElongationUM.Size = New System.Drawing.Size(56, 16)
        Me.lblFEscaleElongationUM.TabIndex = 56
        Me.lblFEscaleElongationUM.Text = "%"
        '
        'lblFEscaleElongation
        '
        Me.lblFEscaleElongation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblFEscaleElongation.Location = New System.Drawing.Point(48, 147)
        Me.lblFEscaleElongation.Name = "lblFEscaleElongation"
        Me.lblFEscaleElongation.Size = New System.Drawing.Size(188, 16)
        Me.lblFEscaleElongation.TabIndex = 55
        Me.lblFEscaleElongation.Text = "F-E curve - Elongation scale :"
        Me.lblFEscaleElongation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFEscaleForceUM
        '
        Me.lblFEscaleForceUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblFEscaleForceUM.Location = New System.Drawing.Point(328, 123)
        Me.lblFEscaleForceUM.Name = "lblFEscaleForceUM"
        Me.lblFEscaleForceUM.Size = New System.Drawing.Size(56, 16)
        Me.lblFEscaleForceUM.TabIndex = 54
        Me.lblFEscaleForceUM.Text = "gf"
        '
        'lblFEscaleForce
        '
        Me.lblFEscaleForce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblFEscaleForce.Location = New System.Drawing.Point(44, 123)
        Me.lblFEscaleForce.Name = "lblFEscaleForce"
        Me.lblFEscaleForce.Size = New System.Drawing.Size(192, 16)
        Me.lblFEscaleForce.TabIndex = 53
        Me.lblFEscaleForce.Text = "F-E curve - Force scale :"
        Me.lblFEscaleForce.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMaterialType
        '
        Me.cmbMaterialType.BackColor = System.Drawing.Color.Khaki
        Me.cmbMaterialType.FormattingEnabled = True
        Me.cmbMaterialType.Location = New System.Drawing.Point(120, 56)
        Me.cmbMaterialType.MaxDropDownItems = 15
        Me.cmbMaterialType.Name = "cmbMaterialType"
        Me.cmbMaterialType.Size = New System.Drawing.Size(208, 24)
        Me.cmbMaterialType.Sorted = True
        Me.cmbMaterialType.TabIndex = 36
        '
        'lblMaterialType
        '
        Me.lblMaterialType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblMaterialType.Location = New System.Drawing.Point(8, 59)
        Me.lblMaterialType.Name = "lblMaterialType"
        Me.lblMaterialType.Size = New System.Drawing.Size(112, 16)
        Me.lblMaterialType.TabIndex = 23
        Me.lblMaterialType.Text = "Material type :"
        Me.lblMaterialType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMaterial
        '
        Me.cmbMaterial.BackColor = System.Drawing.Color.Khaki
        Me.cmbMaterial.FormattingEnabled = True
        Me.cmbMaterial.Location = New System.Drawing.Point(120, 24)
        Me.cmbMaterial.MaxDropDownItems = 15
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(208, 24)
        Me.cmbMaterial.Sorted = True
        Me.cmbMaterial.TabIndex = 34
        '
        'lblMaterial
        '
        Me.lblMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblMaterial.Location = New System.Drawing.Point(8, 27)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New System.Drawing.Size(112, 16)
        Me.lblMaterial.TabIndex = 20
        Me.lblMaterial.Text = "Material :"
        Me.lblMaterial.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBoxIdentifications
        '
        Me.GroupBoxIdentifications.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxIdentifications.Controls.Add(Me.lblCustomer)
        Me.GroupBoxIdentifications.Controls.Add(Me.cmbCustomer)
        Me.GroupBoxIdentifications.Controls.Add(Me.cmbArticle)
        Me.GroupBoxIdentifications.Controls.Add(Me.TextBoxComment2)
        Me.GroupBoxIdentifications.Controls.Add(Me.lblComments)
        Me.GroupBoxIdentifications.Controls.Add(Me.cmbOperator)
        Me.GroupBoxIdentifications.Controls.Add(Me.TextBoxComment1)
        Me.GroupBoxIdentifications.Controls.Add(Me.lblOperator)
        Me.GroupBoxIdentifications.Controls.Add(Me.lblArticle)
        Me.GroupBoxIdentifications.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxIdentifications.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxIdentifications.Name = "GroupBoxIdentifications"
        Me.GroupBoxIdentifications.Size = New System.Drawing.Size(1032, 112)
        Me.GroupBoxIdentifications.TabIndex = 0
        Me.GroupBoxIdentifications.TabStop = False
        Me.GroupBoxIdentifications.Text = "Identification"
        '
        'lblCustomer
        '
        Me.lblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblCustomer.Location = New System.Drawing.Point(360, 27)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(112, 16)
        Me.lblCustomer.TabIndex = 10
        Me.lblCustomer.Text = "Customer :"
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbCustomer
        '
        Me.cmbCustomer.BackColor = System.Drawing.Color.Khaki
        Me.cmbCustomer.FormattingEnabled = True
        Me.cmbCustomer.Location = New System.Drawing.Point(472, 24)
        Me.cmbCustomer.MaxDropDownItems = 30
        Me.cmbCustomer.MaxLength = 40
        Me.cmbCustomer.Name = "cmbCustomer"
        Me.cmbCustomer.Size = New System.Drawing.Size(208, 24)
        Me.cmbCustomer.Sorted = True
        Me.cmbCustomer.TabIndex = 2
        '
        'cmbArticle
        '
        Me.cmbArticle.BackColor = System.Drawing.Color.Khaki
        Me.cmbArticle.FormattingEnabled = True
        Me.cmbArticle.Location = New System.Drawing.Point(120, 24)
        Me.cmbArticle.MaxDropDownItems = 30
        Me.cmbArticle.MaxLength = 40
        Me.cmbArticle.Name = "cmbArticle"
        Me.cmbArticle.Size = New System.Drawing.Size(208, 24)
        Me.cmbArticle.Sorted = True
        Me.cmbArticle.TabIndex = 0
        '
        'TextBoxComment2
        '
        Me.TextBoxComment2.BackColor = System.Drawing.Color.Khaki
        Me.TextBoxComment2.Location = New System.Drawing.Point(120, 80)
        Me.TextBoxComment2.MaxLength = 98
        Me.TextBoxComment2.Name = "TextBoxComment2"
        Me.TextBoxComment2.Size = New System.Drawing.Size(904, 22)
        Me.TextBoxComment2.TabIndex = 7
        '
        'lblComments
        '
        Me.lblComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblComments.Location = New System.Drawing.Point(8, 59)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(112, 16)
        Me.lblComments.TabIndex = 7
        Me.lblComments.Text = "Comments :"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbOperator
        '
        Me.cmbOperator.BackColor = System.Drawing.Color.Khaki
        Me.cmbOperator.FormattingEnabled = True
        Me.cmbOperator.Location = New System.Drawing.Point(816, 24)
        Me.cmbOperator.MaxDropDownItems = 15
        Me.cmbOperator.MaxLength = 30
        Me.cmbOperator.Name = "cmbOperator"
        Me.cmbOperator.Size = New System.Drawing.Size(208, 24)
        Me.cmbOperator.Sorted = True
        Me.cmbOperator.TabIndex = 4
        '
        'TextBoxComment1
        '
        Me.TextBoxComment1.BackColor = System.Drawing.Color.Khaki
        Me.TextBoxComment1.Location = New System.Drawing.Point(120, 56)
        Me.TextBoxComment1.MaxLength = 98
        Me.TextBoxComment1.Name = "TextBoxComment1"
        Me.TextBoxComment1.Size = New System.Drawing.Size(904, 22)
        Me.TextBoxComment1.TabIndex = 6
        '
        'lblOperator
        '
        Me.lblOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblOperator.Location = New System.Drawing.Point(704, 27)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(112, 16)
        Me.lblOperator.TabIndex = 4
        Me.lblOperator.Text = "Operator :"
        Me.lblOperator.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblArticle
        '
        Me.lblArticle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblArticle.Location = New System.Drawing.Point(8, 27)
        Me.lblArticle.Name = "lblArticle"
        Me.lblArticle.Size = New System.Drawing.Size(112, 16)
        Me.lblArticle.TabIndex = 0
        Me.lblArticle.Text = "Article :"
        Me.lblArticle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmd1
        '
        Me.cmd1.BackColor = System.Drawing.Color.Transparent
        Me.cmd1.BackgroundImage = CType(resources.GetObject("cmd1.BackgroundImage"), System.Drawing.Image)
        Me.cmd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd1.CausesValidation = False
        Me.cmd1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd1.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmd1.FlatAppearance.BorderSize = 0
        Me.cmd1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmd1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmd1.Location = New System.Drawing.Point(1128, 680)
        Me.cmd1.Name = "cmd1"
        Me.cmd1.Size = New System.Drawing.Size(136, 40)
        Me.cmd1.TabIndex = 52
        Me.cmd1.Text = "cmd1"
        Me.cmd1.UseVisualStyleBackColor = False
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
        Me.cmd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmd2.Location = New System.Drawing.Point(976, 680)
        Me.cmd2.Name = "cmd2"
        Me.cmd2.Size = New System.Drawing.Size(144, 40)
        Me.cmd2.TabIndex = 51
        Me.cmd2.Text = "cmd2"
        Me.cmd2.UseVisualStyleBackColor = False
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
        Me.cmd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmd3.Location = New System.Drawing.Point(832, 680)
        Me.cmd3.Name = "cmd3"
        Me.cmd3.Size = New System.Drawing.Size(136, 40)
        Me.cmd3.TabIndex = 50
        Me.cmd3.Text = "cmd3"
        Me.cmd3.UseVisualStyleBackColor = False
        '
        'frmNewJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1272, 729)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd1)
        Me.Controls.Add(Me.cmd2)
        Me.Controls.Add(Me.cmd3)
        Me.Controls.Add(Me.lblWWW)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewJob"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Job"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBoxUM.ResumeLayout(False)
        Me.GroupBoxReports.ResumeLayout(False)
        CType(Me.dgPrintGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPrintNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxMeasuringConditions.ResumeLayout(False)
        Me.GroupBoxMeasuringConditions.PerformLayout()
        CType(Me.dgMachines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udClampPressure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxOptionalConditions.ResumeLayout(False)
        Me.GroupBoxOptionalConditions.PerformLayout()
        CType(Me.Ncopies2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ncopies1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxIdentifications.ResumeLayout(False)
        Me.GroupBoxIdentifications.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
