' Handles the report side of the retrieve form: ticking result items in the grids, resizing the
' results grid, loading the selected job's units and display flags, and building the per-test
' report. Selecting a row in DataGridView1 loads that job into objJob, copies its display flags
' into objDisplayResults and rebuilds dgReports from them. ComputeTestReport later reads objJob
' and objDisplayResults to choose its columns and units, so it reports on whichever job was last
' selected. Preview and Print both go through cmdPreview_Click, and Print raises bPrintDirect only
' for the length of that call. ComputeTestReport fills the form-level dDataArray, with overall
' statistics in rows 7 to 12 and tests from row 13, before PrintDocument2 is previewed or printed.
Partial Public Class frmDataRetrieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles one print item per click. The row keeps its image in cell 0, its text in cell 1, its
    ''' item index in cell 2 and its state in cell 3. The state cell decides the branch, so any
    ''' value other than 0 is treated as ticked and is cleared to 0.
    ''' </summary>
    Private Sub dgPrintNum_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrintNum.CellClick
        If dgPrintNum.CurrentRow.Cells(3).Value = 0 Then
            dgPrintNum.CurrentRow.Cells(0).Value = My.Resources.Resource1.Checked
            dgPrintNum.CurrentRow.Cells(3).Value = 1
            ' The item index from cell 2 keys the change in objPrintResults, so the grid and the
            ' collection stay in step.
            objPrintResults.SetItemValue(dgPrintNum.CurrentRow.Cells(2).Value, 1)
        Else
            dgPrintNum.CurrentRow.Cells(0).Value = My.Resources.Resource1.Unchecked
            dgPrintNum.CurrentRow.Cells(3).Value = 0
            objPrintResults.SetItemValue(dgPrintNum.CurrentRow.Cells(2).Value, 0)
        End If
        ' Moving the selection off the image cell to the text cell keeps the image from being
        ' drawn highlighted after the toggle.
        dgPrintNum.CurrentRow.Cells(0).Selected = False
        dgPrintNum.CurrentRow.Cells(1).Selected = True
    End Sub
    Private Sub ckbResultFields_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbResultFields.CheckedChanged
        ' When the report options panel is shown, the results grid shrinks from 1000 to 810 pixels
        ' so that GroupBoxReports has room beside it. Hiding the panel gives the width back.
        If ckbResultFields.Checked Then
            DataGridView1.Width = 810
            GroupBoxReports.Visible = True
        Else
            DataGridView1.Width = 1000
            GroupBoxReports.Visible = False
        End If
        DataGridView1.Refresh()
    End Sub
    Private Sub ckbFitToSheet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbFitToSheet.CheckedChanged

        ' Fit to sheet sizes columns on cell contents alone, so long header captions no longer
        ' widen a column. Unticking it sizes them on headers as well.
        If ckbFitToSheet.Checked Then
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader)
        Else
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End If
        DataGridView1.Refresh()
    End Sub
    Private Sub txbQuery_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbQuery.TextChanged
        ' A change is only flagged while bRunning is set. Edits made while nothing is running are
        ' not recorded here.
        If bRunning Then bQueryChanged = True
    End Sub
    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' Selection events fired while a query is in progress, or while no row is selected (the grid
        ' clears its selection before it selects a clicked row), are ignored.
        If bQueryInProgress Then Exit Sub
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        ' The job id from the grid cell is converted implicitly to Integer, so the first column
        ' must hold a numeric value.
        Dim m_IdJob As Integer
        ' Cell 0 holds the job id.
        m_IdJob = DataGridView1.SelectedRows(0).Cells(0).Value
        ' GetData loads the job with these keys. pFound reports whether a job was found. When it
        ' is False, the unit combos, objDisplayResults and dgReports keep whatever the previous
        ' job set.
        objJob.ActiveConnection = MainConnection
        objJob.IDJOB = m_IdJob
        objJob.IsTemporary = False
        objJob.GetData()
        If objJob.pFound = True Then
            ' The stored unit codes are used directly as combo indexes, so each combo's item order
            ' must match the unit numbering.
            cmbElongationUnit.SelectedIndex = objJob.MELONGATIONUNIT
            cmbForceUnit.SelectedIndex = objJob.MFORCEUNIT
            cmbTenacityUnit.SelectedIndex = objJob.MTENACITYUNIT
            ' Each display flag of the job maps to a fixed item index in objDisplayResults, with 1
            ' for shown and 0 for hidden. Indexes 7 and 14 are never written here, and 8 to 13
            ' carry the statistical-block flags.
            If objJob.DISPLAY_BTENACITYRKMAVG Then
                objDisplayResults.SetItemValue(1, 1)
            Else
                objDisplayResults.SetItemValue(1, 0)
            End If
            If objJob.DISPLAY_BTENACITYAVG Then
                objDisplayResults.SetItemValue(2, 1)
            Else
                objDisplayResults.SetItemValue(2, 0)
            End If
            If objJob.DISPLAY_BFORCEAVG Then
                objDisplayResults.SetItemValue(3, 1)
            Else
                objDisplayResults.SetItemValue(3, 0)
            End If
            If objJob.DISPLAY_BELONGATIONAVG Then
                objDisplayResults.SetItemValue(4, 1)
            Else
                objDisplayResults.SetItemValue(4, 0)
            End If
            If objJob.DISPLAY_BWORKDONEAVG Then
                objDisplayResults.SetItemValue(5, 1)
            Else
                objDisplayResults.SetItemValue(5, 0)
            End If
            If objJob.DISPLAY_BTIMEAVG Then
                objDisplayResults.SetItemValue(6, 1)
            Else
                objDisplayResults.SetItemValue(6, 0)
            End If
            If objJob.DISPLAY_STATISTICALBLOCKMIN Then
                objDisplayResults.SetItemValue(8, 1)
            Else
                objDisplayResults.SetItemValue(8, 0)
            End If
            If objJob.DISPLAY_STATISTICALBLOCKAVG Then
                objDisplayResults.SetItemValue(9, 1)
            Else
                objDisplayResults.SetItemValue(9, 0)
            End If
            If objJob.DISPLAY_STATISTICALBLOCKMAX Then
                objDisplayResults.SetItemValue(10, 1)
            Else
                objDisplayResults.SetItemValue(10, 0)
            End If
            If objJob.DISPLAY_STATISTICALBLOCKCV Then
                objDisplayResults.SetItemValue(11, 1)
            Else
                objDisplayResults.SetItemValue(11, 0)
            End If
            If objJob.DISPLAY_STATISTICALBLOCKQ95 Then
                objDisplayResults.SetItemValue(12, 1)
            Else
                objDisplayResults.SetItemValue(12, 0)
            End If
            If objJob.DISPLAY_STATISTICALBLOCKQ99 Then
                objDisplayResults.SetItemValue(13, 1)
            Else
                objDisplayResults.SetItemValue(13, 0)
            End If
            If objJob.DISPLAY_LIMITVALUESFORCE Then
                objDisplayResults.SetItemValue(15, 1)
            Else
                objDisplayResults.SetItemValue(15, 0)
            End If
            If objJob.DISPLAY_LIMITVALUESELONGATION Then
                objDisplayResults.SetItemValue(16, 1)
            Else
                objDisplayResults.SetItemValue(16, 0)
            End If
            If objJob.DISPLAY_PARTIALWORKDONEFORCE Then
                objDisplayResults.SetItemValue(17, 1)
            Else
                objDisplayResults.SetItemValue(17, 0)
            End If
            If objJob.DISPLAY_PARTIALWORKDONEELONGATION Then
                objDisplayResults.SetItemValue(18, 1)
            Else
                objDisplayResults.SetItemValue(18, 0)
            End If
            If objJob.DISPLAY_SECANTMODULUSFORCE Then
                objDisplayResults.SetItemValue(19, 1)
            Else
                objDisplayResults.SetItemValue(19, 0)
            End If
            If objJob.DISPLAY_SECANTMODULUSELONGATION Then
                objDisplayResults.SetItemValue(20, 1)
            Else
                objDisplayResults.SetItemValue(20, 0)
            End If
            If objJob.DISPLAY_YOUNGMODULUS Then
                objDisplayResults.SetItemValue(21, 1)
            Else
                objDisplayResults.SetItemValue(21, 0)
            End If
            If objJob.DISPLAY_INITIALMODULUS1 Then
                objDisplayResults.SetItemValue(22, 1)
            Else
                objDisplayResults.SetItemValue(22, 0)
            End If
            If objJob.DISPLAY_INITIALMODULUS2 Then
                objDisplayResults.SetItemValue(23, 1)
            Else
                objDisplayResults.SetItemValue(23, 0)
            End If
            If objJob.DISPLAY_ELONGATIONATFORCE Then
                objDisplayResults.SetItemValue(24, 1)
            Else
                objDisplayResults.SetItemValue(24, 0)
            End If
            If objJob.DISPLAY_FORCEATELONGATION Then
                objDisplayResults.SetItemValue(25, 1)
            Else
                objDisplayResults.SetItemValue(25, 0)
            End If

            ' Each dgReports row uses the same cell layout as dgPrintNum: image, text, item index,
            ' state. ItemArray is reused for every row, and each branch below sets every cell it
            ' needs.
            Dim ItemArray(3) As Object
            Dim jj As Integer

            ' Rows are cleared first so the grid is rebuilt from scratch for the newly selected
            ' job.
            dgReports.Rows.Clear()

            For jj = 1 To 25
                objDisplayResults.GetItem(jj)

                ' An item whose ItemType is True is shown as a separator row with a blank image, a
                ' dashed line and state 2. That keeps it apart from the 0 and 1 states used by the
                ' tickable items.
                If objDisplayResults.DisplayResItem.ItemType = True Then
                    ItemArray(0) = My.Resources.Resource1.Empty
                    ItemArray(1) = "= = = = = = = = = = = = ="
                    ItemArray(3) = 2
                Else
                    If objDisplayResults.DisplayResItem.ItemValue = 0 Then
                        ItemArray(0) = My.Resources.Resource1.Unchecked
                        ItemArray(3) = 0
                    Else
                        ItemArray(0) = My.Resources.Resource1.Checked
                        ItemArray(3) = 1
                    End If
                    ItemArray(1) = objDisplayResults.DisplayResItem.ItemDesc
                End If
                ItemArray(2) = objDisplayResults.DisplayResItem.ItemIndex
                Me.dgReports.Rows.Add(ItemArray)
            Next

            ' Clearing the selection stops the first rebuilt row from showing as highlighted.
            Me.dgReports.ClearSelection()

        End If
    End Sub
    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click

        ' The job's flag picks the layout: results grouped by bobbin go to ComputeBobReport, and
        ' all others go to the per-test report.
        If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then

            ComputeBobReport()
        Else
            ComputeTestReport()
        End If
    End Sub

    ''' <summary>
    ''' True while cmdPrint builds the report, which then goes to the default printer instead of
    ''' the preview.
    ''' </summary>
    Private bPrintDirect As Boolean

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' The preview handler runs synchronously, so the flag is only set while that report is
        ' being built and sent. It is cleared straight afterwards so that a later Preview shows
        ' the dialog again.
        bPrintDirect = True
        cmdPreview_Click(sender, e)
        bPrintDirect = False
    End Sub
    ''' <summary>
    ''' Builds the per-test report. It works out paging from the job's test counts, picks the result
    ''' columns to print, loads the job's tests into dDataArray, fills the overall and per-bobbin
    ''' statistics, then opens the print preview, or, when Print was pressed, prints directly to the
    ''' default printer.
    ''' </summary>
    Private Sub ComputeTestReport()
        Dim dDataAdapter As SqlClient.SqlDataAdapter
        ' There is one clsPoints accumulator for each data column, from 1 to 19 of dDataArray.
        ' Each one gathers that column's values over all tests for the overall and per-bobbin
        ' statistics.
        Dim dArray(20) As Double
        Dim i As Integer
        Dim objTmpTestCount As Integer
        Dim objTenacityRKMAvg As New clsPoints
        Dim objTenacityAvg As New clsPoints
        Dim objForceAvg As New clsPoints
        Dim objElongationAvg As New clsPoints
        Dim objWorkDoneAvg As New clsPoints
        Dim objTimeAvg As New clsPoints
        Dim objL1 As New clsPoints
        Dim objL2 As New clsPoints
        Dim objPD1 As New clsPoints
        Dim objPD2 As New clsPoints
        Dim objSM1 As New clsPoints
        Dim objSM2 As New clsPoints
        Dim objYOUNG As New clsPoints
        Dim objI1 As New clsPoints
        Dim objI2 As New clsPoints
        Dim objED As New clsPoints
        Dim objFD As New clsPoints
        Dim objED2 As New clsPoints
        Dim objFD2 As New clsPoints
        Dim PrintResults As DataTable
        Dim MyRow As DataRow
        Dim BobInit As Integer
        Dim MyBobbin As Integer
        Dim MyString As String
        Dim StringTok() As String
        ' A bobbin takes TESTWITHIN test rows plus 10 more rows. Tests shown per bobbin are capped
        ' at one page, but the row estimate is not.
        iBobCount = objJob.TESTNUM
        iTestsInBobbin = objJob.TESTWITHIN
        If iTestsInBobbin > iRowPerPage Then iTestsInBobbin = iRowPerPage
        iRowsPerBobbin = objJob.TESTWITHIN + 10
        ' A bobbin that does not fit on one page needs ceiling(rows / iRowPerPage) pages. For
        ' example, with 40 rows per page and TESTWITHIN = 50 there are 60 rows, 60 Mod 40 = 20, so
        ' each bobbin needs 2 pages, and 3 bobbins need 6 pages.
        If iRowsPerBobbin > iRowPerPage Then
            If iRowsPerBobbin Mod iRowPerPage = 0 Then
                iNeededPagesPerBobbin = iRowsPerBobbin \ iRowPerPage
            Else
                iNeededPagesPerBobbin = (iRowsPerBobbin \ iRowPerPage) + 1
            End If
            iBobbinsInPage = 1
            iNeededPages = iNeededPagesPerBobbin * iBobCount
        Else
            ' Otherwise several bobbins share a page. For example, with 40 rows per page and
            ' TESTWITHIN = 10 there are 20 rows per bobbin, so 2 bobbins fit on a page. Since 3 ×
            ' 20 = 60 > 45, no third bobbin is added, and 5 bobbins need 5 \ 2 + 1 = 3 pages.
            iBobbinsInPage = iRowPerPage \ iRowsPerBobbin
            If iBobbinsInPage > iBobCount Then iBobbinsInPage = iBobCount
            ' One more bobbin is squeezed in when the total still stays within 45 rows. For
            ' example, 15 rows per bobbin gives 40 \ 15 = 2, then 3 × 15 = 45, so there are 3 per
            ' page.
            If (iBobbinsInPage + 1) * iRowsPerBobbin <= 45 Then iBobbinsInPage = iBobbinsInPage + 1
            iNeededPagesPerBobbin = 1
            If iBobCount Mod iBobbinsInPage = 0 Then
                iNeededPages = iBobCount \ iBobbinsInPage
            Else
                iNeededPages = (iBobCount \ iBobbinsInPage) + 1
            End If
        End If

        ' The estimated row count uses the same TESTWITHIN + 10 rows per bobbin as the paging
        ' above.
        iTestCount = iBobCount * (objJob.TESTWITHIN + 10)
        iParamCount = 0
        ' All 30 column slots are cleared first, so names, units and indexes from an earlier
        ' report cannot carry over into unused slots.
        For i = 1 To 30
            iParamName(i) = ""
            iParamUdm(i) = ""
            iParamNdx(i) = 0
        Next
        For i = 1 To 25
            ' Items 7 to 13 never become printed columns. Only the other ticked items are counted,
            ' in item order, into slots 1, 2, 3 and so on.
            If i < 8 Or i > 13 Then
                objDisplayResults.GetItem(i)
                If objDisplayResults.DisplayResItem.ItemValue = 1 Then
                    iParamCount = iParamCount + 1
                    MyString = objDisplayResults.DisplayResItem.ItemDesc
                    ' Columns are matched on the item's description text. iParamCount has already
                    ' been raised, so a description not listed here still takes a slot, and that
                    ' slot keeps the blank name from the reset.
                    Select Case MyString
                        Case "B.Tenacity RKM"
                            iParamName(iParamCount) = "TEN"
                            iParamUdm(iParamCount) = "[RKM]"
                            iParamNdx(iParamCount) = 1
                        Case "B.Tenacity"
                            iParamName(iParamCount) = "TEN"
                            iParamUdm(iParamCount) = "[" & udmTDesc(objJob.MTENACITYUNIT) & "]"
                            iParamNdx(iParamCount) = 2
                        Case "B.Force"
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPForce", "").ToString.ToUpper
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "]"
                            iParamNdx(iParamCount) = 3
                        Case "B.Elongation"
                            ' Substring(0, 6) needs the localized message to be at least six
                            ' characters long. A shorter translation makes the call throw.
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPElong", "").ToString.ToUpper.Substring(0, 6)
                            iParamUdm(iParamCount) = "[" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 4
                        Case "B.Work done"
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPWork", "").ToString.ToUpper.Substring(0, 6)
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "*" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 6
                        Case "B.Time"
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPTime", "").ToString.ToUpper
                            iParamUdm(iParamCount) = "[sec]"
                            iParamNdx(iParamCount) = 0
                        Case "Limit values - Force"
                            iParamName(iParamCount) = "L " & ObjGlobalization.GetMessage("RPForce", "").ToString.ToUpper
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "]"
                        Case "Limit values - Elongation"
                            iParamName(iParamCount) = "L " & ObjGlobalization.GetMessage("RPElong", "").ToString.ToUpper.Substring(0, 6)
                            iParamUdm(iParamCount) = "[" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                        Case "Partial work done - Force"
                            iParamName(iParamCount) = "PWD - F"
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "*" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 7
                        Case "Partial work done - Elongation"
                            iParamName(iParamCount) = "PWD - E"
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "*" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 8
                        Case "Secant Modulus - Force"
                            iParamName(iParamCount) = "SECM F"
                            iParamUdm(iParamCount) = "[cN/Tex?]"
                            iParamNdx(iParamCount) = 9
                        Case "Secant Modulus - Elongation"
                            iParamName(iParamCount) = "SECM E"
                            iParamUdm(iParamCount) = "[cN/Tex?]"
                            iParamNdx(iParamCount) = 10
                        Case "Young's Modulus"
                            iParamName(iParamCount) = "YOUNG"
                            iParamUdm(iParamCount) = "[cN/Tex]"
                            iParamNdx(iParamCount) = 11
                        Case "Initial Modulus I"
                            iParamName(iParamCount) = "INI 1"
                            iParamUdm(iParamCount) = "[cN/Tex]"
                            iParamNdx(iParamCount) = 12
                        Case "Initial Modulus II"
                            iParamName(iParamCount) = "INI 2"
                            iParamUdm(iParamCount) = "[cN/Tex]"
                            iParamNdx(iParamCount) = 13
                        Case "Elongation at force"
                            iParamName(iParamCount) = "El@F"
                            iParamUdm(iParamCount) = "[" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 17
                        Case "Force at elongation"
                            iParamName(iParamCount) = "F@El"
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "]"
                            iParamNdx(iParamCount) = 18
                    End Select
                End If
            End If
        Next
        ' More than 12 chosen columns doubles the page count. One further page is then added on
        ' top.
        If iParamCount > 12 Then iNeededPages = iNeededPages * 2
        iNeededPages = iNeededPages + 1
        PrintResults = New DataTable
        ' Tests are read ordered by TestNum and then TestWithin. The loading loop below relies on
        ' this order, because it moves its row cursor by bobbin as the test numbers change.
        dDataAdapter = New SqlClient.SqlDataAdapter("SELECT * FROM Test WHERE IdJob=" & objJob.IDJOB.ToString.Trim _
                              & " ORDER BY TestNum,TestWithin", MainConnection)
        ' FillSchema is called before Fill so the DataTable takes its column types and keys from
        ' the Test table.
        dDataAdapter.FillSchema(PrintResults, SchemaType.Source)
        dDataAdapter.Fill(PrintResults)

        ' dDataArray is sized at twice the rows of all estimated pages, with columns 0 to 20, and
        ' any earlier contents are discarded. Rows 7 to 12 take the overall statistics and test
        ' rows start at 13.
        ReDim dDataArray(((iNeededPages * iRowPerPage * 2)), 20)
        objTenacityRKMAvg.Initialize()
        objTenacityAvg.Initialize()
        objForceAvg.Initialize()
        objElongationAvg.Initialize()
        objWorkDoneAvg.Initialize()
        objTimeAvg.Initialize()
        objL1.Initialize()
        objL2.Initialize()
        objPD1.Initialize()
        objPD2.Initialize()
        objSM1.Initialize()
        objSM2.Initialize()
        objYOUNG.Initialize()
        objI1.Initialize()
        objI2.Initialize()
        objED.Initialize()
        objFD.Initialize()
        objED2.Initialize()
        objFD2.Initialize()
        objTmpTestCount = 0
        ' BobInit is the row cursor. It is raised before each store, so the first test lands in
        ' row 13.
        BobInit = 12
        For Each MyRow In PrintResults.Rows
            objTmpTestCount = objTmpTestCount + 1
            BobInit = BobInit + 1
            ' The time is stored in milliseconds and divided by 1000, which gives seconds and
            ' matches the "[sec]" unit used for the time column.
            dDataArray(BobInit, 1) = MyRow("BTIME_MS") / 1000
            dDataArray(BobInit, 2) = MyRow("BTENACITY_RKM")
            ' Tenacity, force and elongation are converted from the units they are stored in to
            ' the units selected on the job, so the printed values match the column headers built
            ' above.
            dDataArray(BobInit, 3) = CnTenacity(Udm_Tenacity.cNTex, objJob.MTENACITYUNIT, MyRow("BTENACITY_CNTEX"))
            dDataArray(BobInit, 4) = CnForce(Udm_Force.gf, CType(objJob.MFORCEUNIT, Udm_Force), MyRow("BFORCE_GF"))
            dDataArray(BobInit, 5) = MyRow("BELONGATION_PERCENT")
            dDataArray(BobInit, 6) = CnElongation(Udm_Elongation.mm, CType(objJob.MELONGATIONUNIT, Udm_Elongation), MyRow("BELONGATION_MM"), 0)
            dDataArray(BobInit, 7) = MyRow("BWORKDONE_CNCM")
            dDataArray(BobInit, 8) = MyRow("PARTIALWORKDONEFORCE_CNCM")
            dDataArray(BobInit, 9) = MyRow("PARTIALWORKDONEELONGATION_PERCENT")
            dDataArray(BobInit, 10) = MyRow("PARTIALWORKDONEELONGATION_MM")
            dDataArray(BobInit, 11) = MyRow("SECANTMODULUSFORCE_CNTEX")
            dDataArray(BobInit, 12) = MyRow("SECANTMODULUSELONGATION_PERCENT")
            dDataArray(BobInit, 13) = MyRow("SECANTMODULUSELONGATION_MM")
            dDataArray(BobInit, 14) = MyRow("YOUNGMODULUS_CNTEX")
            dDataArray(BobInit, 15) = MyRow("INITIALMODULUS1_CNTEX")
            dDataArray(BobInit, 16) = MyRow("INITIALMODULUS2_CNTEX")
            dDataArray(BobInit, 17) = MyRow("ELONGATIONATFORCE_PERCENT")
            dDataArray(BobInit, 18) = MyRow("ELONGATIONATFORCE_MM")
            dDataArray(BobInit, 19) = MyRow("FORCEATELONGATION_GF")
            ' Each accumulator is given the running test number, from 1 upwards across the whole
            ' job, as the X value of that test's point.
            objTenacityRKMAvg.AddItem(objTmpTestCount, dDataArray(BobInit, 1))
            objTenacityAvg.AddItem(objTmpTestCount, dDataArray(BobInit, 2))
            objForceAvg.AddItem(objTmpTestCount, dDataArray(BobInit, 3))
            objElongationAvg.AddItem(objTmpTestCount, dDataArray(BobInit, 4))
            objWorkDoneAvg.AddItem(objTmpTestCount, dDataArray(BobInit, 5))
            objTimeAvg.AddItem(objTmpTestCount, dDataArray(BobInit, 6))
            objL1.AddItem(objTmpTestCount, dDataArray(BobInit, 7))
            objL2.AddItem(objTmpTestCount, dDataArray(BobInit, 8))
            objPD1.AddItem(objTmpTestCount, dDataArray(BobInit, 9))
            objPD2.AddItem(objTmpTestCount, dDataArray(BobInit, 10))
            objSM1.AddItem(objTmpTestCount, dDataArray(BobInit, 11))
            objSM2.AddItem(objTmpTestCount, dDataArray(BobInit, 12))
            objYOUNG.AddItem(objTmpTestCount, dDataArray(BobInit, 13))
            objI1.AddItem(objTmpTestCount, dDataArray(BobInit, 14))
            objI2.AddItem(objTmpTestCount, dDataArray(BobInit, 15))
            objED.AddItem(objTmpTestCount, dDataArray(BobInit, 16))
            objFD.AddItem(objTmpTestCount, dDataArray(BobInit, 17))
            objED2.AddItem(objTmpTestCount, dDataArray(BobInit, 18))
            objFD2.AddItem(objTmpTestCount, dDataArray(BobInit, 19))
            ' Storing a test whose TESTWITHIN is 1 and whose TESTNUM is above 1 moves the cursor
            ' on by six extra rows after that test.
            If MyRow("TESTWITHIN") = 1 AndAlso MyRow("TESTNUM") > 1 Then
                BobInit = BobInit + 6
            End If
        Next
        ' The overall minimum, mean, maximum, CV, Q95 and Q99 of each column go into rows 7 to 12
        ' of that same column.
        FillOverall(objTenacityRKMAvg, 1)
        FillOverall(objTenacityAvg, 2)
        FillOverall(objForceAvg, 3)
        FillOverall(objElongationAvg, 4)
        FillOverall(objWorkDoneAvg, 5)
        FillOverall(objTimeAvg, 6)
        FillOverall(objL1, 7)
        FillOverall(objL2, 8)
        FillOverall(objPD1, 9)
        FillOverall(objPD2, 10)
        FillOverall(objSM1, 11)
        FillOverall(objSM2, 12)
        FillOverall(objYOUNG, 13)
        FillOverall(objI1, 14)
        FillOverall(objI2, 15)
        FillOverall(objED, 16)
        FillOverall(objFD, 17)
        FillOverall(objED2, 18)
        FillOverall(objFD2, 19)

        ' objPunti is one scratch object passed to every FillPoints call for all bobbins and
        ' columns.
        Dim objPunti As New clsPoints

        For MyBobbin = 1 To iBobCount
            ' Bobbin blocks start at row 13 and each takes iTestsInBobbin + 6 rows. For example,
            ' with 10 tests per bobbin, bobbin 2 starts at 12 + 16 + 1 = 29.
            BobInit = 12 + (MyBobbin - 1) * (iTestsInBobbin + 6) + 1
            FillPoints(objTenacityRKMAvg, objPunti, MyBobbin, iTestsInBobbin, BobInit, 1)
            FillPoints(objTenacityAvg, objPunti, MyBobbin, iTestsInBobbin, BobInit, 2)
            FillPoints(objForceAvg, objPunti, MyBobbin, iTestsInBobbin, BobInit, 3)
            FillPoints(objElongationAvg, objPunti, MyBobbin, iTestsInBobbin, BobInit, 4)
            FillPoints(objWorkDoneAvg, objPunti, MyBobbin, iTestsInBobbin, BobInit, 5)
            FillPoints(objTimeAvg, objPunti, MyBobbin, iTestsInBobbin, BobInit, 6)
            FillPoints(objL1, objPunti, MyBobbin, iTestsInBobbin, BobInit, 7)
            FillPoints(objL2, objPunti, MyBobbin, iTestsInBobbin, BobInit, 8)
            FillPoints(objPD1, objPunti, MyBobbin, iTestsInBobbin, BobInit, 9)
            FillPoints(objPD2, objPunti, MyBobbin, iTestsInBobbin, BobInit, 10)
            FillPoints(objSM1, objPunti, MyBobbin, iTestsInBobbin, BobInit, 11)
            FillPoints(objSM2, objPunti, MyBobbin, iTestsInBobbin, BobInit, 12)
            FillPoints(objYOUNG, objPunti, MyBobbin, iTestsInBobbin, BobInit, 13)
            FillPoints(objI1, objPunti, MyBobbin, iTestsInBobbin, BobInit, 14)
            FillPoints(objI2, objPunti, MyBobbin, iTestsInBobbin, BobInit, 15)
            FillPoints(objED, objPunti, MyBobbin, iTestsInBobbin, BobInit, 16)
            FillPoints(objFD, objPunti, MyBobbin, iTestsInBobbin, BobInit, 17)
            FillPoints(objED2, objPunti, MyBobbin, iTestsInBobbin, BobInit, 18)
            FillPoints(objFD2, objPunti, MyBobbin, iTestsInBobbin, BobInit, 19)
        Next
        ' The paging counters are reset on every run because the same form-level PrintDocument2 is
        ' reused for each preview and print.
        iStart = 1
        MyPageNumber = 0
        PrintPreviewDialog2.Document = PrintDocument2
        ' A preview leaves Mono's preview controller on the document, so Print sets the standard one.
        If bPrintDirect Then
            PrintDocument2.PrintController = New Printing.StandardPrintController
            PrintDocument2.Print()
        Else
            PrintPreviewDialog2.ShowDialog(Me)
        End If

    End Sub
    ''' <summary>
    ''' Writes the six overall statistics of one accumulator into rows 7 to 12 of column iCol. The
    ''' row order is minimum, mean, maximum, CV, Q95, Q99.
    ''' </summary>
    Private Sub FillOverall(ByRef objSource As clsPoints, ByVal iCol As Integer)
        Dim i As Integer
        i = 7
        ' Format rounds each statistic to two decimals before it is stored, so a mean of 12.347 is
        ' stored as 12.35.
        dDataArray(i, iCol) = Format(objSource.YMin, "#0.00")
        i = i + 1
        dDataArray(i, iCol) = Format(objSource.YMedio, "#0.00")
        i = i + 1
        dDataArray(i, iCol) = Format(objSource.YMax, "#0.00")
        i = i + 1
        dDataArray(i, iCol) = Format(objSource.CV, "#0.00")
        i = i + 1
        dDataArray(i, iCol) = Format(objSource.Q95, "#0.00")
        i = i + 1
        dDataArray(i, iCol) = Format(objSource.Q99, "#0.00")

    End Sub


End Class
