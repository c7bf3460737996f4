Partial Class frmDataRetrieve
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataRetrieve))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txbQuery = New System.Windows.Forms.TextBox
        Me.lblQuery = New System.Windows.Forms.Label
        Me.cmbCountUnit = New System.Windows.Forms.ComboBox
        Me.cmdTrend = New System.Windows.Forms.Button
        Me.cmdRetrieve = New System.Windows.Forms.Button
        Me.txbSampleID = New System.Windows.Forms.TextBox
        Me.lblSampleID = New System.Windows.Forms.Label
        Me.DtpEnd = New System.Windows.Forms.DateTimePicker
        Me.DtpStart = New System.Windows.Forms.DateTimePicker
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.cmbMachineName = New System.Windows.Forms.ComboBox
        Me.lblMachineName = New System.Windows.Forms.Label
        Me.cmbMaterialType = New System.Windows.Forms.ComboBox
        Me.lblMaterialType = New System.Windows.Forms.Label
        Me.cmbMaterial = New System.Windows.Forms.ComboBox
        Me.lblMaterial = New System.Windows.Forms.Label
        Me.txbRitorti = New System.Windows.Forms.TextBox
        Me.lblRitorti = New System.Windows.Forms.Label
        Me.txbNominalCount = New System.Windows.Forms.TextBox
        Me.lblNominalCount = New System.Windows.Forms.Label
        Me.cmbMeasureType = New System.Windows.Forms.ComboBox
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.cmbCustomer = New System.Windows.Forms.ComboBox
        Me.cmbArticle = New System.Windows.Forms.ComboBox
        Me.txbComment2 = New System.Windows.Forms.TextBox
        Me.lblComments = New System.Windows.Forms.Label
        Me.cmbOperator = New System.Windows.Forms.ComboBox
        Me.txbComment1 = New System.Windows.Forms.TextBox
        Me.lblOperator = New System.Windows.Forms.Label
        Me.lblArticle = New System.Windows.Forms.Label
        Me.ckbFitToSheet = New System.Windows.Forms.CheckBox
        Me.ckbPrintSelRowsOnly = New System.Windows.Forms.CheckBox
        Me.GroupBoxReports = New System.Windows.Forms.GroupBox
        Me.dgPrintNum = New System.Windows.Forms.DataGridView
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgReports = New System.Windows.Forms.DataGridView
        Me.Col1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Testo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Indice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RowValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblPrintResults = New System.Windows.Forms.Label
        Me.lblDisplayResults = New System.Windows.Forms.Label
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmbElongationUnit = New System.Windows.Forms.ComboBox
        Me.lblUMelongation = New System.Windows.Forms.Label
        Me.lblUMforce = New System.Windows.Forms.Label
        Me.cmbForceUnit = New System.Windows.Forms.ComboBox
        Me.lblUMtenacity = New System.Windows.Forms.Label
        Me.cmbTenacityUnit = New System.Windows.Forms.ComboBox
        Me.ckbResultFields = New System.Windows.Forms.CheckBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog2 = New System.Windows.Forms.PrintPreviewDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxReports.SuspendLayout()
        CType(Me.dgPrintNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.Location = New System.Drawing.Point(8, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1000, 192)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txbQuery)
        Me.TabPage1.Controls.Add(Me.lblQuery)
        Me.TabPage1.Controls.Add(Me.cmbCountUnit)
        Me.TabPage1.Controls.Add(Me.cmdTrend)
        Me.TabPage1.Controls.Add(Me.cmdRetrieve)
        Me.TabPage1.Controls.Add(Me.txbSampleID)
        Me.TabPage1.Controls.Add(Me.lblSampleID)
        Me.TabPage1.Controls.Add(Me.DtpEnd)
        Me.TabPage1.Controls.Add(Me.DtpStart)
        Me.TabPage1.Controls.Add(Me.lblEndDate)
        Me.TabPage1.Controls.Add(Me.lblStartDate)
        Me.TabPage1.Controls.Add(Me.cmbMachineName)
        Me.TabPage1.Controls.Add(Me.lblMachineName)
        Me.TabPage1.Controls.Add(Me.cmbMaterialType)
        Me.TabPage1.Controls.Add(Me.lblMaterialType)
        Me.TabPage1.Controls.Add(Me.cmbMaterial)
        Me.TabPage1.Controls.Add(Me.lblMaterial)
        Me.TabPage1.Controls.Add(Me.txbRitorti)
        Me.TabPage1.Controls.Add(Me.lblRitorti)
        Me.TabPage1.Controls.Add(Me.txbNominalCount)
        Me.TabPage1.Controls.Add(Me.lblNominalCount)
        Me.TabPage1.Controls.Add(Me.cmbMeasureType)
        Me.TabPage1.Controls.Add(Me.lblCustomer)
        Me.TabPage1.Controls.Add(Me.cmbCustomer)
        Me.TabPage1.Controls.Add(Me.cmbArticle)
        Me.TabPage1.Controls.Add(Me.txbComment2)
        Me.TabPage1.Controls.Add(Me.lblComments)
        Me.TabPage1.Controls.Add(Me.cmbOperator)
        Me.TabPage1.Controls.Add(Me.txbComment1)
        Me.TabPage1.Controls.Add(Me.lblOperator)
        Me.TabPage1.Controls.Add(Me.lblArticle)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(992, 163)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Data Retrieve"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txbQuery
        '
        Me.txbQuery.BackColor = System.Drawing.Color.Khaki
        Me.txbQuery.Location = New System.Drawing.Point(120, 112)
        Me.txbQuery.MaxLength = 10
        Me.txbQuery.Name = "txbQuery"
        Me.txbQuery.Size = New System.Drawing.Size(536, 20)
        Me.txbQuery.TabIndex = 69
        Me.txbQuery.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblQuery
        '
        Me.lblQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblQuery.Location = New System.Drawing.Point(8, 112)
        Me.lblQuery.Name = "lblQuery"
        Me.lblQuery.Size = New System.Drawing.Size(112, 16)
        Me.lblQuery.TabIndex = 70
        Me.lblQuery.Text = "Query :"
        Me.lblQuery.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbCountUnit
        '
        Me.cmbCountUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbCountUnit.ForeColor = System.Drawing.Color.Black
        Me.cmbCountUnit.FormattingEnabled = True
        Me.cmbCountUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbCountUnit.Items.AddRange(New Object() {"Tex", "dTex", "Denier", "Nm", "Nec", "Nel", "New", "Ts", "ug/inch", "grains/yd"})
        Me.cmbCountUnit.Location = New System.Drawing.Point(904, iRowPerPage)
        Me.cmbCountUnit.MaxDropDownItems = 15
        Me.cmbCountUnit.Name = "cmbCountUnit"
        Me.cmbCountUnit.Size = New System.Drawing.Size(80, 21)
        Me.cmbCountUnit.TabIndex = 68
        Me.cmbCountUnit.Text = "Nec"
        '
        'cmdTrend
        '
        Me.cmdTrend.BackColor = System.Drawing.Color.Transparent
        Me.cmdTrend.BackgroundImage = CType(resources.GetObject("cmdTrend.BackgroundImage"), System.Drawing.Image)
        Me.cmdTrend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdTrend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdTrend.Enabled = False
        Me.cmdTrend.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdTrend.FlatAppearance.BorderSize = 0
        Me.cmdTrend.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdTrend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdTrend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdTrend.Location = New System.Drawing.Point(896, 120)
        Me.cmdTrend.Name = "cmdTrend"
        Me.cmdTrend.Size = New System.Drawing.Size(88, 32)
        Me.cmdTrend.TabIndex = 67
        Me.cmdTrend.Text = "&Trend"
        Me.cmdTrend.UseVisualStyleBackColor = False
        '
        'cmdRetrieve
        '
        Me.cmdRetrieve.BackColor = System.Drawing.Color.Transparent
        Me.cmdRetrieve.BackgroundImage = CType(resources.GetObject("cmdRetrieve.BackgroundImage"), System.Drawing.Image)
        Me.cmdRetrieve.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRetrieve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRetrieve.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdRetrieve.FlatAppearance.BorderSize = 0
        Me.cmdRetrieve.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdRetrieve.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdRetrieve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRetrieve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdRetrieve.Location = New System.Drawing.Point(800, 120)
        Me.cmdRetrieve.Name = "cmdRetrieve"
        Me.cmdRetrieve.Size = New System.Drawing.Size(88, 32)
        Me.cmdRetrieve.TabIndex = 66
        Me.cmdRetrieve.Text = "&Retrieve"
        Me.cmdRetrieve.UseVisualStyleBackColor = False
        '
        'txbSampleID
        '
        Me.txbSampleID.BackColor = System.Drawing.Color.Khaki
        Me.txbSampleID.Location = New System.Drawing.Point(776, 16)
        Me.txbSampleID.Name = "txbSampleID"
        Me.txbSampleID.Size = New System.Drawing.Size(88, 20)
        Me.txbSampleID.TabIndex = 65
        Me.txbSampleID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSampleID
        '
        Me.lblSampleID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblSampleID.Location = New System.Drawing.Point(672, 16)
        Me.lblSampleID.Name = "lblSampleID"
        Me.lblSampleID.Size = New System.Drawing.Size(104, 16)
        Me.lblSampleID.TabIndex = 64
        Me.lblSampleID.Text = "Sample ID :"
        Me.lblSampleID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DtpEnd
        '
        Me.DtpEnd.CalendarTitleForeColor = System.Drawing.Color.Khaki
        Me.DtpEnd.Location = New System.Drawing.Point(120, 88)
        Me.DtpEnd.Name = "DtpEnd"
        Me.DtpEnd.Size = New System.Drawing.Size(208, 20)
        Me.DtpEnd.TabIndex = 63
        '
        'DtpStart
        '
        Me.DtpStart.CalendarTitleForeColor = System.Drawing.Color.Khaki
        Me.DtpStart.Location = New System.Drawing.Point(120, 64)
        Me.DtpStart.Name = "DtpStart"
        Me.DtpStart.Size = New System.Drawing.Size(208, 20)
        Me.DtpStart.TabIndex = 62
        '
        'lblEndDate
        '
        Me.lblEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblEndDate.Location = New System.Drawing.Point(8, 88)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(112, 16)
        Me.lblEndDate.TabIndex = 61
        Me.lblEndDate.Text = "End date :"
        Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStartDate
        '
        Me.lblStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblStartDate.Location = New System.Drawing.Point(8, 64)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(112, 16)
        Me.lblStartDate.TabIndex = 60
        Me.lblStartDate.Text = "Start date :"
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMachineName
        '
        Me.cmbMachineName.BackColor = System.Drawing.Color.Khaki
        Me.cmbMachineName.Enabled = False
        Me.cmbMachineName.FormattingEnabled = True
        Me.cmbMachineName.Location = New System.Drawing.Point(120, iRowPerPage)
        Me.cmbMachineName.MaxDropDownItems = 15
        Me.cmbMachineName.Name = "cmbMachineName"
        Me.cmbMachineName.Size = New System.Drawing.Size(208, 21)
        Me.cmbMachineName.Sorted = True
        Me.cmbMachineName.TabIndex = 59
        '
        'lblMachineName
        '
        Me.lblMachineName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblMachineName.Location = New System.Drawing.Point(8, iRowPerPage)
        Me.lblMachineName.Name = "lblMachineName"
        Me.lblMachineName.Size = New System.Drawing.Size(112, 16)
        Me.lblMachineName.TabIndex = 58
        Me.lblMachineName.Text = "Machine's name :"
        Me.lblMachineName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMaterialType
        '
        Me.cmbMaterialType.BackColor = System.Drawing.Color.Khaki
        Me.cmbMaterialType.FormattingEnabled = True
        Me.cmbMaterialType.Location = New System.Drawing.Point(448, iRowPerPage)
        Me.cmbMaterialType.MaxDropDownItems = 15
        Me.cmbMaterialType.Name = "cmbMaterialType"
        Me.cmbMaterialType.Size = New System.Drawing.Size(208, 21)
        Me.cmbMaterialType.Sorted = True
        Me.cmbMaterialType.TabIndex = 57
        '
        'lblMaterialType
        '
        Me.lblMaterialType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblMaterialType.Location = New System.Drawing.Point(336, iRowPerPage)
        Me.lblMaterialType.Name = "lblMaterialType"
        Me.lblMaterialType.Size = New System.Drawing.Size(112, 16)
        Me.lblMaterialType.TabIndex = 55
        Me.lblMaterialType.Text = "Material type :"
        Me.lblMaterialType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMaterial
        '
        Me.cmbMaterial.BackColor = System.Drawing.Color.Khaki
        Me.cmbMaterial.FormattingEnabled = True
        Me.cmbMaterial.Location = New System.Drawing.Point(448, 16)
        Me.cmbMaterial.MaxDropDownItems = 15
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(208, 21)
        Me.cmbMaterial.Sorted = True
        Me.cmbMaterial.TabIndex = 56
        '
        'lblMaterial
        '
        Me.lblMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblMaterial.Location = New System.Drawing.Point(336, 16)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New System.Drawing.Size(112, 16)
        Me.lblMaterial.TabIndex = 54
        Me.lblMaterial.Text = "Material :"
        Me.lblMaterial.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txbRitorti
        '
        Me.txbRitorti.BackColor = System.Drawing.Color.Khaki
        Me.txbRitorti.Location = New System.Drawing.Point(872, iRowPerPage)
        Me.txbRitorti.MaxLength = 1
        Me.txbRitorti.Name = "txbRitorti"
        Me.txbRitorti.Size = New System.Drawing.Size(24, 20)
        Me.txbRitorti.TabIndex = 50
        Me.txbRitorti.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRitorti
        '
        Me.lblRitorti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRitorti.Location = New System.Drawing.Point(856, iRowPerPage)
        Me.lblRitorti.Name = "lblRitorti"
        Me.lblRitorti.Size = New System.Drawing.Size(16, 16)
        Me.lblRitorti.TabIndex = 52
        Me.lblRitorti.Text = "/"
        '
        'txbNominalCount
        '
        Me.txbNominalCount.BackColor = System.Drawing.Color.Khaki
        Me.txbNominalCount.Location = New System.Drawing.Point(776, iRowPerPage)
        Me.txbNominalCount.MaxLength = 10
        Me.txbNominalCount.Name = "txbNominalCount"
        Me.txbNominalCount.Size = New System.Drawing.Size(72, 20)
        Me.txbNominalCount.TabIndex = 49
        Me.txbNominalCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNominalCount
        '
        Me.lblNominalCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblNominalCount.Location = New System.Drawing.Point(664, iRowPerPage)
        Me.lblNominalCount.Name = "lblNominalCount"
        Me.lblNominalCount.Size = New System.Drawing.Size(112, 16)
        Me.lblNominalCount.TabIndex = 51
        Me.lblNominalCount.Text = "Nominal count :"
        Me.lblNominalCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMeasureType
        '
        Me.cmbMeasureType.BackColor = System.Drawing.Color.Khaki
        Me.cmbMeasureType.FormattingEnabled = True
        Me.cmbMeasureType.Items.AddRange(New Object() {"Yarn", "Lea", "Fabric"})
        Me.cmbMeasureType.Location = New System.Drawing.Point(872, 16)
        Me.cmbMeasureType.Name = "cmbMeasureType"
        Me.cmbMeasureType.Size = New System.Drawing.Size(112, 21)
        Me.cmbMeasureType.TabIndex = 30
        Me.cmbMeasureType.Text = "Yarn"
        '
        'lblCustomer
        '
        Me.lblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblCustomer.Location = New System.Drawing.Point(664, 88)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(112, 16)
        Me.lblCustomer.TabIndex = 21
        Me.lblCustomer.Text = "Customer :"
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbCustomer
        '
        Me.cmbCustomer.BackColor = System.Drawing.Color.Khaki
        Me.cmbCustomer.FormattingEnabled = True
        Me.cmbCustomer.Location = New System.Drawing.Point(776, 88)
        Me.cmbCustomer.MaxDropDownItems = 30
        Me.cmbCustomer.MaxLength = iRowPerPage
        Me.cmbCustomer.Name = "cmbCustomer"
        Me.cmbCustomer.Size = New System.Drawing.Size(208, 21)
        Me.cmbCustomer.Sorted = True
        Me.cmbCustomer.TabIndex = 14
        '
        'cmbArticle
        '
        Me.cmbArticle.BackColor = System.Drawing.Color.Khaki
        Me.cmbArticle.FormattingEnabled = True
        Me.cmbArticle.Location = New System.Drawing.Point(120, 16)
        Me.cmbArticle.MaxDropDownItems = 30
        Me.cmbArticle.MaxLength = iRowPerPage
        Me.cmbArticle.Name = "cmbArticle"
        Me.cmbArticle.Size = New System.Drawing.Size(208, 21)
        Me.cmbArticle.Sorted = True
        Me.cmbArticle.TabIndex = 11
        '
        'txbComment2
        '
        Me.txbComment2.BackColor = System.Drawing.Color.Khaki
        Me.txbComment2.Location = New System.Drawing.Point(448, 88)
        Me.txbComment2.MaxLength = 98
        Me.txbComment2.Name = "txbComment2"
        Me.txbComment2.Size = New System.Drawing.Size(208, 20)
        Me.txbComment2.TabIndex = 19
        '
        'lblComments
        '
        Me.lblComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblComments.Location = New System.Drawing.Point(336, 64)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(112, 16)
        Me.lblComments.TabIndex = 20
        Me.lblComments.Text = "Comments :"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbOperator
        '
        Me.cmbOperator.BackColor = System.Drawing.Color.Khaki
        Me.cmbOperator.FormattingEnabled = True
        Me.cmbOperator.Location = New System.Drawing.Point(776, 64)
        Me.cmbOperator.MaxDropDownItems = 15
        Me.cmbOperator.MaxLength = 30
        Me.cmbOperator.Name = "cmbOperator"
        Me.cmbOperator.Size = New System.Drawing.Size(208, 21)
        Me.cmbOperator.Sorted = True
        Me.cmbOperator.TabIndex = 16
        '
        'txbComment1
        '
        Me.txbComment1.BackColor = System.Drawing.Color.Khaki
        Me.txbComment1.Location = New System.Drawing.Point(448, 64)
        Me.txbComment1.MaxLength = 98
        Me.txbComment1.Name = "txbComment1"
        Me.txbComment1.Size = New System.Drawing.Size(208, 20)
        Me.txbComment1.TabIndex = 18
        '
        'lblOperator
        '
        Me.lblOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblOperator.Location = New System.Drawing.Point(664, 64)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(112, 16)
        Me.lblOperator.TabIndex = 17
        Me.lblOperator.Text = "Operator :"
        Me.lblOperator.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblArticle
        '
        Me.lblArticle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblArticle.Location = New System.Drawing.Point(8, 16)
        Me.lblArticle.Name = "lblArticle"
        Me.lblArticle.Size = New System.Drawing.Size(112, 16)
        Me.lblArticle.TabIndex = 12
        Me.lblArticle.Text = "Article :"
        Me.lblArticle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ckbFitToSheet
        '
        Me.ckbFitToSheet.AutoSize = True
        Me.ckbFitToSheet.Location = New System.Drawing.Point(648, 224)
        Me.ckbFitToSheet.Name = "ckbFitToSheet"
        Me.ckbFitToSheet.Size = New System.Drawing.Size(120, 17)
        Me.ckbFitToSheet.TabIndex = 69
        Me.ckbFitToSheet.Text = "Fit columns to sheet"
        Me.ckbFitToSheet.UseVisualStyleBackColor = True
        '
        'ckbPrintSelRowsOnly
        '
        Me.ckbPrintSelRowsOnly.AutoSize = True
        Me.ckbPrintSelRowsOnly.Enabled = False
        Me.ckbPrintSelRowsOnly.Location = New System.Drawing.Point(648, 208)
        Me.ckbPrintSelRowsOnly.Name = "ckbPrintSelRowsOnly"
        Me.ckbPrintSelRowsOnly.Size = New System.Drawing.Size(137, 17)
        Me.ckbPrintSelRowsOnly.TabIndex = 70
        Me.ckbPrintSelRowsOnly.Text = "Print selected rows only"
        Me.ckbPrintSelRowsOnly.UseVisualStyleBackColor = True
        '
        'GroupBoxReports
        '
        Me.GroupBoxReports.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxReports.Controls.Add(Me.dgPrintNum)
        Me.GroupBoxReports.Controls.Add(Me.dgReports)
        Me.GroupBoxReports.Controls.Add(Me.lblPrintResults)
        Me.GroupBoxReports.Controls.Add(Me.lblDisplayResults)
        Me.GroupBoxReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxReports.Location = New System.Drawing.Point(823, 244)
        Me.GroupBoxReports.Name = "GroupBoxReports"
        Me.GroupBoxReports.Size = New System.Drawing.Size(192, 487)
        Me.GroupBoxReports.TabIndex = 73
        Me.GroupBoxReports.TabStop = False
        Me.GroupBoxReports.Text = "Reports"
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
        Me.dgPrintNum.Location = New System.Drawing.Point(8, 411)
        Me.dgPrintNum.Name = "dgPrintNum"
        Me.dgPrintNum.RowHeadersVisible = False
        Me.dgPrintNum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgPrintNum.Size = New System.Drawing.Size(176, 71)
        Me.dgPrintNum.TabIndex = 71
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.NullValue = CType(resources.GetObject("DataGridViewCellStyle1.NullValue"), Object)
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 20
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 133
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.dgReports.Location = New System.Drawing.Point(8, 43)
        Me.dgReports.Name = "dgReports"
        Me.dgReports.RowHeadersVisible = False
        Me.dgReports.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgReports.Size = New System.Drawing.Size(176, 346)
        Me.dgReports.TabIndex = 68
        '
        'Col1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        Me.Col1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col1.HeaderText = ""
        Me.Col1.Name = "Col1"
        Me.Col1.ReadOnly = True
        Me.Col1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col1.Width = 20
        '
        'Testo
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Testo.DefaultCellStyle = DataGridViewCellStyle5
        Me.Testo.HeaderText = ""
        Me.Testo.Name = "Testo"
        Me.Testo.ReadOnly = True
        Me.Testo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Testo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Testo.Width = 133
        '
        'Indice
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indice.DefaultCellStyle = DataGridViewCellStyle6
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
        'lblPrintResults
        '
        Me.lblPrintResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPrintResults.Location = New System.Drawing.Point(8, 392)
        Me.lblPrintResults.Name = "lblPrintResults"
        Me.lblPrintResults.Size = New System.Drawing.Size(176, 16)
        Me.lblPrintResults.TabIndex = 67
        Me.lblPrintResults.Text = "Print results"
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
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrint.BackgroundImage = CType(resources.GetObject("cmdPrint.BackgroundImage"), System.Drawing.Image)
        Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdPrint.FlatAppearance.BorderSize = 0
        Me.cmdPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdPrint.Location = New System.Drawing.Point(908, 208)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(88, 32)
        Me.cmdPrint.TabIndex = 72
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdPreview
        '
        Me.cmdPreview.BackColor = System.Drawing.Color.Transparent
        Me.cmdPreview.BackgroundImage = CType(resources.GetObject("cmdPreview.BackgroundImage"), System.Drawing.Image)
        Me.cmdPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPreview.FlatAppearance.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdPreview.FlatAppearance.BorderSize = 0
        Me.cmdPreview.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdPreview.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdPreview.Location = New System.Drawing.Point(812, 208)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(88, 32)
        Me.cmdPreview.TabIndex = 71
        Me.cmdPreview.Text = "&Preview"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'cmbElongationUnit
        '
        Me.cmbElongationUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbElongationUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmbElongationUnit.FormattingEnabled = True
        Me.cmbElongationUnit.Items.AddRange(New Object() {"% mm", "% inch", "mm", "inch"})
        Me.cmbElongationUnit.Location = New System.Drawing.Point(8, 224)
        Me.cmbElongationUnit.MaxDropDownItems = 15
        Me.cmbElongationUnit.Name = "cmbElongationUnit"
        Me.cmbElongationUnit.Size = New System.Drawing.Size(104, 21)
        Me.cmbElongationUnit.TabIndex = 407
        Me.cmbElongationUnit.Text = "% mm"
        '
        'lblUMelongation
        '
        Me.lblUMelongation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMelongation.Location = New System.Drawing.Point(8, 208)
        Me.lblUMelongation.Name = "lblUMelongation"
        Me.lblUMelongation.Size = New System.Drawing.Size(104, 16)
        Me.lblUMelongation.TabIndex = 408
        Me.lblUMelongation.Text = "Elongation :"
        '
        'lblUMforce
        '
        Me.lblUMforce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMforce.Location = New System.Drawing.Point(120, 208)
        Me.lblUMforce.Name = "lblUMforce"
        Me.lblUMforce.Size = New System.Drawing.Size(104, 16)
        Me.lblUMforce.TabIndex = 410
        Me.lblUMforce.Text = "Force :"
        '
        'cmbForceUnit
        '
        Me.cmbForceUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbForceUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmbForceUnit.FormattingEnabled = True
        Me.cmbForceUnit.Items.AddRange(New Object() {"N", "cN", "Kgf", "gf", "lbf"})
        Me.cmbForceUnit.Location = New System.Drawing.Point(120, 224)
        Me.cmbForceUnit.MaxDropDownItems = 15
        Me.cmbForceUnit.Name = "cmbForceUnit"
        Me.cmbForceUnit.Size = New System.Drawing.Size(104, 21)
        Me.cmbForceUnit.TabIndex = 409
        Me.cmbForceUnit.Text = "gf"
        '
        'lblUMtenacity
        '
        Me.lblUMtenacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblUMtenacity.Location = New System.Drawing.Point(232, 208)
        Me.lblUMtenacity.Name = "lblUMtenacity"
        Me.lblUMtenacity.Size = New System.Drawing.Size(104, 16)
        Me.lblUMtenacity.TabIndex = 412
        Me.lblUMtenacity.Text = "Tenacity :"
        '
        'cmbTenacityUnit
        '
        Me.cmbTenacityUnit.BackColor = System.Drawing.Color.Khaki
        Me.cmbTenacityUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmbTenacityUnit.FormattingEnabled = True
        Me.cmbTenacityUnit.Items.AddRange(New Object() {"cN/Tex", "cN/dTex", "gr/Den", "RKM"})
        Me.cmbTenacityUnit.Location = New System.Drawing.Point(232, 224)
        Me.cmbTenacityUnit.MaxDropDownItems = 15
        Me.cmbTenacityUnit.Name = "cmbTenacityUnit"
        Me.cmbTenacityUnit.Size = New System.Drawing.Size(104, 21)
        Me.cmbTenacityUnit.TabIndex = 411
        Me.cmbTenacityUnit.Text = "RKM"
        '
        'ckbResultFields
        '
        Me.ckbResultFields.AutoSize = True
        Me.ckbResultFields.Location = New System.Drawing.Point(505, 223)
        Me.ckbResultFields.Name = "ckbResultFields"
        Me.ckbResultFields.Size = New System.Drawing.Size(113, 17)
        Me.ckbResultFields.TabIndex = 415
        Me.ckbResultFields.Text = "Show results fields"
        Me.ckbResultFields.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(7, 251)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(810, 480)
        Me.DataGridView1.TabIndex = 416
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintPreviewDialog2
        '
        Me.PrintPreviewDialog2.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog2.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog2.Enabled = True
        Me.PrintPreviewDialog2.Icon = CType(resources.GetObject("PrintPreviewDialog2.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog2.Name = "PrintPreviewDialog2"
        Me.PrintPreviewDialog2.Visible = False
        '
        'frmDataRetrieve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ckbResultFields)
        Me.Controls.Add(Me.lblUMtenacity)
        Me.Controls.Add(Me.cmbTenacityUnit)
        Me.Controls.Add(Me.lblUMforce)
        Me.Controls.Add(Me.cmbForceUnit)
        Me.Controls.Add(Me.cmbElongationUnit)
        Me.Controls.Add(Me.lblUMelongation)
        Me.Controls.Add(Me.GroupBoxReports)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.ckbPrintSelRowsOnly)
        Me.Controls.Add(Me.ckbFitToSheet)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmDataRetrieve"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Retrieve"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBoxReports.ResumeLayout(False)
        CType(Me.dgPrintNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
