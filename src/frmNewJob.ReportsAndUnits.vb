' Handles the report, print and unit pages of the job form. Clicks on the toggle grids switch
' result items on and off, and the matching limit fields and unit captions are then shown, hidden
' or rewritten. Each toggle grid keeps an item key in column 2 and a state flag in column 3, and
' copies that flag into objDisplayResults or objPrintResults; Valid_Display reads
' objDisplayResults back to decide what is visible. Changing the elongation or force unit rewrites
' the captions. It then converts any limits already typed from the unit remembered in
' SelectedElongation or SelectedForce to the new unit, so those fields must hold the unit the
' values were loaded in. The key handlers keep the unit combos arrow-only and turn '.' or ',' into
' DecimalSep in the numeric boxes.
Imports System.Math

Imports System.Resources
Imports System.Data.SqlClient
Imports System.Threading.Thread


Partial Public Class frmNewJob
    Inherits Form

    '   *********************************************************************************
    '                   validazione campi enabled
    '   *********************************************************************************
    Private Sub Valid_Display(ByVal iNdx As Integer)
        Dim bEnable As Boolean

        ' Shows or hides the limit controls of one result item, where a value of 1 in
        ' objDisplayResults means on, and rewrites the unit caption. Items 31/32 share the Partial
        ' Work controls and 33/34 share the Secant Modulus controls. Keys outside 29–39 change
        ' nothing.
        Select Case iNdx
            Case 29 ' Force Limit
                bEnable = objDisplayResults.GetItemValue(29) = 1
                lblForceLimit.Visible = bEnable
                lblForceLimitUMmax.Visible = bEnable
                lblForceLimitUMmin.Visible = bEnable
                txbForceLimitMax.Visible = bEnable
                txbForceLimitMin.Visible = bEnable
                ' Only the Max label carries the unit, and the Min label is just toggled. Partial
                ' Work in its force form (32) uses the same force unit, so its caption is
                ' refreshed here as well.
                If bEnable Then lblForceLimitUMmax.Text = "Max." & "   " & udmFDesc(cmbForceUnit.SelectedIndex)
                ' Partial Work
                If objDisplayResults.GetItemValue(32) = 1 Then lblPartialWorkUMmax.Text = "F2" & "   " & udmFDesc(cmbForceUnit.SelectedIndex)
            Case 30 ' Elongation Limit
                bEnable = objDisplayResults.GetItemValue(30) = 1
                lblElongLimit.Visible = bEnable
                lblElongLimitUMmax.Visible = bEnable
                lblElongLimitUMmin.Visible = bEnable
                txbElongLimitMax.Visible = bEnable
                txbElongLimitMin.Visible = bEnable

                If bEnable Then
                    ' Elongation indices 0 and 1 are shown as a percentage, and from 2 up the text
                    ' comes from udmEDesc; e.g. index 3 gives "Max.", three spaces, then
                    ' udmEDesc(3).
                    If cmbElongationUnit.SelectedIndex < 2 Then
                        lblElongLimitUMmax.Text = "Max." & "   " & "%"
                    Else
                        lblElongLimitUMmax.Text = "Max." & "   " & udmEDesc(cmbElongationUnit.SelectedIndex)
                    End If
                End If
                ' Partial Work
                If objDisplayResults.GetItemValue(31) = 1 Then
                    If cmbElongationUnit.SelectedIndex < 2 Then
                        lblPartialWorkUMmax.Text = "F2" & "   " & "%"
                    Else
                        lblPartialWorkUMmax.Text = "F2" & "   " & udmEDesc(cmbElongationUnit.SelectedIndex)
                    End If
                End If
            Case 31, 32 ' Partial Work
                ' Or, not OrElse, so both flags are read. The shared controls stay visible while
                ' at least one item of the pair is on.
                bEnable = objDisplayResults.GetItemValue(31) = 1 Or objDisplayResults.GetItemValue(32) = 1
                lblPartialWork.Visible = bEnable
                If bEnable Then
                    ' The key passed in picks the caption unit, not the flags: 31 uses the
                    ' elongation unit and 32 the force unit.
                    If iNdx = 31 Then
                        If cmbElongationUnit.SelectedIndex < 2 Then
                            lblPartialWorkUMmax.Text = "F2" & "   " & "%"
                        Else
                            lblPartialWorkUMmax.Text = "F2" & "   " & udmEDesc(cmbElongationUnit.SelectedIndex)
                        End If
                    Else
                        lblPartialWorkUMmax.Text = "F2" & "   " & udmFDesc(cmbForceUnit.SelectedIndex)
                    End If
                End If
                lblPartialWorkUMmax.Visible = bEnable
                lblPartialWorkUMmin.Visible = bEnable
                txbPartialWorkMax.Visible = bEnable
                txbPartialWorkMin.Visible = bEnable
            Case 33, 34 ' Secant Modulus
                ' Same pairing as Partial Work, with the E2 prefix: 33 uses the elongation unit
                ' and 34 the force unit.
                bEnable = objDisplayResults.GetItemValue(33) = 1 Or objDisplayResults.GetItemValue(34) = 1
                lblSecant.Visible = bEnable
                If bEnable Then
                    If iNdx = 33 Then
                        If cmbElongationUnit.SelectedIndex < 2 Then
                            lblSecantUMmax.Text = "E2" & "   " & "%"
                        Else
                            lblSecantUMmax.Text = "E2" & "   " & udmEDesc(cmbElongationUnit.SelectedIndex)
                        End If
                    Else
                        lblSecantUMmax.Text = "E2" & "   " & udmFDesc(cmbForceUnit.SelectedIndex)
                    End If
                End If
                lblSecantUMmax.Visible = bEnable
                lblSecantUMmin.Visible = bEnable
                txbSecantModulusMax.Visible = bEnable
                txbSecantModulusMin.Visible = bEnable

            Case 35 ' Young Modulus
                ' Items 35–39 each have one box and one unit label, so only their visibility
                ' changes here. The captions for 38 and 39 are set by the unit combo handlers.
                bEnable = objDisplayResults.GetItemValue(35) = 1
                lblYoung.Visible = bEnable
                lblYoungUM.Visible = bEnable
                txbYoungModulus.Visible = bEnable

            Case 36 ' Initial Modulus1
                bEnable = objDisplayResults.GetItemValue(36) = 1
                lblInitial1.Visible = bEnable
                lblInitial1UM.Visible = bEnable
                txbInitialModulus1.Visible = bEnable
            Case 37 ' Initial Modulus2
                bEnable = objDisplayResults.GetItemValue(37) = 1
                lblInitial2.Visible = bEnable
                lblInitial2UM.Visible = bEnable
                txbInitialModulus2.Visible = bEnable
            Case 38 ' ElongAtForce
                bEnable = objDisplayResults.GetItemValue(38) = 1
                lblElongForce.Visible = bEnable
                lblElongForceUM.Visible = bEnable
                txbElongAtForce.Visible = bEnable
            Case 39 ' ForceAtElong
                bEnable = objDisplayResults.GetItemValue(39) = 1
                lblForceElong.Visible = bEnable
                lblForceElongUM.Visible = bEnable
                txbForceAtElong.Visible = bEnable
        End Select
    End Sub

    Private Sub ckbAuto_FEscale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAuto_FEscale.CheckedChanged
        ' The two full-scale maximum boxes can be edited only while the box is fully checked. Any
        ' other CheckState, including Indeterminate, disables them.
        txbFEscaleForceMax.Enabled = ckbAuto_FEscale.CheckState = CheckState.Checked
        txbFEscaleElongMax.Enabled = ckbAuto_FEscale.CheckState = CheckState.Checked
    End Sub

    Private Sub dgReports_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReports.CellClick
        Dim inewRow As Integer
        Dim ikey As Integer
        Dim iGroup As Integer
        Dim iOtherKey As Integer

        ' Column 3 holds the row state (0 off, 1 on, 2 fixed), column 2 the item key, and column 0
        ' the check image. The cell values are turned into Integer by implicit conversion.
        ikey = dgReports.CurrentRow.Cells(3).Value
        iGroup = dgReports.CurrentRow.Cells(2).Value
        iOtherKey = 0

        Select Case ikey
            Case 0
                dgReports.CurrentRow.Cells(0).Value = My.Resources.Resource1.Checked
                dgReports.CurrentRow.Cells(3).Value = 1
                objDisplayResults.SetItemValue(iGroup, 1)
                inewRow = 0
                ' The Partial Work and Secant Modulus variants exclude each other. Checking 31 or
                ' 33 clears the row below, and checking 32 or 34 clears the row above, so each
                ' pair must sit in adjacent rows in that order.
                Select Case iGroup
                    Case 31, 33 ' Partial Work
                        inewRow = dgReports.CurrentRow.Index + 1
                    Case 32, 34
                        inewRow = dgReports.CurrentRow.Index - 1
                End Select
                ' inewRow is tested as a Boolean, so 0 means there is no partner. The partner's
                ' key is kept in iOtherKey so its controls are refreshed at the end. Its flag in
                ' objDisplayResults is cleared as well as its grid row.
                If inewRow Then
                    iOtherKey = dgReports.Rows(inewRow).Cells(2).Value
                    dgReports.Rows(inewRow).Cells(0).Value = My.Resources.Resource1.Unchecked
                    dgReports.Rows(inewRow).Cells(3).Value = 0
                    objDisplayResults.SetItemValue(dgReports.Rows(inewRow).Cells(2).Value, 0)
                End If
                dgReports.CurrentRow.Cells(0).Selected = False
                dgReports.CurrentRow.Cells(1).Selected = True

            Case 1
                dgReports.CurrentRow.Cells(0).Value = My.Resources.Resource1.Unchecked
                dgReports.CurrentRow.Cells(3).Value = 0
                objDisplayResults.SetItemValue(iGroup, 0)
                dgReports.CurrentRow.Cells(0).Selected = False
                dgReports.CurrentRow.Cells(1).Selected = True
            ' State 2 marks a row that cannot be toggled. The selection is cleared and the method
            ' returns before any model update or refresh.
            Case 2
                dgReports.CurrentRow.Cells(0).Selected = False
                dgReports.CurrentRow.Cells(1).Selected = False
                Exit Sub
        End Select
        ' verifica group
        If iGroup = 1 Then
            ' Item 1 is the group-by-bobbin switch. Its new value is copied into objProgram, and
            ' CaricaListe reloads the lists from it.
            objProgram.DISPLAY_SHOWGROUPPEDBYBOBIN = objDisplayResults.GetItemValue(1)
            CaricaListe(objProgram)

        End If
        ' Refreshes the controls for the clicked key and, when a partner row was cleared, for that
        ' key too, so both match their flags.
        Valid_Display(iGroup)
        If iOtherKey Then Valid_Display(iOtherKey)
    End Sub
    Private Function IsCellSelected(ByVal iKey As Integer) As Boolean
        Dim icount As Integer

        ' Scans the rows for the first one whose column 2 equals iKey and reports whether its
        ' state is 1. A state of 0 or 2 gives False, and so does a key with no row.
        For icount = 0 To dgReports.Rows.Count - 1
            If dgReports.Rows(icount).Cells(2).Value = iKey Then
                Return dgReports.Rows(icount).Cells(3).Value = 1
            End If
        Next icount
        Return False
    End Function
    Private Sub dgPrintNum_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrintNum.CellClick

        ' Unlike the report grid, any state other than 0 counts as on and is switched off, so a
        ' row in state 2 becomes 0 here. The key in column 2 indexes objPrintResults.
        If dgPrintNum.CurrentRow.Cells(3).Value = 0 Then
            dgPrintNum.CurrentRow.Cells(0).Value = My.Resources.Resource1.Checked
            dgPrintNum.CurrentRow.Cells(3).Value = 1
            objPrintResults.SetItemValue(dgPrintNum.CurrentRow.Cells(2).Value, 1)
        Else
            dgPrintNum.CurrentRow.Cells(0).Value = My.Resources.Resource1.Unchecked
            dgPrintNum.CurrentRow.Cells(3).Value = 0
            objPrintResults.SetItemValue(dgPrintNum.CurrentRow.Cells(2).Value, 0)
        End If
        dgPrintNum.CurrentRow.Cells(0).Selected = False
        dgPrintNum.CurrentRow.Cells(1).Selected = True
    End Sub
    Private Sub dgPrintGraph_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrintGraph.CellClick

        ' Same toggle as dgPrintNum, writing to the same objPrintResults, so numeric and graph
        ' rows must not share a key.
        If dgPrintGraph.CurrentRow.Cells(3).Value = 0 Then
            dgPrintGraph.CurrentRow.Cells(0).Value = My.Resources.Resource1.Checked
            dgPrintGraph.CurrentRow.Cells(3).Value = 1
            objPrintResults.SetItemValue(dgPrintGraph.CurrentRow.Cells(2).Value, 1)
        Else
            dgPrintGraph.CurrentRow.Cells(0).Value = My.Resources.Resource1.Unchecked
            dgPrintGraph.CurrentRow.Cells(3).Value = 0
            objPrintResults.SetItemValue(dgPrintGraph.CurrentRow.Cells(2).Value, 0)
        End If
        dgPrintGraph.CurrentRow.Cells(0).Selected = False
        dgPrintGraph.CurrentRow.Cells(1).Selected = True
    End Sub
    Private Function BuildMachineName() As String
        Dim iRowNdx As Integer
        Dim strMachineName As String

        ' Rebuilds objMachines from the machine grid and returns the names, each with a '#' in
        ' front. E.g. rows A and B give "#A#B", and AddItem receives A with 1 and B with 2
        ' (1-based row numbers). An empty grid returns the starting text unchanged.
        strMachineName = ""
        objMachines.Initialize()
        For iRowNdx = 0 To dgMachines.Rows.Count - 1
            strMachineName = strMachineName & "#" & dgMachines.Rows(iRowNdx).Cells(1).Value.ToString
            objMachines.AddItem(dgMachines.Rows(iRowNdx).Cells(1).Value.ToString, iRowNdx + 1)
        Next
        Return strMachineName
    End Function
    Private Sub objJob_onError(ByVal ex As System.Exception) Handles objJob.onError
        ' Shows the exception text in the shared frmMsgBox with a localized title and a single OK
        ' caption, and the other two captions blanked. ShowDialog keeps the form modal until it is
        ' closed.
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
            .mboxMsgText = ex.Message
            .mboxIcon = frmMsgBox.IconType.iError
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
            .mboxCmd2Text = ""
            .mboxCmd3Text = ""
            .ShowDialog()
        End With
    End Sub
    Private Sub objJobQueue_onError(ByVal ex As System.Exception) Handles objJobQueue.onError
        ' Same error dialog as objJob_onError, for errors raised by objJobQueue.
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
            .mboxMsgText = ex.Message
            .mboxIcon = frmMsgBox.IconType.iError
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
            .mboxCmd2Text = ""
            .mboxCmd3Text = ""
            .ShowDialog()
        End With
    End Sub
    Private Sub objTest_onError(ByVal ex As System.Exception) Handles objTest.onError
        ' Same error dialog again, for errors raised by objTest.
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
            .mboxMsgText = ex.Message
            .mboxIcon = frmMsgBox.IconType.iError
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
            .mboxCmd2Text = ""
            .mboxCmd3Text = ""
            .ShowDialog()
        End With
    End Sub
    Private Sub cmbElongationUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbElongationUnit.KeyDown
        ' Swallows every key except Up and Down, so the unit cannot be typed in. The arrows and
        ' the mouse still change the selection and raise SelectedIndexChanged.
        If (e.KeyCode <> Keys.Down) And (e.KeyCode <> Keys.Up) Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub cmbElongationUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbElongationUnit.SelectedIndexChanged
        Dim iSelNdx As Integer
        Dim dbValue As Double

        ' Pairs 0/2 and 1/3 share the speed and length labels; e.g. index 3 shows inch/min and
        ' inch.
        Select Case cmbElongationUnit.SelectedIndex
            Case 0, 2
                lblTestingSpeedUM.Text = "mm/min"
                lblIniLengthUM.Text = "mm"

            Case 1, 3
                lblTestingSpeedUM.Text = "inch/min"
                lblIniLengthUM.Text = "inch"
        End Select
        '       ***************************************************************************************************
        lblFEscaleElongationUM.Text = udmEDesc(cmbElongationUnit.SelectedIndex)
        If cmbElongationUnit.SelectedIndex < 2 Then
            lblElongLimitUMmax.Text = "Max." & "   " & "%"
        Else
            lblElongLimitUMmax.Text = "Max." & "   " & udmEDesc(cmbElongationUnit.SelectedIndex)
        End If
        ' Force at Elong takes an elongation input, so its caption follows the elongation unit.
        lblForceElongUM.Text = udmEDesc(cmbElongationUnit.SelectedIndex)
        ' The guard skips the Partial Work caption while objDisplayResults is Nothing.
        If Not objDisplayResults Is Nothing Then
            ' Partial Work
            If objDisplayResults.GetItemValue(32) = 1 Then lblPartialWorkUMmax.Text = "F2" & "   " & udmFDesc(cmbForceUnit.SelectedIndex)
            ' This check runs after the one for 32, so if both flags are on, the elongation unit
            ' ends up in the caption.
            If objDisplayResults.GetItemValue(31) = 1 Then lblPartialWorkUMmax.Text = "F2" & "   " & udmEDesc(cmbElongationUnit.SelectedIndex)
        End If


        '       ***************************************************************************************************
        iSelNdx = cmbElongationUnit.SelectedIndex
        ' Captions change on every event, but values are converted only when the index differs
        ' from SelectedElongation. Indices 0 and 1 become 2 and 3 on both sides; e.g. going from 0
        ' to 3 calls CnElongation(2, 3, ...), and going from 0 to 2 passes 2 and 2.
        If iSelNdx = SelectedElongation Then Exit Sub
        If iSelNdx < 2 Then iSelNdx += 2
        ' SelectedElongation is changed in place here and set back to the real index at the end.
        ' An early exit added between here and that last assignment would leave it holding the
        ' remapped value.
        If SelectedElongation < 2 Then SelectedElongation += 2
        ' Only fields that hold a number are converted, and blank or non-numeric text is left as
        ' typed. The text becomes a Double by implicit conversion, which follows the current
        ' culture.
        If IsNumeric(txbTestingSpeed.Text) Then
            dbValue = txbTestingSpeed.Text
            dbValue = CnElongation(SelectedElongation, iSelNdx, dbValue, 0)
            txbTestingSpeed.Text = dbValue.ToString
        End If
        If IsNumeric(txbIniLength.Text) Then
            dbValue = txbIniLength.Text
            dbValue = CnElongation(SelectedElongation, iSelNdx, dbValue, 0)
            txbIniLength.Text = dbValue.ToString
        End If
        If IsNumeric(txbElongLimitMin.Text) Then
            dbValue = txbElongLimitMin.Text
            dbValue = CnElongation(SelectedElongation, iSelNdx, dbValue, 0)
            txbElongLimitMin.Text = dbValue.ToString
        End If
        If IsNumeric(txbElongLimitMax.Text) Then
            dbValue = txbElongLimitMax.Text
            dbValue = CnElongation(SelectedElongation, iSelNdx, dbValue, 0)
            txbElongLimitMax.Text = dbValue.ToString
        End If

        ' Force at Elong holds an elongation value, as its udmEDesc caption shows, so it goes
        ' through CnElongation and not CnForce.
        If IsNumeric(txbForceAtElong.Text) Then
            dbValue = txbForceAtElong.Text
            dbValue = CnElongation(SelectedElongation, iSelNdx, dbValue, 0)
            txbForceAtElong.Text = dbValue.ToString
        End If
        ' Stores the combo's real index, not the remapped one, so the next change compares against
        ' what the combo shows.
        SelectedElongation = cmbElongationUnit.SelectedIndex

    End Sub
    '   ******************************************************************************************************
    Private Sub cmbForceUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbForceUnit.KeyDown
        ' Same arrow-only filter as the elongation combo.
        If (e.KeyCode <> Keys.Down) And (e.KeyCode <> Keys.Up) Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub cmbForceUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbForceUnit.SelectedIndexChanged
        Dim iSelNdx As Integer
        Dim dbValue As Double
        '       ***************************************************************************************************
        lblFEscaleForceUM.Text = udmFDesc(cmbForceUnit.SelectedIndex)
        '	*******************************************************************************************************
        lblForceLimitUMmax.Text = "Max." & "   " & udmFDesc(cmbForceUnit.SelectedIndex)
        ' With the elongation-based Partial Work (31) on, the label keeps its elongation unit.
        If objDisplayResults Is Nothing OrElse objDisplayResults.GetItemValue(31) <> 1 Then
            lblPartialWorkUMmax.Text = "F2" & "   " & udmFDesc(cmbForceUnit.SelectedIndex)
        End If
        ' Elong at Force takes a force input, so its caption follows the force unit.
        lblElongForceUM.Text = udmFDesc(cmbForceUnit.SelectedIndex)
        '       ***************************************************************************************************
        iSelNdx = cmbForceUnit.SelectedIndex
        ' As with elongation, captions change every time but values only on a real change. No
        ' remapping is done here: CnForce gets the old and new indices directly, e.g. (0, 1,
        ' value).
        If iSelNdx = SelectedForce Then Exit Sub
        ' Converts the force limits, both Partial Work limits and Elong at Force. Fields that are
        ' not numeric are skipped.
        If IsNumeric(txbForceLimitMin.Text) Then
            dbValue = txbForceLimitMin.Text
            dbValue = CnForce(SelectedForce, iSelNdx, dbValue)
            txbForceLimitMin.Text = dbValue.ToString
        End If
        If IsNumeric(txbForceLimitMax.Text) Then
            dbValue = txbForceLimitMax.Text
            dbValue = CnForce(SelectedForce, iSelNdx, dbValue)
            txbForceLimitMax.Text = dbValue.ToString
        End If
        ' Partial Work
        If IsNumeric(txbPartialWorkMin.Text) Then
            dbValue = txbPartialWorkMin.Text
            dbValue = CnForce(SelectedForce, iSelNdx, dbValue)
            txbPartialWorkMin.Text = dbValue.ToString
        End If
        If IsNumeric(txbPartialWorkMax.Text) Then
            dbValue = txbPartialWorkMax.Text
            dbValue = CnForce(SelectedForce, iSelNdx, dbValue)
            txbPartialWorkMax.Text = dbValue.ToString
        End If
        ' Elong at Force
        If IsNumeric(txbElongAtForce.Text) Then
            dbValue = txbElongAtForce.Text
            dbValue = CnForce(SelectedForce, iSelNdx, dbValue)
            txbElongAtForce.Text = dbValue.ToString
        End If
        ' Recorded only after every field is converted, because each CnForce call needs the old
        ' unit.
        SelectedForce = cmbForceUnit.SelectedIndex

    End Sub
    '   ***********************************************************************************************************
    Private Sub cmbPreTensionUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPreTensionUnit.KeyDown
        If (e.KeyCode <> Keys.Down) And (e.KeyCode <> Keys.Up) Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub cmbPreTensionUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPreTensionUnit.SelectedIndexChanged
        Dim iSelNdx As Integer
        '       ***************************************************************************************************
        iSelNdx = cmbPreTensionUnit.SelectedIndex
        ' The caption copies the combo's visible text rather than looking it up by index.
        lblPreTensionUM.Text = cmbPreTensionUnit.Text
        '       ***************************************************************************************************
    End Sub
    Private Sub cmbCountUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCountUnit.KeyDown
        If (e.KeyCode <> Keys.Down) And (e.KeyCode <> Keys.Up) Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub cmbCountUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountUnit.SelectedIndexChanged
        Dim iSelNdx As Integer
        '       ***************************************************************************************************
        iSelNdx = cmbCountUnit.SelectedIndex
        ' The nominal count caption is looked up in udmTitDesc by the selected index.
        lblNominalCountUM.Text = udmTitDesc(iSelNdx)
        '       ***************************************************************************************************
    End Sub
    '   ***********************************************************************************************************
    Private Sub txbTestingSpeed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbTestingSpeed.KeyPress
        ' Replaces either '.' or ',' with DecimalSep, so the same key gives the separator that
        ' IsNumeric and the Double conversions in the unit handlers expect.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbIniLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbIniLength.KeyPress
        ' The initial length is converted with CnElongation on a unit change, so it needs the same
        ' separator handling.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbPreTension_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbPreTension.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbForceLimitMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbForceLimitMin.KeyPress
        ' The force limit boxes feed CnForce when the force unit changes, so they get the same
        ' substitution.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbForceLimitMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbForceLimitMax.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbElongLimitMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbElongLimitMin.KeyPress
        ' The elongation limits feed CnElongation on a unit change, hence the same separator rule.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbElongLimitMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbElongLimitMax.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbPartialWorkMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbPartialWorkMin.KeyPress
        ' Both Partial Work limits are converted with CnForce when the force unit changes.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbPartialWorkMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbPartialWorkMax.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbSecantModulusMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbSecantModulusMin.KeyPress
        ' The Secant Modulus limits get the same key handling as the other numeric limits.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbSecantModulusMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbSecantModulusMax.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbYoungModulus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbYoungModulus.KeyPress
        ' The modulus boxes for items 35–37 use the same decimal-separator substitution.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbInitialModulus1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbInitialModulus1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbInitialModulus2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbInitialModulus2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbElongAtForce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbElongAtForce.KeyPress
        ' Elong at Force is converted by CnForce, and Force at Elong below by CnElongation.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbForceAtElong_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbForceAtElong.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
    Private Sub txbFEscaleForceMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbFEscaleForceMax.KeyPress
        ' The full-scale force maximum gets the same substitution. It can be edited only while
        ' ckbAuto_FEscale is checked.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = DecimalSep
    End Sub
End Class
