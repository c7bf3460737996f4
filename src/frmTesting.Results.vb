' Turns each test result row delivered by the consumer thread into formatted grid cells and
' running statistics, and reacts to the consumer's error, abort, suspend and completion events.
' Per-row data enters through the ThreadDataReady handler, which plots the row, advances the
' progress bar, calls MoreData to fill GridValues, then scrolls and redraws the grid body and
' footer. MoreData either writes one grid row per test or, in grouped mode, accumulates per-group
' min, max and total arrays and writes a single row once the group's last test arrives; when
' asked, it then calls CalcolaStatistiche, which refreshes StatValues from every grid row so far.
' The end-of-job handlers close the serial port, send the last command, re-enable the job queue
' and reload the job list, or on completion save the job and redraw the whole graph.
Imports System.IO.Ports

Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Writes the values of one result row into GridValues, converting force, elongation and
    ''' tenacity into the job's chosen units; iItem is the test number, and bComputeStat makes it
    ''' refresh the statistics rows afterwards.
    ''' </summary>
    Private Sub MoreData(ByVal row As System.Data.DataRow, ByVal iItem As Integer, ByVal bDataGroupped As Boolean, ByVal bComputeStat As Boolean)
        Dim iGroupRow As Integer
        Dim i As Integer
        Dim sField As String
        Dim j As Integer
        Dim iCol As Integer
        Dim sColumn As String
        Dim iColumn As Integer
        Dim dForce As Double
        Dim dElongPerc As Double
        Dim dElongMm As Double

        If bDataGroupped Then
            ' The first test of a group resets all 25 accumulator slots; min starts at
            ' Double.MaxValue and max at Double.MinValue so the first UpdateVal of the group
            ' replaces both.
            If row("TESTWITHIN") = 1 Then
                For i = 0 To 24
                    dMinVal(i) = Double.MaxValue
                    dMaxVal(i) = Double.MinValue
                    dTotVal(i) = 0
                Next
            End If

            ' Each measured quantity has a fixed slot index in dMinVal, dMaxVal and dTotVal, and
            ' the grid cases below read the same indices back; values are converted to the job's
            ' units before being accumulated, so the group min, max and mean come out in display
            ' units.
            UpdateVal(0, CDbl(row("BTENACITY_RKM")))
            UpdateVal(1, CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(row("BFORCE_GF"))))
            UpdateVal(2, CDbl(row("BELONGATION_PERCENT")))
            UpdateVal(3, CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, CDbl(row("BELONGATION_MM")), 0))
            UpdateVal(4, CnForce(Udm_Force.cN, objJob.MFORCEUNIT, CDbl(row("PARTIALWORKDONEFORCE_CNCM"))))
            UpdateVal(7, CDbl(row("SECANTMODULUSFORCE_CNTEX")))
            UpdateVal(10, CDbl(row("YOUNGMODULUS_CNTEX")))
            UpdateVal(11, CDbl(row("INITIALMODULUS1_CNTEX")))
            UpdateVal(12, CDbl(row("INITIALMODULUS2_CNTEX")))
            UpdateVal(13, CDbl(row("ELONGATIONATFORCE_PERCENT")))
            UpdateVal(14, CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, CDbl(row("ELONGATIONATFORCE_MM")), 0))
            UpdateVal(15, CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(row("FORCEATELONGATION_GF"))))
            UpdateVal(16, CnForce(Udm_Force.cN, objJob.MFORCEUNIT, CDbl(row("BWORKDONE_CNCM"))))
            ' Break time is stored in milliseconds and accumulated in seconds, e.g. 2500 ms
            ' becomes 2.5.
            UpdateVal(17, CDbl(row("BTIME_MS") / 1000))
            ' Tenacity unit 3 takes the RKM column unconverted, any other unit converts the cN/tex
            ' column; either way slot 18 feeds the BTENACITY_CNTEX grid columns, so their values
            ' depend on this choice.
            If objJob.MTENACITYUNIT = 3 Then
                UpdateVal(18, CDbl(row("BTENACITY_RKM")))
            Else
                UpdateVal(18, CnTenacity(Udm_Tenacity.cNTex, objJob.MTENACITYUNIT, CDbl(row("BTENACITY_CNTEX"))))
            End If

            ' Only when the row is the last test of its group are the accumulated values written
            ' to the grid.
            If row("TESTWITHIN") = objJob.TESTWITHIN Then
                For j = 0 To 24
                    ' Turns each group total into a mean, e.g. totals of 12 over TESTWITHIN 4
                    ' become 3; this runs once per group because the totals are reset at the
                    ' group's first test.
                    dTotVal(j) = dTotVal(j) / objJob.TESTWITHIN
                Next

                sField = ""
                ' Maps the test number to a grid row, e.g. iItem 10 with TESTWITHIN 5 gives row 2;
                ' CInt rounds to the nearest integer, so a test number that is not a multiple of
                ' the group size is rounded rather than truncated.
                iGroupRow = CInt(iItem / objJob.TESTWITHIN)
                ' Each grid column is matched by its field name; the _MIN, plain and _MAX variants
                ' of one quantity read the min, mean and max of the same slot.
                For iCol = 1 To GridHeaders.Length - 1
                    sField = GridFields(iCol)
                    Try
                        Select Case sField
                            Case "BTIME_MS_MIN"
                                GridValues(iGroupRow, iCol) = Format(dMinVal(17), sPicture(iCol))
                            Case "BTIME_MS"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(17), sPicture(iCol))
                            Case "BTIME_MS_MAX"
                                GridValues(iGroupRow, iCol) = Format(dMaxVal(17), sPicture(iCol))
                            Case "BTENACITY_RKM_MIN"
                                GridValues(iGroupRow, iCol) = Format(dMinVal(0), sPicture(iCol))
                            Case "BTENACITY_RKM"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(0), sPicture(iCol))
                            Case "BTENACITY_RKM_MAX"
                                GridValues(iGroupRow, iCol) = Format(dMaxVal(0), sPicture(iCol))
                            Case "BTENACITY_CNTEX_MIN"
                                GridValues(iGroupRow, iCol) = Format(dMinVal(18), sPicture(iCol))
                            Case "BTENACITY_CNTEX"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(18), sPicture(iCol))
                            Case "BTENACITY_CNTEX_MAX"
                                GridValues(iGroupRow, iCol) = Format(dMaxVal(18), sPicture(iCol))
                            Case "BFORCE_GF_MIN"
                                GridValues(iGroupRow, iCol) = Format(dMinVal(1), sPicture(iCol))
                            Case "BFORCE_GF"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(1), sPicture(iCol))
                            Case "BFORCE_GF_MAX"
                                GridValues(iGroupRow, iCol) = Format(dMaxVal(1), sPicture(iCol))
                            Case "BELONGATION_MM_MIN"
                                GridValues(iGroupRow, iCol) = Format(dMinVal(3), sPicture(iCol))
                            Case "BELONGATION_MM"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(3), sPicture(iCol))
                            Case "BELONGATION_MM_MAX"
                                GridValues(iGroupRow, iCol) = Format(dMaxVal(3), sPicture(iCol))
                            Case "BELONGATION_PERC_MIN"
                                GridValues(iGroupRow, iCol) = Format(dMinVal(2), sPicture(iCol))
                            Case "BELONGATION_PERCENT"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(2), sPicture(iCol))
                            Case "BELONGATION_PERC_MAX"
                                GridValues(iGroupRow, iCol) = Format(dMaxVal(2), sPicture(iCol))
                            Case "BWORKDONE_CNCM_MIN"
                                GridValues(iGroupRow, iCol) = Format(dMinVal(16), sPicture(iCol))
                            Case "BWORKDONE_CNCM"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(16), sPicture(iCol))
                            Case "BWORKDONE_CNCM_MAX"
                                GridValues(iGroupRow, iCol) = Format(dMaxVal(16), sPicture(iCol))
                            ' These quantities have only a mean column, so their min and max slots
                            ' are accumulated but not shown here.
                            Case "PARTIALWORKDONEFORCE_CNCM"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(4), sPicture(iCol))
                            Case "SECANTMODULUSFORCE_CNTEX"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(7), sPicture(iCol))
                            Case "YOUNGMODULUS_CNTEX"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(10), sPicture(iCol))
                            Case "INITIALMODULUS1_CNTEX"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(11), sPicture(iCol))
                            Case "INITIALMODULUS2_CNTEX"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(12), sPicture(iCol))
                            Case "ELONGATIONATFORCE_PERCENT"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(13), sPicture(iCol))
                            Case "ELONGATIONATFORCE_MM"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(14), sPicture(iCol))
                            Case "FORCEATELONGATION_GF"
                                GridValues(iGroupRow, iCol) = Format(dTotVal(15), sPicture(iCol))
                            Case Else
                                ' Columns without a matching slot show the raw value of the
                                ' current row, not a group value.
                                GridValues(iGroupRow, iCol) = Format(row(sField), "#0.000")
                        End Select
                    Catch ex As Exception
                        ' A missing column or a value that cannot be converted or formatted leaves
                        ' "0", which keeps the later CDbl in CalcolaStatistiche from failing on
                        ' that cell.
                        GridValues(iGroupRow, iCol) = "0"
                    End Try
                Next

                If bComputeStat Then
                    CalcolaStatistiche(iGroupRow, bDataGroupped)
                End If
            End If
        Else
            ' Ungrouped mode writes one grid row per test, at row iItem.
            sColumn = ""
            For iColumn = 1 To iColumnsCount
                sColumn = GridFields(iColumn)
                Try
                    Select Case sColumn
                        Case "BFORCE_GF"
                            dForce = CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(row("BFORCE_GF")))
                            ' An out-of-limit force is stored negated to flag it, e.g. with limits
                            ' 100 to 500 a force of 520 becomes -520; CalcolaStatistiche takes the
                            ' absolute value, so the flag does not affect the statistics.
                            If objJob.DISPLAY_LIMITVALUESFORCE AndAlso (dForce < YLimitMin Or dForce > YLimitMax) Then
                                dForce = -dForce
                            End If
                            GridValues(iItem, iColumn) = Format(dForce, sPicture(iColumn))
                        Case "BELONGATION_PERCENT"
                            dElongPerc = 0
                            dElongPerc = CDbl(row("BELONGATION_PERCENT"))
                            ' Both elongation columns, in percent and in converted length units,
                            ' are checked against the same X limits.
                            If objJob.DISPLAY_LIMITVALUESELONGATION AndAlso (dElongPerc < XLimitMin Or dElongPerc > XLimitMax) Then
                                dElongPerc = -dElongPerc
                            End If
                            GridValues(iItem, iColumn) = Format(dElongPerc, sPicture(iColumn))
                        Case "BELONGATION_MM"
                            dElongMm = 0
                            dElongMm = CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, CDbl(row("BELONGATION_MM")), 0)
                            If objJob.DISPLAY_LIMITVALUESELONGATION AndAlso (dElongMm < XLimitMin Or dElongMm > XLimitMax) Then
                                dElongMm = -dElongMm
                            End If
                            GridValues(iItem, iColumn) = Format(dElongMm, sPicture(iColumn))
                        Case "BTENACITY_CNTEX"
                            ' Same unit choice as the grouped path: unit 3 shows the RKM column as
                            ' stored, any other unit converts from cN/tex.
                            If objJob.MTENACITYUNIT = 3 Then
                                GridValues(iItem, iColumn) = Format(row("BTENACITY_RKM"), sPicture(iColumn))
                            Else
                                GridValues(iItem, iColumn) = Format(CnTenacity(Udm_Tenacity.cNTex, objJob.MTENACITYUNIT, CDbl(row("BTENACITY_CNTEX"))), sPicture(iColumn))
                            End If
                        Case "BWORKDONE_CNCM"
                            GridValues(iItem, iColumn) = Format(CnForce(Udm_Force.cN, objJob.MFORCEUNIT, CDbl(row("BWORKDONE_CNCM"))), sPicture(iColumn))
                        Case "PARTIALWORKDONEFORCE_CNCM"
                            GridValues(iItem, iColumn) = Format(CnForce(Udm_Force.cN, objJob.MFORCEUNIT, CDbl(row("PARTIALWORKDONEFORCE_CNCM"))), sPicture(iColumn))
                        Case "SECANTMODULUSFORCE_CNTEX"
                            GridValues(iItem, iColumn) = Format(row("SECANTMODULUSFORCE_CNTEX"), sPicture(iColumn))
                        Case "YOUNGMODULUS_CNTEX"
                            GridValues(iItem, iColumn) = Format(row("YOUNGMODULUS_CNTEX"), sPicture(iColumn))
                        Case "INITIALMODULUS1_CNTEX"
                            GridValues(iItem, iColumn) = Format(row("INITIALMODULUS1_CNTEX"), sPicture(iColumn))
                        Case "INITIALMODULUS2_CNTEX"
                            GridValues(iItem, iColumn) = Format(row("INITIALMODULUS2_CNTEX"), sPicture(iColumn))
                        Case "ELONGATIONATFORCE_PERCENT"
                            GridValues(iItem, iColumn) = Format(row("ELONGATIONATFORCE_PERCENT"), sPicture(iColumn))
                        Case "ELONGATIONATFORCE_MM"
                            GridValues(iItem, iColumn) = Format(CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, CDbl(row("ELONGATIONATFORCE_MM")), 0), sPicture(iColumn))
                        Case "FORCEATELONGATION_GF"
                            GridValues(iItem, iColumn) = Format(CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(row("FORCEATELONGATION_GF"))), sPicture(iColumn))
                        Case "BTIME_MS"
                            GridValues(iItem, iColumn) = Format(CDbl(row("BTIME_MS") / 1000), sPicture(iColumn))
                        Case Else
                            GridValues(iItem, iColumn) = Format(row(sColumn), "#0.000")
                    End Select
                Catch ex As Exception
                    ' As in grouped mode, a failing cell is set to "0" so the statistics can still
                    ' parse it.
                    GridValues(iItem, iColumn) = CStr(0)
                End Try
            Next

            If bComputeStat Then
                CalcolaStatistiche(iItem, bDataGroupped)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the min, average and max rows of StatValues from grid row iLastRow, and on some
    ''' calls the CV and confidence rows from all rows 1 to iLastRow; it relies on being called once
    ''' per new grid row in row order, because the totals are cumulative.
    ''' </summary>
    Private Sub CalcolaStatistiche(ByVal iLastRow As Integer, ByVal bDataGroupped As Boolean)
        Dim dValue As Double
        Dim iCol As Integer
        Dim dRowValue As Double
        Dim dSumSquares As Double
        Dim iStatCol As Integer
        Dim dCv As Double
        Dim dStdDev As Double
        Dim dStdErr As Double
        Dim dQ95 As Double
        Dim dQ99 As Double
        Dim iRow As Integer

        For iCol = 1 To GridHeaders.Length - 1
            ' Absolute value undoes the negative sign used to flag out-of-limit values.
            dValue = Math.Abs(CDbl(GridValues(iLastRow, iCol)))
            gTotAve(iCol) += dValue
            ' The average assumes rows 1 to iLastRow have each been added exactly once, e.g.
            ' values 2, 4, 6 at iLastRow 3 give a total of 12 and an average of 4.
            gValAve(iCol) = gTotAve(iCol) / iLastRow
            If dValue < gValMin(iCol) Then
                gValMin(iCol) = dValue
            End If
            If dValue > gValMax(iCol) Then
                gValMax(iCol) = dValue
            End If
            ' A statistics row index of zero or less means that row is not shown, so it is
            ' skipped.
            If iMinRow > 0 Then
                StatValues(iMinRow, iCol) = Format(gValMin(iCol), sPicture(iCol))
            End If
            If iAvgRow > 0 Then
                StatValues(iAvgRow, iCol) = Format(gValAve(iCol), sPicture(iCol))
            End If
            If iMaxRow > 0 Then
                StatValues(iMaxRow, iCol) = Format(gValMax(iCol), sPicture(iCol))
            End If
        Next

        ' The spread statistics rescan every grid row, so in ungrouped mode they are computed only
        ' every gComputeCV rows, while grouped mode computes them on every call.
        If iLastRow Mod gComputeCV = 0 Or bDataGroupped Then
            dSumSquares = 0
            dRowValue = 0
            For iStatCol = 1 To GridHeaders.Length - 1
                dSumSquares = 0
                ' Sums squared deviations from the current average, using absolute values as in
                ' the running totals above.
                For iRow = 1 To iLastRow
                    dRowValue = Math.Abs(CDbl(GridValues(iRow, iStatCol)))
                    dSumSquares += (dRowValue - gValAve(iStatCol)) ^ 2
                Next

                dStdDev = 0
                If iLastRow = 1 Then
                    dStdDev = 0
                Else
                    ' Sample standard deviation with n-1; a single row has no spread and gives 0,
                    ' which also avoids dividing by zero.
                    dStdDev = Math.Sqrt(dSumSquares / (iLastRow - 1))
                End If

                dCv = 0
                ' A zero average would make the percentage undefined, so CV is reported as 0.
                If gValAve(iStatCol) = 0 Then
                    dCv = 0
                Else
                    dCv = dStdDev / gValAve(iStatCol) * 100
                End If

                ' Standard error times 1.96 and 2.58 gives the 95% and 99% confidence half-widths;
                ' for 2, 4, 6 the deviation is 2, CV 50, standard error about 1.155, Q95 about
                ' 2.263 and Q99 about 2.980.
                dStdErr = dStdDev / Math.Sqrt(iLastRow)
                dQ95 = dStdErr * 1.96
                dQ99 = dStdErr * 2.58

                If iCvRow > 0 Then
                    StatValues(iCvRow, iStatCol) = Format(dCv, sPicture(iStatCol))
                End If
                If iQ95Row > 0 Then
                    StatValues(iQ95Row, iStatCol) = Format(dQ95, sPicture(iStatCol))
                End If
                If iQ99Row > 0 Then
                    StatValues(iQ99Row, iStatCol) = Format(dQ99, sPicture(iStatCol))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs when the consumer reports an error: shows a translated message, then stops the job and
    ''' puts the form back into its idle state.
    ''' </summary>
    Private Sub objConsumer_ConsumerError(ByVal sender As System.Object, ByVal e As System.Exception) Handles objConsumer.ConsumerError
        objLog.AddItem("Now Entering ThreadError sub")
        objConsumer.SuspendThread(False)
        Dim sTestoErrore As String
        Dim sCodiceErrore As String = e.Message
        ' The exception message is first looked up as a whole message code; if no text is found,
        ' its first seven characters are tried as the code.
        sTestoErrore = ObjGlobalization.GetMessage(sCodiceErrore, "")
        If sTestoErrore = "" Then
            sCodiceErrore = Strings.Left(e.Message, 7)
            sTestoErrore = ObjGlobalization.GetMessage(sCodiceErrore, "")
        End If
        ' A code starting with HELPF64 loses its first seven characters, so the dialog shows only
        ' what follows them.
        If Strings.Left(sCodiceErrore, 7).ToUpper = "HELPF64" Then
            sCodiceErrore = sCodiceErrore.Substring(7)
        End If

        ' ShowDialog is modal, so the cleanup below starts only after the user closes the warning.
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
            .mboxMsgText = "Error " & sCodiceErrore & vbCrLf & sTestoErrore
            .mboxIcon = frmMsgBox.IconType.iWarning
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZBtnStopJob", "")
            .mboxCmd2Text = ""
            .mboxCmd3Text = ""
            .ShowDialog()
        End With

        Me.Cursor = Cursors.WaitCursor
        objLog.AddItem("Now closing serial port")
        ' Any failure while closing the port is ignored so that the remaining cleanup still runs.
        Try
            gSerialPort.Close()
        Catch ex As Exception

        End Try

        ' After the port is closed, the last command is sent and the controls are re-enabled, then
        ' the job status is changed and the job list and current job data are reloaded.
        Call SendLastCommand()

        cmbJobQueue.Enabled = True
        Call SetControlli()

        Call ChangeJobStatus(1)
        Call GetJobList(0)
        GetJobData()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs when the consumer thread is aborted; unlike the error path it shows no message and does
    ''' not change the job status.
    ''' </summary>
    Private Sub objConsumer_JobAbort(ByVal sender As Object, ByVal bDeleteJob As Boolean) Handles objConsumer.ThreadAbort
        objLog.AddItem("Entering JobAbort event processing sub")

        ' Only when asked to delete is the queue entry of the processed job removed and the
        ' consumer's job cleared.
        If bDeleteJob = True Then
            objJobQueue.IDJOB = JobToProcess
            objJobQueue.Delete()
            objConsumer.ClearJob()
        End If

        objLog.AddItem("Now closing serial port")
        Try
            gSerialPort.Close()
        Catch ex As Exception

        End Try

        Call SendLastCommand()

        cmbJobQueue.Enabled = True
        Call SetControlli()

        Call GetJobList(0)
        GetJobData()
    End Sub

    ''' <summary>
    ''' When the consumer suspends while storing, the log is closed and saved, the job status is
    ''' changed and the thread is stopped.
    ''' </summary>
    Private Sub objConsumer_StoreSuspended(ByVal sender As Object) Handles objConsumer.ThreadStoreSuspended
        objLog.AddItem("Now entering ThreadStoreSuspended sub")

        objLog.AddItem("--- END OF LOG ---")
        objLog.SaveLog()

        Call ChangeJobStatus(3)

        objConsumer.StopThread(False, False, True, False)
    End Sub

    ''' <summary>
    ''' On completion the queue entry is deleted, the results are saved as a new job, and that job
    ''' is reloaded to redraw the graph.
    ''' </summary>
    Private Sub objConsumer_JobCompleted(ByVal sender As Object) Handles objConsumer.ThreadCompleted
        objLog.AddItem("Now entering JobCompleted sub")

        objLog.AddItem("Delete job")
        objJobQueue.IDJOB = JobToProcess
        objJobQueue.Delete()

        objLog.AddItem("Save job")
        objConsumer.SaveJob()
        ' NewJobId is read after SaveJob, and the saved job becomes the last job in the
        ' parameters.
        objParam.LastJob = objConsumer.NewJobId

        objLog.AddItem("Plot all")
        Dim bDataFound As Boolean = False
        objJob.IDJOB = objParam.LastJob
        objJob.IsTemporary = False
        ' The saved job is read before the thread is stopped only to learn whether it exists.
        objJob.GetData()
        If objJob.pFound = True Then bDataFound = True
        objConsumer.StopThread(False, False, False, True)


        If bDataFound Then
            ' The job is read again after StopThread, and its grouping setting decides how both
            ' grid and graph are shown.
            objJob.IDJOB = objParam.LastJob
            objJob.IsTemporary = False
            objJob.GetData()
            bGridGroupped = objJob.DISPLAY_SHOWGROUPPEDBYBOBIN
            bGraphGroupped = objJob.DISPLAY_SHOWGROUPPEDBYBOBIN

            ' All graphs are computed before the fixed parts, header, body and footer are drawn
            ' into Bmp, which is then shown.
            Call ComputeAllGraphs(True)

            Call DrawFixed()
            DrawHeader()
            DrawBody()
            DrawFooter()

            Me.MyPicGraph.Image = Me.Bmp
        End If

        objLog.AddItem("Completed")

    End Sub

    ''' <summary>
    ''' Called for each test the consumer delivers; the row is plotted, the progress bar advanced
    ''' and the grid updated with statistics before the view scrolls.
    ''' </summary>
    Private Sub objConsumer_ThreadDataReady(ByVal sender As Object,
                                            ByVal row As System.Data.DataRow,
                                            ByVal iItem As Integer) Handles objConsumer.ThreadDataReady
        objLog.AddItem("Now Entering ThreadDataReady sub and calling PlotSingle")
        PlotSingle(row, iItem)
        objLog.AddItem("Now Exiting PlotSingle and calling UpdateProgressBar")
        UpdateProgressBar(iItem)
        objLog.AddItem("Now Exiting UpdateProgressBar and entering MoreData")
        MoreData(row, iItem, objJob.DISPLAY_SHOWGROUPPEDBYBOBIN, True)
        Dim iNewRow As Integer = 0

        If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
            ' Scroll position is the grid row relative to the first visible row iRowsMin, e.g.
            ' grouped iItem 12, TESTWITHIN 4 and iRowsMin 2 give 3 - 2 + 1 = 2.
            iNewRow = CInt((iItem / objJob.TESTWITHIN) - iRowsMin + 1)
        Else
            iNewRow = iItem - iRowsMin + 1
        End If

        ' Rows before iRowsMin would give zero or less, so the scroll position is held at 1.
        If iNewRow < 1 Then iNewRow = 1

        If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
            ' In grouped mode the grid is scrolled and redrawn only when iItem is a multiple of
            ' the group size.
            If iItem Mod objJob.TESTWITHIN = 0 Then
                VScrollBar1.Value = iNewRow
                DrawBody()
                DrawFooter()
                Me.MyPicGraph.Image = Me.Bmp
            End If
        Else
            ' Ungrouped mode scrolls and redraws the body and footer after every test.
            VScrollBar1.Value = iNewRow
            DrawBody()
            DrawFooter()

            Me.MyPicGraph.Image = Me.Bmp

        End If

        objLog.AddItem("Now Exiting MoreData and setting ProgBusy to false")


    End Sub
End Class
