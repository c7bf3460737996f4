' Draws one tensile test result. It decodes the byte-encoded force/elongation curve from a DataRow
' onto the main graph and widens the axes when needed. It colours the curve by limit checks, adds
' one bar per test or per bobbin average to each side graph, and refreshes the statistics labels.
' It also rebuilds the histograms and Gaussian curves at intervals. Running totals, extremes and
' axis scales live in form-level fields that are reset only when TestNum and TestWithin are both
' 1, so rows must arrive in test order. UpdateProgressBar and UpdateVal are small progress and
' statistics helpers.
Imports ZedGraph

Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The row must hold FeCurve, TestNum, TestWithin and the BELONGATION, BFORCE and BTENACITY
    ''' columns. iItem is the running test count: it is the side-graph x position, the divisor of
    ''' every mean shown, and is compared with TESTNUM*TESTWITHIN to spot the last test.
    ''' </summary>
    Private Sub PlotSingle(ByVal row As DataRow, ByVal iItem As Integer)
        Dim byFeCurve() As Byte
        Dim lCurveEnd As Integer
        Dim lActualRead As Integer
        Dim dElongStep As Double
        Dim dForceStep As Double
        Dim iCycleNo As Integer
        Dim iCycleWithin As Integer
        Dim lForceCurve As PointPairList
        Dim zCurve As ZedGraph.LineItem
        Dim dTenacity As Double

        Dim dAvgVal As Double
        Dim bResult As Boolean

        Dim pane As GraphPane = Me.MainGraph.GraphPane
        Dim paneL1 As GraphPane = Me.SideGraph1.GraphPane
        Dim paneL2 As GraphPane = Me.SideGraph2.GraphPane
        Dim j As Integer

        byFeCurve = CType(row("FeCurve"), Byte())
        iCycleWithin = CInt(row("TestWithin"))
        iCycleNo = CInt(row("TestNum"))

        lForceCurve = New PointPairList

        lCurveEnd = UBound(byFeCurve)
        ' Byte 0 is a read multiplier, applied to every force sample only when it exceeds 1.
        lActualRead = ConvertToInt(byFeCurve(0), 0, 0, 0)
        ' Bytes 1-4 are combined by ConvertToInt and scaled by 0.00125; the result is passed as
        ' the fourth argument of CnElongation for every point.
        dElongStep = 0.00125 * ConvertToInt(byFeCurve(1), byFeCurve(2), byFeCurve(3), byFeCurve(4))
        ' Byte 5 scaled by 0.00125 is the amount the x accumulator advances per sample; a
        ' ConvertToInt result of 8 gives 0.01 per point.
        dForceStep = 0.00125 * ConvertToInt(byFeCurve(5), 0, 0, 0)

        Dim dEloTemp As Double = 0
        Dim dForTemp As Double = 0
        Dim dMaxElong As Double
        Dim dTemp As Double = 0

        dMaxElong = 0
        ' Units 0 and 1 read the percent column directly; any other unit converts the millimetre
        ' column.
        If objJob.MELONGATIONUNIT = 0 Or objJob.MELONGATIONUNIT = 1 Then
            dMaxElong = CDbl(row("BELONGATION_PERCENT"))
        Else
            dMaxElong = CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, CDbl(row("BELONGATION_MM")), 0)
        End If

        Dim dPeakForce As Double = CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(row("BFORCE_GF")))
        ' The first test of a job resets totals and extremes to opposite sentinels, so the first
        ' comparisons below always replace them. It also sets axes to 120% of this test's peaks,
        ' e.g. a peak of 500 gives a maximum of 600.
        If (iCycleNo = 1 And iCycleWithin = 1) Then
            ttX = 0
            ttY = 0

            XForceMax = Double.MinValue
            XForceMin = Double.MaxValue
            XElongMax = Double.MinValue
            XElongMin = Double.MaxValue
            xBMin = Double.MaxValue
            yBMin = Double.MaxValue
            xBMax = Double.MinValue
            yBMax = Double.MinValue

            pane.XAxis.Scale.Min = 0
            pane.XAxis.Scale.Max = dMaxElong * 1.2
            pane.YAxis.Scale.Min = 0
            pane.YAxis.Scale.Max = dPeakForce * 1.2

            paneL1.YAxis.Scale.Max = dPeakForce * 1.2
            paneL2.YAxis.Scale.Max = dMaxElong * 1.2

            pane.AxisChange()
            Me.MainGraph.Refresh()
            paneL1.AxisChange()
            paneL2.AxisChange()
        Else
            ' Later tests only ever enlarge the scales, so curves already drawn stay inside the
            ' visible range.
            If dMaxElong * 1.2 > pane.XAxis.Scale.Max Then

                '' cambio scala xAxis main graph 
                pane.XAxis.Scale.Max = dMaxElong * 1.2
                paneL2.YAxis.Scale.Max = dMaxElong * 1.2
                pane.AxisChange()
                paneL2.AxisChange()
                Me.MainGraph.Refresh()
                Me.SideGraph2.Refresh()
            End If
            If dPeakForce * 1.2 > pane.YAxis.Scale.Max Then
                '   cambio scala yAxis main graph
                pane.YAxis.Scale.Max = dPeakForce * 1.2
                paneL1.YAxis.Scale.Max = dPeakForce * 1.2
                pane.AxisChange()
                paneL1.AxisChange()
                Me.MainGraph.Refresh()
                Me.SideGraph1.Refresh()
            End If
        End If

        ' Extremes of the per-test peaks, shown in the statistics label when results are not
        ' grouped by bobbin.
        If XForceMax < dPeakForce Then XForceMax = dPeakForce
        If XForceMin > dPeakForce Then XForceMin = dPeakForce
        If XElongMax < dMaxElong Then XElongMax = dMaxElong
        If XElongMin > dMaxElong Then XElongMin = dMaxElong

        lForceCurve.Clear()

        ' Samples start at byte 6, two bytes each, and the loop stops before reading past the last
        ' index. With UBound 15, j runs 6,8,...,14, giving 5 points, and an unpaired trailing byte
        ' is ignored.
        j = 6
        While j <= UBound(byFeCurve) - 1
            dEloTemp += dForceStep

            ' The x value is the accumulated step converted from millimetres into the job's
            ' elongation unit.
            dForTemp = CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, dEloTemp, dElongStep)
            dTemp = ConvertToInt(byFeCurve(j), byFeCurve(j + 1), 0, 0)
            ' A multiplier of 0 or 1 leaves the raw reading unchanged.
            If lActualRead > 1 Then
                dTemp = dTemp * lActualRead
            End If
            dTemp = CnForce(Udm_Force.gf, objJob.MFORCEUNIT, dTemp)
            lForceCurve.Add(dForTemp, dTemp)
            j += 2
        End While

        ' Default colours; the last test of the job is drawn cyan. The limit checks that follow
        ' run afterwards, so an out-of-limit result always ends up red. A force failure recolours
        ' boxes 1/2, an elongation failure boxes 3/4.
        lColor = Drawing.Color.Blue
        lBoxColor1 = Drawing.Color.Blue
        lBoxColor2 = Drawing.Color.Cyan
        lBoxColor3 = Drawing.Color.Blue
        lBoxColor4 = Drawing.Color.Cyan
        If iItem = objJob.TESTNUM * objJob.TESTWITHIN Then lColor = Drawing.Color.Cyan
        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            If dPeakForce < YLimitMin Or dPeakForce > YLimitMax Then
                lColor = Drawing.Color.Red
                lBoxColor1 = Drawing.Color.Red
                lBoxColor2 = Drawing.Color.Yellow
            End If
        End If
        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            If dMaxElong < XLimitMin Or dMaxElong > XLimitMax Then
                lColor = Drawing.Color.Red
                lBoxColor3 = Drawing.Color.Red
                lBoxColor4 = Drawing.Color.Yellow
            End If
        End If
        ' Curves are added, not replaced, so every test plotted in the job stays on the main
        ' graph.
        zCurve = pane.AddCurve(String.Empty, lForceCurve, lColor, SymbolType.Default)

        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            If iCycleNo = 1 And iCycleWithin = 1 Then
                ' The force limit band is placed only on the first test. It runs horizontally from
                ' -dMaxElong to 2*dMaxElong and vertically from YLimitMax down to YLimitMin. With
                ' dMaxElong 10 it covers -10 to 20, wider than the initial axis maximum of 12.
                Me.Box1.Location.X = -dMaxElong
                Me.Box1.Location.Y = YLimitMax
                Me.Box1.Location.Width = dMaxElong * 3
                Me.Box1.Location.Height = YLimitMax - YLimitMin
                Me.MainGraph.Invalidate()
                Me.MainGraph.Refresh()

                Me.Box3.Location.X = -SideGraph1.ScrollMaxX
                Me.Box3.Location.Y = YLimitMax
                Me.Box3.Location.Width = SideGraph1.ScrollMaxX * 3
                Me.Box3.Location.Height = YLimitMax - YLimitMin
                Me.SideGraph1.Invalidate()
                Me.SideGraph1.Refresh()
            End If
        End If

        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            If iCycleNo = 1 And iCycleWithin = 1 Then
                ' The elongation band is vertical between the two X limits and spans -dPeakForce
                ' to 2*dPeakForce in force, so it covers the initial 120% force axis.
                Me.Box2.Location.X = XLimitMin
                Me.Box2.Location.Y = dPeakForce * 2
                Me.Box2.Location.Width = XLimitMax - XLimitMin
                Me.Box2.Location.Height = dPeakForce * 3
                Me.MainGraph.Invalidate()
                Me.MainGraph.Refresh()

                ' The elongation side graph shows elongation on its y axis, so the X limits are
                ' used as y coordinates here.
                Me.Box4.Location.X = -SideGraph2.ScrollMaxX
                Me.Box4.Location.Y = XLimitMax
                Me.Box4.Location.Width = SideGraph2.ScrollMaxX * 3
                Me.Box4.Location.Height = XLimitMax - XLimitMin
                Me.SideGraph2.Invalidate()
                Me.SideGraph2.Refresh()

            End If
        End If
        Me.MainGraph.Invalidate()
        objLog.AddItem("Main graph plotted")

        ' Tenacity is converted from cN/tex unless the job unit is RKM, in which case the stored
        ' RKM column is used unconverted.
        dTenacity = CnTenacity(Udm_Tenacity.cNTex, objJob.MTENACITYUNIT, CDbl(row("BTENACITY_CNTEX")))
        If objJob.MTENACITYUNIT = Udm_Tenacity.rKM Then
            dTenacity = CDbl(row("BTENACITY_RKM"))
        End If

        Me.lblDashboard_1A.Text = Format(dPeakForce, "#0.00")
        Me.lblDashboard_2A.Text = Format(dMaxElong, "#0.00")
        Me.lblDashboard_3A.Text = Format(dTenacity, "#0.00")

        bResult = False

        ' In bobbin mode dMaxData sums results over the TestWithin tests of one bobbin, resets at
        ' the first and averages at the last. Peaks of 100, 110, 90 and 100 with TESTWITHIN 4 give
        ' one bar of 100. bResult is true only on that last test, so intermediate tests draw no
        ' bar.
        If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN = True Then

            If iCycleWithin = 1 Then
                dMaxData(0) = 0
                dMaxData(1) = 0
            End If

            dMaxData(0) += dMaxElong
            dMaxData(1) += dPeakForce

            If iCycleWithin = objJob.TESTWITHIN Then
                dMaxData(0) = dMaxData(0) / objJob.TESTWITHIN
                dMaxData(1) = dMaxData(1) / objJob.TESTWITHIN
                If dMaxData(0) < xBMin Then xBMin = dMaxData(0)
                If dMaxData(1) < yBMin Then yBMin = dMaxData(1)
                If dMaxData(0) > xBMax Then xBMax = dMaxData(0)
                If dMaxData(1) > yBMax Then yBMax = dMaxData(1)

                ' The bobbin number: iItem 8 with TESTWITHIN 4 gives x = 2.
                dAvgVal = iItem / objJob.TESTWITHIN
                ' In this mode ttX and ttY accumulate bobbin means, not individual tests.
                ttY += dMaxData(1)
                xf(0) = dAvgVal
                yf(0) = dMaxData(1)

                ttX += dMaxData(0)
                xe(0) = dAvgVal
                ye(0) = dMaxData(0)

                bResult = True
                objPoints1.AddItem(dAvgVal, dMaxData(1))
                objPoints2.AddItem(dAvgVal, dMaxData(0))
            End If
        Else

            ' Without grouping each test gets its own bar at x = iItem, and ttX and ttY sum
            ' per-test values.
            ttY += dPeakForce
            xf(0) = iItem
            yf(0) = dPeakForce

            ttX += dMaxElong
            xe(0) = iItem
            ye(0) = dMaxElong

            objPoints1.AddItem(iItem, dPeakForce)
            objPoints2.AddItem(iItem, dMaxElong)

            bResult = True
        End If

        If bResult = True Then

            Dim mgForce As GraphPane = Me.SideGraph1.GraphPane
            Dim BoxForce As BoxObj

            objLog.AddItem("Start force graph math")

            If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN = True Then
                ' ttY holds bobbin means and iItem/TESTWITHIN bobbins have been completed, hence
                ' this form. Means 100 and 120 after iItem 8 with TESTWITHIN 4 give 220/8*4 = 110.
                xAve1.Location.Y = ttY / iItem * objJob.TESTWITHIN
            Else
                xAve1.Location.Y = ttY / iItem
            End If

            ' Once more than G23ColumnsToShow items exist, the x axis scrolls to the latest ones:
            ' 20 columns at iItem 25 shows 5 to 26.
            If iItem > G23ColumnsToShow Then
                mgForce.XAxis.Scale.Min = iItem - G23ColumnsToShow
                mgForce.XAxis.Scale.Max = mgForce.XAxis.Scale.Min + G23ColumnsToShow + 1
            End If

            ' The box top is at the value and its height equals the value, so the bar reaches from
            ' 0 up to it. It is one x unit wide with a white border; the solid fill is replaced
            ' next by a gradient.
            BoxForce = New BoxObj(xf(0), yf(0), 1, yf(0), System.Drawing.Color.White, lBoxColor1)
            ' Axis-scale coordinates make the bar follow later axis changes such as the scrolling
            ' above.
            BoxForce.Location.CoordinateFrame = CoordType.AxisXYScale
            BoxForce.IsClippedToChartRect = True
            BoxForce.Fill = New Fill(lBoxColor1, lBoxColor2, lBoxColor1)

            mgForce.GraphObjList.Add(BoxForce)

            objLog.AddItem("Force graph plotted")
            mgForce = Nothing

            Dim mgElong As GraphPane = Me.SideGraph2.GraphPane
            Dim BoxElong As BoxObj

            objLog.AddItem("Start elong graph math")
            If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN = True Then
                xAve2.Location.Y = ttX / iItem * objJob.TESTWITHIN
            Else
                xAve2.Location.Y = ttX / iItem
            End If

            If iItem > G23ColumnsToShow Then
                mgElong.XAxis.Scale.Min = iItem - G23ColumnsToShow
                mgElong.XAxis.Scale.Max = mgElong.XAxis.Scale.Min + G23ColumnsToShow + 1
            End If

            BoxElong = New BoxObj(xe(0), ye(0), 1, ye(0), System.Drawing.Color.White, lBoxColor3)
            BoxElong.Location.CoordinateFrame = CoordType.AxisXYScale
            BoxElong.IsClippedToChartRect = True
            BoxElong.Fill = New Fill(lBoxColor3, lBoxColor4, lBoxColor3)

            mgElong.GraphObjList.Add(BoxElong)
            objLog.AddItem("Elong graph plotted")
            mgElong = Nothing

            SideGraph1.Invalidate()

            SideGraph2.Invalidate()

            Dim sAllText As String = ""

            ' Bobbin mode reports extremes of bobbin means; the other branch reports extremes of
            ' single-test peaks.
            If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN = True Then

                sAllText = sAllText & "Force (" & udmFDesc(ForceUnit) & ")     "
                sAllText = sAllText & "Max=" & Format(yBMax, "#0.00") & "     "
                sAllText = sAllText & "Mean=" & Format(ttY / iItem * objJob.TESTWITHIN, "#0.00") & "     "
                sAllText = sAllText & "Min=" & Format(yBMin, "#0.00")
                Me.lblgrh2.Text = sAllText

                sAllText = ""
                sAllText = sAllText & "Elongation (" & udmEDesc(ElongUnit) & ")     "
                sAllText = sAllText & "Max=" & Format(xBMax, "#0.00") & "     "
                sAllText = sAllText & "Mean=" & Format(ttX / iItem * objJob.TESTWITHIN, "#0.00") & "     "
                sAllText = sAllText & "Min=" & Format(xBMin, "#0.00")
                Me.lblgrh3.Text = sAllText

            Else
                sAllText = sAllText & "Force (" & udmFDesc(ForceUnit) & ")     "
                sAllText = sAllText & "Max=" & Format(XForceMax, "#0.00") & "     "
                sAllText = sAllText & "Mean=" & Format(ttY / iItem, "#0.00") & "     "
                sAllText = sAllText & "Min=" & Format(XForceMin, "#0.00")
                Me.lblgrh2.Text = sAllText

                sAllText = ""
                sAllText = sAllText & "Elongation (" & udmEDesc(ElongUnit) & ")     "
                sAllText = sAllText & "Max=" & Format(XElongMax, "#0.00") & "     "
                sAllText = sAllText & "Mean=" & Format(ttX / iItem, "#0.00") & "     "
                sAllText = sAllText & "Min=" & Format(XElongMin, "#0.00")
                Me.lblgrh3.Text = sAllText
            End If

        End If

        '   Paint gauss curves if needed
        Dim j1 As Integer
        Dim X1Sigma As Double
        Dim XAverage As Double
        Dim XMin As Double
        Dim XMax As Double
        Dim deltaSigma As Double
        Dim x As Double

        ' Distribution curves are rebuilt every gComputeCV items, or on every call in bobbin mode.
        If iItem Mod gComputeCV = 0 Or objJob.DISPLAY_SHOWGROUPPEDBYBOBIN = True Then

            X1Sigma = objPoints1.Deviazione_Standard()
            XAverage = objPoints1.YMedio()
            XMin = 0
            ' Autoscale fixes the range at 0 to twice the mean. Otherwise the configured scale is
            ' used if numeric, falling back to twice the mean.
            If (objJob.FECURVEAUTOSCALE) Then
                XMax = objPoints1.YMedio * 2
            Else
                If IsNumeric(objJob.FECURVEFORCESCALE) Then
                    XMax = CDbl(objJob.FECURVEFORCESCALE)
                Else
                    XMax = objPoints1.YMedio * 2
                End If
            End If

            ' 400 steps across the range give about 401 Gaussian sample points.
            deltaSigma = (XMax - XMin) / 400

            objPoints1.I_XULim = XMax

            IstoForceList.Clear()
            objPoints1.ComputeIstogramma(XMax)
            ' GetIstogItem must precede each read of IstogItemY, which holds the value for the
            ' selected bin; bins 0 to 50 are copied.
            For j1 = 0 To 50
                objPoints1.GetIstogItem(j1)
                IstoForceList.Add(j1, objPoints1.IstogItemY)
            Next

            GaussForceList.Clear()
            ' With zero deviation only one point is added, and the stored Gaussian range is left
            ' as it was.
            If X1Sigma = 0 Then
                GaussForceList.Add(XMin, objPoints1.Gaussiana(XMin))
            Else
                For x = XMin To XMax Step deltaSigma
                    GaussForceList.Add(x, objPoints1.Gaussiana(x))
                Next
                GaussForceXMin = 0
                GaussForceXMax = XMax
            End If

            X1Sigma = objPoints2.Deviazione_Standard()
            XAverage = objPoints2.YMedio()
            XMin = 0
            If (objJob.FECURVEAUTOSCALE) Then
                XMax = objPoints2.YMedio * 2
            Else
                If IsNumeric(objJob.FECURVEELONGATIONSCALE) Then
                    XMax = CDbl(objJob.FECURVEELONGATIONSCALE)
                Else
                    XMax = objPoints2.YMedio * 2
                End If
            End If
            deltaSigma = (XMax - XMin) / 400

            objPoints2.I_XULim = XMax

            IstoElongationList.Clear()
            objPoints2.ComputeIstogramma(XMax)
            For j1 = 0 To 50
                objPoints2.GetIstogItem(j1)
                IstoElongationList.Add(j1, objPoints2.IstogItemY)
            Next

            GaussElongationList.Clear()
            If X1Sigma = 0 Then
                GaussElongationList.Add(XMin, objPoints2.Gaussiana(XMin))
            Else
                For x = XMin To XMax Step deltaSigma
                    GaussElongationList.Add(x, objPoints2.Gaussiana(x))
                Next

                GaussElongXMin = 0
                GaussElongXMax = XMax
            End If
            ' Both distribution graphs are redrawn from the lists filled above.
            Paint_GForceGraph()
            Paint_GElongationGraph()
        End If

    End Sub
    ''' <summary>
    ''' Shows the test count, percent done and estimated time left. iItem must lie within the
    ''' progress bar's Minimum/Maximum, or setting Value throws. A remaining time of 125 s shows "2
    ''' min 5 sec"; exactly 60 s stays in seconds.
    ''' </summary>
    Private Sub UpdateProgressBar(ByVal iItem As Integer)
        pb_RunningTest.Value = iItem
        Dim Time As Double
        Dim sProgress As String
        sProgress = "Test " & iItem.ToString & "/" & pb_RunningTest.Maximum.ToString & " Total job " & Format(iItem / pb_RunningTest.Maximum * 100, "##0") & " %"
        sProgress = sProgress & "     "
        Time = TimeRemaining(iItem, pb_RunningTest.Maximum)
        If Time > 60 Then
            sProgress = sProgress & "Finished in >>> " & (CInt(Time) \ 60).ToString & " min " & (CInt(Time) Mod 60).ToString & " sec"
        Else
            sProgress = sProgress & "Finished in >>> " & CInt(Time).ToString & " sec"
        End If

        Me.lbl_currenttest.Text = sProgress
        Me.lbl_currenttest.Refresh()
    End Sub

    ''' <summary>
    ''' Keeps a running minimum, maximum and total per index. Extremes move only when exceeded, so
    ''' their starting values decide the first result; callers divide the total by a count
    ''' themselves.
    ''' </summary>
    Private Sub UpdateVal(ByVal iIndex As Integer, ByVal dVal As Double)

        If dVal < dMinVal(iIndex) Then dMinVal(iIndex) = dVal
        If dVal > dMaxVal(iIndex) Then dMaxVal(iIndex) = dVal

        dTotVal(iIndex) += dVal

    End Sub
End Class
