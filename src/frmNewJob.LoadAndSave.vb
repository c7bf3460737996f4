' Sets up and saves the job form, which runs in one of four modes chosen by RunMode before it is
' shown: 0 shows a stored program ready to append or run, 1 starts a blank program, 2 edits a
' program, and 3 reopens job LastJobID, from the temporary store when ReadFromTemp is set. The
' Load handler fills fields, button captions and lookup lists for the mode, and sets bRunning to
' True only at its end. Only modes 0 and 3 create the job, queue and test objects on
' MainConnection. SaveJob must run before SaveJobQueue and SaveTest, because both read the
' objJob.IDJOB that SaveJob refreshes, and SaveTest also reads the sample and test counts that
' SaveJob stores.
Imports System.Data.SqlClient

Partial Public Class frmNewJob
    Inherits System.Windows.Forms.Form

    '  1 = new program
    '  2 = modify program


    Public Property ReadFromTemp() As Boolean
        Get
            ' Used only in mode 3, where Load copies it into objJob.IsTemporary before GetData, so
            ' it decides which store the job is read from.
            ReadFromTemp = bReadFromTemp
        End Get
        Set(ByVal value As Boolean)
            bReadFromTemp = value
        End Set
    End Property

    Public Property LastJobID() As Integer
        Get
            ' Load reads this only in mode 3, where it becomes objJob.IDJOB before GetData.
            LastJobID = iLastJobID
        End Get
        Set(ByVal value As Integer)
            iLastJobID = value
        End Set
    End Property



    Public Property ProgramRow() As clsProgram
        Get
            ' In modes 0 to 2 this is the program shown or edited. Mode 1 resets it with ClassInit
            ' and then Set_YARN, and LeggiMachines builds the machine grid from its MACHINE_NAME.
            ProgramRow = objProgram
        End Get
        Set(ByVal value As clsProgram)
            objProgram = value
        End Set
    End Property

    Public Property RunMode() As Integer
        Get
            ' Must be set before the form loads, since Load branches on it. A value outside 0 to 3
            ' matches no case, so it leaves the buttons as designed and loads the lists from the
            ' program.
            RunMode = RunningMode
        End Get
        Set(ByVal value As Integer)
            RunningMode = value
        End Set
    End Property

    Private Sub frmNewJob_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Disposing on close means an instance is not reused after the user closes it.
        Me.Dispose()
    End Sub

    Private Sub frmNewJob_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ObjGlobalization.SetControlsAttribute(Me)
        ' bRunning stays False while every field below is filled, and becomes True only at the end
        ' of this handler.
        bRunning = False
        NextJobToRun = -1
        objDisplayResults = New clsDisplayRes()
        objPrintResults = New clsDisplayRes()
        ' This must run before the Select, because several cases build the title from
        ' cmbMeasureType.Text.
        Call CaricaTipoLavoro()
        Dim iNum As Integer
        Select Case RunningMode
            Case 0  'visualizza un program
                ' With no table row there is nothing to show, so the fields are blanked instead of
                ' filled.
                If IsNothing(objProgram.TableRow) Then
                    Call WipeFields() 'se lavoro da monkey puo succedere
                Else
                    objProgram.TableRow = objProgram.TableRow
                    Call LeggiMachines()
                    Call ShowFields()
                End If
                ' Button captions are set after WipeFields, which blanks the Text of every control
                ' on the form, buttons included.
                cmd1.Visible = True : cmd1.Text = ObjGlobalization.GetMessage("ZCancel", "")
                ' Append is enabled only while QueueLen is above zero.
                cmd2.Visible = True : cmd2.Enabled = QueueLen > 0 : cmd2.Text = ObjGlobalization.GetMessage("ZAppend", "")
                cmd3.Visible = True : cmd3.Text = ObjGlobalization.GetMessage("ZRunNow", "")
                objJob = New clsJob()
                objJob.ActiveConnection = MainConnection
                objJobQueue = New clsJobQueue()
                objJobQueue.ActiveConnection = MainConnection
                objTest = New clsTest()
                objTest.ActiveConnection = MainConnection
                ' GetMaxKey leaves the highest stored job key in IDJOB, and the next line proposes
                ' one more. For example, a highest key of 41 shows 42 as the sample ID.
                objJob.GetMaxKey()
                txbSampleID.Text = objJob.IDJOB + 1
                cmbArticle.Text = ProgramRow.ARTICLE
                Me.Text = ObjGlobalization.GetMessage("ZNewJob1", cmbMeasureType.Text)

            Case 1  'Nuovo program
                Call WipeFields()
                objProgram.ClassInit()
                ' A blank print language defaults to the parameter language, and zero copies
                ' becomes one.
                If cmbPrintLanguage1.Text = "" Then
                    cmbPrintLanguage1.Text = GetLang(objParam.CodLanguage, 1)
                End If
                If Ncopies1.Value = 0 Then Ncopies1.Value = 1
                cmd1.Visible = True : cmd1.Text = ObjGlobalization.GetMessage("ZCancel", "")
                cmd2.Visible = True : cmd2.Text = ObjGlobalization.GetMessage("ZSave", "")
                cmd3.Visible = False
                Me.Text = ObjGlobalization.GetMessage("ZNewJob2", cmbMeasureType.Text)

            Case 2  'modifica un program
                Call LeggiMachines()
                Call ShowFields()
                cmd1.Visible = True : cmd1.Text = ObjGlobalization.GetMessage("ZCancel", "")
                cmd2.Visible = True : cmd2.Text = ObjGlobalization.GetMessage("ZSave", "")
                cmd3.Visible = False
                Me.Text = ObjGlobalization.GetMessage("ZNewJob3", ProgramName)

            Case 3  'se è un lavoro da riprendere o modificare
                cmd1.Visible = True : cmd1.Text = ObjGlobalization.GetMessage("ZCancel", "")
                cmd2.Visible = True : cmd2.Enabled = QueueLen > 0 : cmd2.Text = ObjGlobalization.GetMessage("ZAppend", "")
                cmd3.Visible = True : cmd3.Text = ObjGlobalization.GetMessage("ZRunNow", "")
                objJob = New clsJob()
                objJob.ActiveConnection = MainConnection
                ' Unlike mode 0, the job is read back by its own key, so the sample ID below is
                ' that key and not key + 1.
                objJob.IDJOB = iLastJobID
                objJob.IsTemporary = bReadFromTemp
                objJob.GetData()
                objJobQueue = New clsJobQueue()
                objJobQueue.ActiveConnection = MainConnection
                objTest = New clsTest()
                objTest.ActiveConnection = MainConnection
                txbSampleID.Text = objJob.IDJOB.ToString
                Me.Text = ObjGlobalization.GetMessage("ZNewJob4", cmbMeasureType.Text)
        End Select

        ' The lookup lists are filled after the Select for every mode, so they hold the values
        ' loaded above.
        CaricaArticoli()
        CaricaCustomer()
        CaricaOperator()
        CaricaMaterial()
        CaricaMaterialType()
        CaricaLingue()

        '***** carica i valori da RunMode = 3
        If RunningMode = 3 Then
            ' In mode 3 the lists, fields and machine grid come from the loaded job. LoadMachines
            ' returns how many machines it found, and DispMachines uses that count.
            CaricaListe(objJob)
            Call ShowJobFields()
            iNum = LoadMachines()
            Call DispMachines(iNum)
        Else
            CaricaListe(objProgram)
        End If
        If RunningMode = 1 Then
            ' ShowFields is called again after Set_YARN so the form shows the yarn defaults just
            ' applied to the program.
            cmbMeasureType.SelectedIndex = 0 ' caso di nuovo program è sempre yarn
            objProgram.Set_YARN()
            Call ShowFields()
        End If
        bRunning = True
    End Sub

    Private Sub CaricaTipoLavoro()
        Dim tmp(2) As Object
        ' The ZJobType message splits on '#' into the measurement types, one item each; without the
        ' language files it is a single "Unknown message code" item. The Split result replaces the
        ' array declared above.
        tmp = ObjGlobalization.GetMessage("ZJobType", "").Split("#")
        ' Clearing first keeps repeated loads from stacking entries. Item order matters, since
        ' SaveJob stores SelectedIndex as the measurement type.
        With cmbMeasureType
            .Items.Clear()
            .Items.AddRange(tmp)
        End With
    End Sub

    Private Sub LeggiMachines()
        Dim Tmp() As Object
        Dim item() As Object
        Dim i As Integer

        ' The machine list and the grid are rebuilt together, so position i in objMachines matches
        ' grid row number i.
        Call objMachines.Initialize()
        dgMachines.Rows.Clear()
        ' Element 0 of the split is skipped. For example, "#M1#M2" gives {"", "M1", "M2"}, which
        ' fills rows 1 "M1" and 2 "M2". A name with no '#' yields one element, so no machines are
        ' added.
        Tmp = objProgram.MACHINE_NAME.Split("#")
        ReDim item(1)
        For i = 1 To Tmp.Count - 1
            Call objMachines.AddItem(Tmp(i), i)
            item(0) = i.ToString
            item(1) = Tmp(i)
            dgMachines.Rows.Add(item)
        Next
    End Sub

    Private Sub WipeFields()
        Dim c As Control
        ' Me.Controls holds only the form's direct children, so text inside container controls is
        ' not blanked by this loop.
        For Each c In Me.Controls
            c.Text = ""
        Next
        dgMachines.Rows.Clear()
        Call objMachines.Initialize()
    End Sub

    ''' <summary>
    ''' Inserts one temporary placeholder test row for each pair of sample number and test number,
    ''' with every result field zeroed and an empty curve.
    ''' </summary>
    Private Sub SaveTest()
        Dim k As Integer
        Dim ct As Integer

        byEmpty(0) = 0
        Call BuildMachineName()
        ' TESTNUM 3 and TESTWITHIN 2 give six rows: (1,1), (1,2), (2,1), (2,2), (3,1) and (3,2). A
        ' count of zero or less inserts nothing.
        For k = 1 To objJob.TESTNUM
            For ct = 1 To objJob.TESTWITHIN
                With objTest
                    .IsTemporary = True
                    ' IDTEST 0 is passed on every insert, and the rows are tied to the job only
                    ' through IDJOB, which SaveJob must have set.
                    .IDTEST = 0
                    .IDJOB = objJob.IDJOB
                    .TESTNUM = k
                    .TESTWITHIN = ct
                    ' Every test of sample k gets machine k from objMachines. BuildMachineName is
                    ' called first, before the loop reads any machine.
                    .MACHINENAME = objMachines.GetItemValue(k)
                    .FECURVE = byEmpty
                    .BTIME_MS = -1
                    .BTENACITY_RKM = 0.0
                    .BTENACITY_CNTEX = 0.0
                    .BFORCE_GF = 0.0
                    .BELONGATION_PERCENT = 0.0
                    .BELONGATION_MM = 0.0
                    .BWORKDONE_CNCM = 0.0
                    .PARTIALWORKDONEFORCE_CNCM = 0.0
                    .PARTIALWORKDONEELONGATION_PERCENT = 0.0
                    .PARTIALWORKDONEELONGATION_MM = 0.0
                    .SECANTMODULUSFORCE_CNTEX = 0.0
                    .SECANTMODULUSELONGATION_PERCENT = 0.0
                    .SECANTMODULUSELONGATION_MM = 0.0
                    .YOUNGMODULUS_CNTEX = 0.0
                    .INITIALMODULUS1_CNTEX = 0.0
                    .INITIALMODULUS2_CNTEX = 0.0
                    .ELONGATIONATFORCE_PERCENT = 0.0
                    .ELONGATIONATFORCE_MM = 0.0
                    .FORCEATELONGATION_GF = 0.0
                    .Insert()
                End With
            Next
        Next
    End Sub
    ''' <summary>
    ''' Adds one queue entry for the current job, stamped with the current time and the status the
    ''' caller passes.
    ''' </summary>
    Private Sub SaveJobQueue(ByVal iStatus As Integer)
        With objJobQueue
            .IDJOB = objJob.IDJOB
            .JOBDATE = Now()
            .JOBSTATUS = iStatus
            .Insert()
        End With
    End Sub
    Private Sub SaveJob()
        With objJob
            ' InitValue runs before the fields are copied, so anything not assigned below keeps
            ' its reset value instead of a value from an earlier job.
            .InitValue()
            .IsTemporary = True
            .JOBDATE = Now()
            .ARTICLE = cmbArticle.Text
            .CUSTOMERNAME = cmbCustomer.Text
            .IDOPERATOR = cmbOperator.Text
            .COMMENTS1 = TextBoxComment1.Text
            .COMMENTS2 = TextBoxComment2.Text
            .MEASUREMENTTYPE = cmbMeasureType.SelectedIndex
            ' TESTNUM comes from the samples box and TESTWITHIN from the tests box. SaveTest loops
            ' over them in that order.
            .TESTNUM = ToInteger(txbNsamples.Text)
            .TESTWITHIN = ToInteger(txbNtests.Text)
            .AUTOCHANGER = ckbAutoChanger.Checked
            .NOMINALCOUNT = txbNominalCount.Text
            .TWISTS = ToInteger(txbRitorti.Text)
            .TESTSPEED = ToInteger(txbTestingSpeed.Text)
            .INITIALLENGTH = ToInteger(txbIniLength.Text)
            .PRETENSION = txbPreTension.Text
            .CLAMPPRESSURE = udClampPressure.Value
            .MATERIAL = cmbMaterial.Text
            .MATERIALTYPE = cmbMaterialType.Text
            ' Only the first two characters of a language entry are stored, so a non-empty entry
            ' is expected to begin with a two-character code. A blank entry stores an empty
            ' string.
            If cmbPrintLanguage1.Text = "" Then
                .PRINTLANGUAGE1 = ""
            Else
                .PRINTLANGUAGE1 = cmbPrintLanguage1.Text.Substring(0, 2)
            End If
            If cmbPrintLanguage2.Text = "" Then
                .PRINTLANGUAGE2 = ""
            Else
                .PRINTLANGUAGE2 = cmbPrintLanguage2.Text.Substring(0, 2)
            End If
            .PRINTCOPIES1 = ToInteger(Ncopies1.Value)
            .PRINTCOPIES2 = ToInteger(Ncopies2.Value)
            ' These unit settings are stored as list positions, so reordering the combo items
            ' changes what the stored numbers mean. With no selection the stored value is -1.
            .MCOUNTUNIT = cmbCountUnit.SelectedIndex
            .MTENACITYUNIT = cmbTenacityUnit.SelectedIndex
            .MPRETENSIONUNIT = cmbPreTensionUnit.SelectedIndex
            .MFORCEUNIT = cmbForceUnit.SelectedIndex
            .MELONGATIONUNIT = cmbElongationUnit.SelectedIndex
            .FECURVEAUTOSCALE = ckbAuto_FEscale.Checked
            .FECURVEFORCESCALE = txbFEscaleForceMax.Text
            .FECURVEELONGATIONSCALE = txbFEscaleElongMax.Text

            .FORCELIMITMIN = txbForceLimitMin.Text
            .FORCELIMITMAX = txbForceLimitMax.Text
            .ELONGATIONLIMITMIN = txbElongLimitMin.Text
            .ELONGATIONLIMITMAX = txbElongLimitMax.Text
            .PARTIALWORKDONEF1 = txbPartialWorkMin.Text
            .PARTIALWORKDONEF2 = txbPartialWorkMax.Text
            .SECANTMODULUSE1 = txbSecantModulusMin.Text
            .SECANTMODULUSE2 = txbSecantModulusMax.Text
            .YOUNGMODULUS = txbYoungModulus.Text
            .INITIALMODULUS1 = txbInitialModulus1.Text
            .INITIALMODULUS2 = txbInitialModulus2.Text
            .ELONGATIONATFORCE = txbElongAtForce.Text
            .FORCEATELONGATION = txbForceAtElong.Text

            ' Each flag is true when its display-list position holds a non-zero value. Positions
            ' 2, 21 and 28 are not read here.
            .DISPLAY_SHOWGROUPPEDBYBOBIN = objDisplayResults.GetItemValue(1) <> 0
            .DISPLAY_BTENACITYRKMMIN = objDisplayResults.GetItemValue(3) <> 0
            .DISPLAY_BTENACITYRKMAVG = objDisplayResults.GetItemValue(4) <> 0
            .DISPLAY_BTENACITYRKMMAX = objDisplayResults.GetItemValue(5) <> 0
            .DISPLAY_BTENACITYMIN = objDisplayResults.GetItemValue(6) <> 0
            .DISPLAY_BTENACITYAVG = objDisplayResults.GetItemValue(7) <> 0
            .DISPLAY_BTENACITYMAX = objDisplayResults.GetItemValue(8) <> 0
            .DISPLAY_BFORCEMIN = objDisplayResults.GetItemValue(9) <> 0
            .DISPLAY_BFORCEAVG = objDisplayResults.GetItemValue(10) <> 0
            .DISPLAY_BFORCEMAX = objDisplayResults.GetItemValue(11) <> 0
            .DISPLAY_BELONGATIONMIN = objDisplayResults.GetItemValue(12) <> 0
            .DISPLAY_BELONGATIONAVG = objDisplayResults.GetItemValue(13) <> 0
            .DISPLAY_BELONGATIONMAX = objDisplayResults.GetItemValue(14) <> 0
            .DISPLAY_BWORKDONEMIN = objDisplayResults.GetItemValue(15) <> 0
            .DISPLAY_BWORKDONEAVG = objDisplayResults.GetItemValue(16) <> 0
            .DISPLAY_BWORKDONEMAX = objDisplayResults.GetItemValue(17) <> 0
            .DISPLAY_BTIMEMIN = objDisplayResults.GetItemValue(18) <> 0
            .DISPLAY_BTIMEAVG = objDisplayResults.GetItemValue(19) <> 0
            .DISPLAY_BTIMEMAX = objDisplayResults.GetItemValue(20) <> 0
            .DISPLAY_STATISTICALBLOCKMIN = objDisplayResults.GetItemValue(22) <> 0
            .DISPLAY_STATISTICALBLOCKAVG = objDisplayResults.GetItemValue(23) <> 0
            .DISPLAY_STATISTICALBLOCKMAX = objDisplayResults.GetItemValue(24) <> 0
            .DISPLAY_STATISTICALBLOCKCV = objDisplayResults.GetItemValue(25) <> 0
            .DISPLAY_STATISTICALBLOCKQ95 = objDisplayResults.GetItemValue(26) <> 0
            .DISPLAY_STATISTICALBLOCKQ99 = objDisplayResults.GetItemValue(27) <> 0
            .DISPLAY_LIMITVALUESFORCE = objDisplayResults.GetItemValue(29) <> 0
            .DISPLAY_LIMITVALUESELONGATION = objDisplayResults.GetItemValue(30) <> 0
            .DISPLAY_PARTIALWORKDONEFORCE = objDisplayResults.GetItemValue(31) <> 0
            .DISPLAY_PARTIALWORKDONEELONGATION = objDisplayResults.GetItemValue(32) <> 0
            .DISPLAY_SECANTMODULUSFORCE = objDisplayResults.GetItemValue(33) <> 0
            .DISPLAY_SECANTMODULUSELONGATION = objDisplayResults.GetItemValue(34) <> 0
            .DISPLAY_YOUNGMODULUS = objDisplayResults.GetItemValue(35) <> 0
            .DISPLAY_INITIALMODULUS1 = objDisplayResults.GetItemValue(36) <> 0
            .DISPLAY_INITIALMODULUS2 = objDisplayResults.GetItemValue(37) <> 0
            .DISPLAY_ELONGATIONATFORCE = objDisplayResults.GetItemValue(38) <> 0
            .DISPLAY_FORCEATELONGATION = objDisplayResults.GetItemValue(39) <> 0

            ' The print flags follow the same rule using objPrintResults. Position 3 is not read.
            .PRTN_PRINTGROUPPEDBYBOBIN = objPrintResults.GetItemValue(1) <> 0
            .PRTN_PRINTSINGLE = objPrintResults.GetItemValue(2) <> 0
            .PRTN_BTENACITYRKM = objPrintResults.GetItemValue(4) <> 0
            .PRTN_BTENACITY = objPrintResults.GetItemValue(5) <> 0
            .PRTN_BFORCE = objPrintResults.GetItemValue(6) <> 0
            .PRTN_BELONGATION = objPrintResults.GetItemValue(7) <> 0
            .PRTN_BWORKDONE = objPrintResults.GetItemValue(8) <> 0
            .PRTN_BPARTIALWORKDONE = objPrintResults.GetItemValue(9) <> 0
            .PRTN_SECANTMODULUS = objPrintResults.GetItemValue(10) <> 0
            .PRTN_INITIALMODULUS1 = objPrintResults.GetItemValue(11) <> 0
            .PRTN_INITIALMODULUS2 = objPrintResults.GetItemValue(12) <> 0
            .PRTN_ELONGATIONATFORCE = objPrintResults.GetItemValue(13) <> 0
            .PRTN_FORCEATELONGATION = objPrintResults.GetItemValue(14) <> 0

            .PRTG_FEALLTESTS = objPrintResults.GetItemValue(15) <> 0
            .PRTG_FEALLTESTSAVG = objPrintResults.GetItemValue(16) <> 0
            .PRTG_FEEACHBOBIN = objPrintResults.GetItemValue(17) <> 0
            .PRTG_FEEACHBOBINAVG = objPrintResults.GetItemValue(18) <> 0
            .PRTG_FESPOTALLTESTS = objPrintResults.GetItemValue(19) <> 0
            .PRTG_FESPOTEACHBOBIN = objPrintResults.GetItemValue(20) <> 0
            .PRTG_STROKEALLTESTS = objPrintResults.GetItemValue(21) <> 0
            .PRTG_STROKEEACHBOBIN = objPrintResults.GetItemValue(22) <> 0
            .PRTG_HISTOGRAMALLTESTS = objPrintResults.GetItemValue(23) <> 0
            .PRTG_HISTOGRAMEACHBOBIN = objPrintResults.GetItemValue(24) <> 0

            .Insert()
            ' After the insert, GetMaxKey refreshes IDJOB with the highest stored key. SaveTest
            ' and SaveJobQueue then use that key to link their rows to this job.
            .GetMaxKey()
        End With
    End Sub

End Class
