' Moves test settings between the form's controls and two record objects. ShowFields fills the
' controls from objProgram, ShowJobFields fills them from objJob plus one machine name per sample,
' and SaveProgram copies the controls back into objProgram. Machine names are kept in the shared
' objMachines list, which ShowMachines pads and DispMachines draws into dgMachines. The three
' buttons discard, save a program, or save a job with its queue entry and test, depending on
' RunningMode. The article and customer combos list the distinct values already stored in the JOB
' table.
#Region " Imported Namespaces "

Imports System.Drawing.Printing

Imports System.Data.SqlClient
#End Region

Partial Public Class frmNewJob
  Inherits System.Windows.Forms.Form

#Region "Program definition"
  ''' <summary>
  ''' Copies every setting on the form into objProgram; called from cmd2 in the two program modes.
  ''' Counts, twists, speed, length and copies go through ToInteger, while count, pretension,
  ''' scales, limits and moduli are stored as the raw text of their boxes. Unit and measure-type
  ''' choices are stored as SelectedIndex positions, so ShowFields and ShowJobFields can restore
  ''' them by index, and an unselected combo gives -1.
  ''' </summary>
  Private Sub SaveProgram()
    With objProgram
      ' ClassInit runs before any property is set, so each property assigned below ends up holding
      ' the form's value whatever ClassInit left in it.
      .ClassInit()
      .ARTICLE = cmbArticle.Text
      .CUSTOMERNAME = cmbCustomer.Text
      .IDOPERATOR = cmbOperator.Text
      .COMMENTS1 = TextBoxComment1.Text
      .COMMENTS2 = TextBoxComment2.Text
      .MEASUREMENTTYPE = cmbMeasureType.SelectedIndex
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
      ' Only the first two characters of the chosen language are kept; GetLang later finds the
      ' item that starts with them. An empty combo is stored as an empty string, and any non-empty
      ' text must be at least two characters long or Substring throws.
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
      ' Each display flag is True when the checklist item at that position returns a nonzero
      ' value. The positions are not contiguous (2, 21 and 28 are skipped), so they must stay in
      ' step with the order of items in objDisplayResults.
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

      ' Print flags read objPrintResults the same way: positions 1 to 14 (skipping 3) feed the
      ' PRTN group and 15 to 24 feed the PRTG group.
      .PRTN_PRINTGROUPPEDBYBOBIN = objPrintResults.GetItemValue(1) <> 0
      .PRTN_PRINTSINGLE = objPrintResults.GetItemValue(2) <> 0
      .PRTN_BTENACITYRKM = objPrintResults.GetItemValue(4) <> 0
      .PRTN_BTENACITY = objPrintResults.GetItemValue(5) <> 0
      .PRTN_BFORCE = objPrintResults.GetItemValue(6) <> 0
      .PRTN_BELONGATION = objPrintResults.GetItemValue(7) <> 0
      .PRTN_BWORKDONE = objPrintResults.GetItemValue(8) <> 0
      .PRTN_BPartialWorkDone = objPrintResults.GetItemValue(9) <> 0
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

      ' The program is tagged with the current ProgramName and with the machine name returned by
      ' BuildMachineName at save time.
      .PROGRAM_NAME = ProgramName
      .MACHINE_NAME = BuildMachineName()
    End With

  End Sub

#End Region

#Region "Job filling / extracting"
  ''' <summary>
  ''' Fills the form from objJob instead of objProgram and also loads one machine name per sample
  ''' from that job's tests. The field order matches ShowFields, so a change to one usually needs
  ''' the same change in the other.
  ''' </summary>
  Private Sub ShowJobFields()
    Dim J As Integer
    ' bRunning stays False for the whole fill and becomes True only at the last line, so anything
    ' that checks it while controls are being set sees False.
    bRunning = False


    With objJob
      ' Only the job view shows the job key in txbSampleID; ShowFields leaves that box unchanged.
      txbSampleID.Text = .IDJOB.ToString
      cmbArticle.Text = .ARTICLE
      cmbCustomer.Text = .CUSTOMERNAME
      cmbOperator.Text = .IDOPERATOR
      TextBoxComment1.Text = .COMMENTS1
      TextBoxComment2.Text = .COMMENTS2
      cmbMeasureType.SelectedIndex = .MEASUREMENTTYPE
      txbNsamples.Text = .TESTNUM.ToString
      txbNtests.Text = .TESTWITHIN.ToString
      ckbAutoChanger.Checked = .AUTOCHANGER
      txbNominalCount.Text = .NOMINALCOUNT
      txbRitorti.Text = .TWISTS.ToString
      txbTestingSpeed.Text = .TESTSPEED.ToString
      txbIniLength.Text = .INITIALLENGTH.ToString
      txbPreTension.Text = .PRETENSION
      udClampPressure.Value = .CLAMPPRESSURE
      cmbMaterial.Text = .MATERIAL
      cmbMaterialType.Text = .MATERIALTYPE
      ' GetLang turns the stored two-character code back into the full combo item. A code that
      ' matches nothing leaves the combo text empty.
      cmbPrintLanguage1.Text = GetLang(.PRINTLANGUAGE1, 1)
      cmbPrintLanguage2.Text = GetLang(.PRINTLANGUAGE2, 2)

      Ncopies1.Value = .PRINTCOPIES1.ToString
      Ncopies2.Value = .PRINTCOPIES2.ToString
      cmbCountUnit.SelectedIndex = .MCOUNTUNIT
      cmbTenacityUnit.SelectedIndex = .MTENACITYUNIT
      cmbPreTensionUnit.SelectedIndex = .MPRETENSIONUNIT
      ' SelectedForce and SelectedElongation are set before their combos, so they already hold the
      ' stored unit at the moment each combo's selection changes.
      SelectedForce = .MFORCEUNIT
      cmbForceUnit.SelectedIndex = .MFORCEUNIT
      SelectedElongation = .MELONGATIONUNIT
      cmbElongationUnit.SelectedIndex = .MELONGATIONUNIT
      ckbAuto_FEscale.Checked = .FECURVEAUTOSCALE
      txbFEscaleForceMax.Text = .FECURVEFORCESCALE
      txbFEscaleElongMax.Text = .FECURVEELONGATIONSCALE
      txbForceLimitMin.Text = .FORCELIMITMIN
      txbForceLimitMax.Text = .FORCELIMITMAX
      txbElongLimitMin.Text = .ELONGATIONLIMITMIN
      txbElongLimitMax.Text = .ELONGATIONLIMITMAX
      txbPartialWorkMin.Text = .PARTIALWORKDONEF1
      txbPartialWorkMax.Text = .PARTIALWORKDONEF2
      txbSecantModulusMin.Text = .SECANTMODULUSE1
      txbSecantModulusMax.Text = .SECANTMODULUSE2
      txbYoungModulus.Text = .YOUNGMODULUS
      txbInitialModulus1.Text = .INITIALMODULUS1
      txbInitialModulus2.Text = .INITIALMODULUS2
      txbElongAtForce.Text = .ELONGATIONATFORCE
      txbForceAtElong.Text = .FORCEATELONGATION
    End With
    'Machine name
    objMachines.Initialize()
    ' For each sample number from 1 to TESTNUM, the test row with TESTWITHIN = 1 is read and its
    ' MACHINENAME is stored at that sample's index. With TESTNUM = 0 the loop is skipped and
    ' ShowMachines draws an empty grid.
    For J = 1 To objJob.TESTNUM
      objTest.IDJOB = objJob.IDJOB
      objTest.TESTNUM = J
      objTest.TESTWITHIN = 1
      objTest.GetByTestNum()
      objMachines.AddItem(objTest.MACHINENAME, J)
    Next

    ShowMachines(objJob.TESTNUM)

    'Results to display

    For J = 1 To 39
      ' Valid_Display is called for each of the 39 positions, after all field values are in place.
      Valid_Display(J)
    Next
    ' These rules read cmbMeasureType, which the With block above has just set. Index 0 enables
    ' the autochanger, index 1 hides the pretension and clamp-pressure controls, and index 2 hides
    ' the nominal count and twist controls.
    ckbAutoChanger.Enabled = cmbMeasureType.SelectedIndex = 0
    lblPreTension.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    txbPreTension.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblPreTensionUM.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblClampPressure.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    udClampPressure.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblClampPressureUM.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblNominalCount.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    txbNominalCount.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    lblRitorti.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    txbRitorti.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    lblNominalCountUM.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    ' Both scale boxes are editable only while ckbAuto_FEscale is checked.
    txbFEscaleForceMax.Enabled = (ckbAuto_FEscale.CheckState = CheckState.Checked)
    txbFEscaleElongMax.Enabled = (ckbAuto_FEscale.CheckState = CheckState.Checked)
    bRunning = True
  End Sub
#End Region

  ''' <summary>
  ''' Same fill as ShowJobFields, but from objProgram and with no database access: the machine grid
  ''' is built only from what objMachines already holds, padded to TESTNUM.
  ''' </summary>
  Private Sub ShowFields()
    bRunning = False
    With objProgram
      cmbArticle.Text = .ARTICLE
      cmbCustomer.Text = .CUSTOMERNAME
      cmbOperator.Text = .IDOPERATOR
      TextBoxComment1.Text = .COMMENTS1
      TextBoxComment2.Text = .COMMENTS2
      cmbMeasureType.SelectedIndex = .MEASUREMENTTYPE
      txbNsamples.Text = .TESTNUM.ToString
      txbNtests.Text = .TESTWITHIN.ToString
      ckbAutoChanger.Checked = .AUTOCHANGER
      txbNominalCount.Text = .NOMINALCOUNT
      txbRitorti.Text = .TWISTS.ToString
      txbTestingSpeed.Text = .TESTSPEED.ToString
      txbIniLength.Text = .INITIALLENGTH.ToString
      txbPreTension.Text = .PRETENSION
      udClampPressure.Value = .CLAMPPRESSURE
      cmbMaterial.Text = .MATERIAL
      cmbMaterialType.Text = .MATERIALTYPE


      cmbPrintLanguage1.Text = GetLang(.PRINTLANGUAGE1, 1)
      cmbPrintLanguage2.Text = GetLang(.PRINTLANGUAGE2, 2)
      Ncopies1.Value = .PRINTCOPIES1.ToString
      Ncopies2.Value = .PRINTCOPIES2.ToString
      cmbCountUnit.SelectedIndex = .MCOUNTUNIT
      cmbTenacityUnit.SelectedIndex = .MTENACITYUNIT
      cmbPreTensionUnit.SelectedIndex = .MPRETENSIONUNIT

      SelectedForce = .MFORCEUNIT
      cmbForceUnit.SelectedIndex = .MFORCEUNIT
      SelectedElongation = .MELONGATIONUNIT
      cmbElongationUnit.SelectedIndex = .MELONGATIONUNIT
      ckbAuto_FEscale.Checked = .FECURVEAUTOSCALE
      txbFEscaleForceMax.Text = .FECURVEFORCESCALE
      txbFEscaleElongMax.Text = .FECURVEELONGATIONSCALE
      txbForceLimitMin.Text = .FORCELIMITMIN
      txbForceLimitMax.Text = .FORCELIMITMAX
      txbElongLimitMin.Text = .ELONGATIONLIMITMIN
      txbElongLimitMax.Text = .ELONGATIONLIMITMAX
      txbPartialWorkMin.Text = .PARTIALWORKDONEF1
      txbPartialWorkMax.Text = .PARTIALWORKDONEF2
      txbSecantModulusMin.Text = .SECANTMODULUSE1
      txbSecantModulusMax.Text = .SECANTMODULUSE2
      txbYoungModulus.Text = .YOUNGMODULUS
      txbInitialModulus1.Text = .INITIALMODULUS1
      txbInitialModulus2.Text = .INITIALMODULUS2
      txbElongAtForce.Text = .ELONGATIONATFORCE
      txbForceAtElong.Text = .FORCEATELONGATION
    End With

    ShowMachines(objProgram.TESTNUM)

    Dim J As Integer
    For J = 1 To 39
      Valid_Display(J)
    Next
    ckbAutoChanger.Enabled = cmbMeasureType.SelectedIndex = 0
    lblPreTension.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    txbPreTension.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblPreTensionUM.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblClampPressure.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    udClampPressure.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblClampPressureUM.Visible = Not (cmbMeasureType.SelectedIndex = 1)
    lblNominalCount.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    txbNominalCount.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    lblRitorti.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    txbRitorti.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    lblNominalCountUM.Visible = Not (cmbMeasureType.SelectedIndex = 2)
    txbFEscaleForceMax.Enabled = (ckbAuto_FEscale.CheckState = CheckState.Checked)
    txbFEscaleElongMax.Enabled = (ckbAuto_FEscale.CheckState = CheckState.Checked)
    bRunning = True
  End Sub

#Region "Machine"
  ''' <summary>
  ''' Rebuilds objMachines from the distinct MACHINENAME values stored in TESTTEMP for the current
  ''' job, numbering them from 1. It returns how many were added. If the query fails, an error box
  ''' is shown and the count reached so far is returned, which is 0 when Fill itself fails.
  ''' </summary>
  Private Function LoadMachines() As Integer
    Dim LCMD As SqlCommand
    Dim RS As DataSet = New DataSet()


    LCMD = New SqlCommand
    LCMD.Connection = MainConnection
    LCMD.CommandType = CommandType.Text
    LCMD.CommandText = "SELECT  DISTINCT MACHINENAME FROM TESTTEMP WHERE IDJOB = @IDJOB"
    ' objJob.IDJOB is passed as a parameter rather than joined into the SQL text.
    LCMD.Parameters.AddWithValue("@IDJOB", objJob.IDJOB)


    Dim J As Integer = 0
    ' The list is reset before the query, so earlier entries never remain mixed with the new ones,
    ' even when the query fails.
    objMachines.Initialize()
    Try
      Dim DA As SqlDataAdapter = New SqlDataAdapter(LCMD)

      DA.Fill(RS)
      J = 0
      For Each R As DataRow In RS.Tables(0).Rows()
        J = J + 1
        objMachines.AddItem(R.Item(0), J)
      Next
    Catch Ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")  'Error
        .mboxMsgText = Ex.Message
        .mboxIcon = frmMsgBox.IconType.iError
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
    Return J
  End Function

  ''' <summary>
  ''' Redraws dgMachines from the first iCount entries of objMachines, which are read with 1-based
  ''' indexes (grid row 0 shows item 1). The index column is locked, while the name column stays
  ''' editable in the grid.
  ''' </summary>
  Private Sub DispMachines(ByVal iCount As Integer)
    Dim J As Integer
    Dim R(1) As Object

    dgMachines.Rows.Clear()
    For J = 0 To iCount - 1
      objMachines.GetItem(J + 1)
      R(0) = objMachines.MachineNameItem.ItemIndex
      R(1) = objMachines.MachineNameItem.ItemDesc

      dgMachines.Rows.Add(R)
    Next

    With dgMachines
      .Columns.Item(0).ReadOnly = True
      .Columns.Item(1).ReadOnly = False
      .SelectionMode = DataGridViewSelectionMode.FullRowSelect

    End With
  End Sub
  ''' <summary>
  ''' Makes sure objMachines has at least iCount entries and then shows them. Missing entries are
  ''' added with the text "Machine name". For example, with 2 stored names and iCount = 4, the loop
  ''' runs for J = 2 and 3 and adds items 3 and 4. When the list already has iCount or more entries,
  ''' nothing is added.
  ''' </summary>
  Private Sub ShowMachines(ByVal iCount As Integer)
    Dim J As Integer
    Dim sMachineName As String

    sMachineName = BuildMachineName()

    If iCount > objMachines.Count Then
      For J = objMachines.Count To iCount - 1
        objMachines.AddItem("Machine name", J + 1)
      Next
    End If
    DispMachines(iCount)


  End Sub


  ''' <summary>
  ''' Returns the first item of language combo 1 (iCombo = 1) or combo 2 (any other value) whose
  ''' first two characters equal sKey, or an empty string when none matches. An empty sKey never
  ''' equals a two-character prefix, so it returns an empty string. Every item must be at least two
  ''' characters long or Substring throws.
  ''' </summary>
  Private Function GetLang(ByVal sKey As String, ByVal iCombo As Int32) As String
    Dim pos As Integer
    GetLang = ""
    If iCombo = 1 Then
      For pos = 0 To cmbPrintLanguage1.Items.Count - 1
        If cmbPrintLanguage1.Items.Item(pos).ToString.Substring(0, 2) = sKey Then
          GetLang = cmbPrintLanguage1.Items.Item(pos).ToString
          Exit For
        End If
      Next
    Else
      For pos = 0 To cmbPrintLanguage2.Items.Count - 1
        If cmbPrintLanguage2.Items.Item(pos).ToString.Substring(0, 2) = sKey Then
          GetLang = cmbPrintLanguage2.Items.Item(pos).ToString
          Exit For
        End If
      Next

    End If
  End Function


#End Region

#Region "Show fields"
  ''' <summary>
  ''' Closes without saving. When the form was opened for a new program, the row already held in
  ''' objProgram.TableRow is deleted first, so the unsaved program is discarded.
  ''' </summary>
  Private Sub cmd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1.Click
    If RunningMode = E_RunningMode.FORNEW_PROGRAM Then  'New program
      objProgram.TableRow.Delete()
    End If

    Me.Close()

  End Sub

  ''' <summary>
  ''' Saves and closes. In the two job modes, the article must be non-blank; otherwise message
  ''' Msg105 is shown and the form stays open. A valid job is saved and then queued as pending,
  ''' before its test is saved. In the program modes only SaveProgram runs. Any other mode closes
  ''' without saving.
  ''' </summary>
  Private Sub cmd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd2.Click
    Select Case RunningMode
      Case E_RunningMode.FORNEW_RESULTS, E_RunningMode.FORREPEAT_TEST

        ' With an empty button caption the click is ignored in the job modes, and the form stays
        ' open.
        If cmd2.Text = "" Then Exit Sub
        If cmbArticle.Text.Trim = "" Then
          With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZError", "")  'Error
            .mboxMsgText = ObjGlobalization.GetMessage("Msg105", "")
            .mboxIcon = frmMsgBox.IconType.iError
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
            .mboxCmd2Text = ""
            .mboxCmd3Text = ""
            .ShowDialog()
          End With
          Exit Sub

        End If
        SaveJob()
        SaveJobQueue(E_JobStatus.JOB_PENDING)
        SaveTest()
      Case E_RunningMode.FORNEW_PROGRAM, E_RunningMode.FORREPEAT_PROGRAM

        SaveProgram()

    End Select

    Me.Close()

  End Sub
  ''' <summary>
  ''' Like cmd2 in the job modes, but the job is queued as executing instead of pending, and this
  ''' button has no caption check.
  ''' </summary>
  Private Sub cmd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd3.Click

    ' Or evaluates both comparisons, which is harmless here because neither has side effects.
    If RunningMode = E_RunningMode.FORNEW_RESULTS Or _
       RunningMode = E_RunningMode.FORREPEAT_TEST Then  'New job

      If cmbArticle.Text.Trim = "" Then
        With frmMsgBox
          .mboxFormText = ObjGlobalization.GetMessage("ZError", "")  'Error
          .mboxMsgText = ObjGlobalization.GetMessage("Msg105", "")
          .mboxIcon = frmMsgBox.IconType.iError
          .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
          .mboxCmd2Text = ""
          .mboxCmd3Text = ""
          .ShowDialog()
        End With
        Exit Sub

      End If

      ' NextJobToRun is the key SaveJob reads back for the new job, queued as executing. Only the
      ' job modes reach this point; in other modes the button does nothing and the form stays open.
      SaveJob()
      NextJobToRun = objJob.IDJOB
      SaveJobQueue(E_JobStatus.JOB_EXECUTING)
      SaveTest()
      Me.Close()

    End If
  End Sub

#End Region

#Region "Fill Combos"

#Region "Article"

  ''' <summary>
  ''' Reloads the article list from the distinct ARTICLE values in JOB, in sorted order. The list is
  ''' emptied before the query, so after a failure it stays empty and an error box shows the
  ''' exception text.
  ''' </summary>
  Private Sub CaricaArticoli()
    Dim LCMD As SqlCommand
    Dim RS As DataSet = New DataSet()


    LCMD = New SqlCommand
    LCMD.Connection = MainConnection
    LCMD.CommandType = CommandType.Text
    LCMD.CommandText = "SELECT  DISTINCT ARTICLE FROM JOB ORDER BY ARTICLE"
    cmbArticle.Items.Clear()
    Try
      Dim DA As SqlDataAdapter = New SqlDataAdapter(LCMD)

      DA.Fill(RS)
      For Each R As DataRow In RS.Tables(0).Rows()
        cmbArticle.Items.Add(R.Item(0))

      Next
    Catch Ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")  'Error
        .mboxMsgText = Ex.Message
        .mboxIcon = frmMsgBox.IconType.iError
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub

#End Region
#Region "Customer"

  ''' <summary>
  ''' Same as CaricaArticoli, but for the distinct CUSTOMERNAME values, which fill cmbCustomer.
  ''' </summary>
  Private Sub CaricaCustomer()
    Dim LCMD As SqlCommand
    Dim RS As DataSet = New DataSet()


    LCMD = New SqlCommand
    LCMD.Connection = MainConnection
    LCMD.CommandType = CommandType.Text
    LCMD.CommandText = "SELECT  DISTINCT CUSTOMERNAME FROM JOB ORDER BY CUSTOMERNAME"
    cmbCustomer.Items.Clear()
    Try
      Dim DA As SqlDataAdapter = New SqlDataAdapter(LCMD)

      DA.Fill(RS)
      For Each R As DataRow In RS.Tables(0).Rows()
        cmbCustomer.Items.Add(R.Item(0))

      Next
    Catch Ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")  'Error
        .mboxMsgText = Ex.Message
        .mboxIcon = frmMsgBox.IconType.iError
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub


#End Region
#End Region

End Class
