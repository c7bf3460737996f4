' Loads every test record of the current job from the Test table and decodes each stored
' force-elongation curve into plot points. It also builds per-bobbin averaged curves, the
' max-force and max-elongation series, and a limit colour for each test or bobbin.
' ComputeAllGraphs drives the whole process and fills shared form-level arrays and lists
' (PlotListArray, BobPlotListArray, the colour arrays, objPoints1 and objPoints2), passing each
' row to MoreData on the way. It then calls ComputeStatData for the grid's summary rows. When
' drawing is requested it also builds histogram and Gaussian series and calls the painting
' routines, including Paint_Maingraph, which draws either every test or the bobbin averages with
' limit bands. The averaging relies on rows arriving sorted by test number and then by position
' within the bobbin.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Math
Imports System.IO.Ports
Imports ZedGraph

Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the default ZedGraph context menu of this graph with a single "No Zoom" entry, so
    ''' the usual zoom and pan items are not offered.
    ''' </summary>
    Private Sub SideGraph4_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, _
                ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, _
                ByVal mousePt As System.Drawing.Point, _
                ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles SideGraph4.ContextMenuBuilder
        menuStrip.Items.Clear()
        menuStrip.Items.Add("No Zoom", Nothing, New EventHandler(AddressOf SideGraph4_NoZoom))
    End Sub

    ''' <summary>
    ''' Rebuilds every curve and statistic for objJob from the database; with bDrawGraphs False it
    ''' stops after the grid statistics and paints nothing.
    ''' </summary>
    Private Sub ComputeAllGraphs(ByVal bDrawGraphs As Boolean)
        Dim objReader As SqlDataAdapter
        Dim i As Integer
        Dim iRowsNum, iColumnsNum As Integer
        Dim iMaxColumn As Integer = 1
        Dim avgC, avgF As Double
        Dim dat() As Byte
        Dim mDat0, mDat1, iDat, iJobId As Integer
        Dim Times As Double

        ElongUnit = objJob.MELONGATIONUNIT
        ForceUnit = objJob.MFORCEUNIT
        PreTensionUnit = objJob.MPRETENSIONUNIT
        TenacityUnit = objJob.MTENACITYUNIT

        If bDrawGraphs = True Then
            PrepareGraph()
        End If

        InitgVal()
        SinglePointList.Clear()
        AvgSinglePointList.Clear()
        objPoints1.Initialize()
        objPoints2.Initialize()

        iJobId = objJob.IDJOB
        iRowsNum = objJob.TESTNUM
        iColumnsNum = objJob.TESTWITHIN
        Dim iColumn As Integer
        Dim jJob, i1 As Integer
        ' These arrays are indexed by bobbin number (the row's TESTNUM) and sample column, and
        ' collect per-column force sums, counts and the last X so a bobbin's tests can be averaged
        ' into one curve. They are held as Object, so an untouched cell starts as Nothing.
        Dim gX(iRowsNum, 1) As Object
        Dim gY(iRowsNum, 1) As Object
        Dim iCounter(iRowsNum, 1) As Object

        ' Leaves before the cursor changes and before any query, so a job with no bobbins or no
        ' tests per bobbin computes nothing.
        If iRowsNum = 0 Or iColumnsNum = 0 Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' Indexes run from 1, so the upper bound equals the total test count; e.g. 4 bobbins of 3
        ' tests give bound 12 and slot 0 stays unused.
        ReDim PlotListArray(objJob.TESTNUM * objJob.TESTWITHIN)
        ReDim BobPlotListArray(objJob.TESTNUM)
        ReDim xColorM(objJob.TESTNUM * objJob.TESTWITHIN)
        ' The grouped view colours one entry per bobbin, the single-test view one per test.
        If bGraphGroupped Then
            ReDim xColorE1(objJob.TESTNUM)
            ReDim xColorE2(objJob.TESTNUM)
            ReDim xColorF1(objJob.TESTNUM)
            ReDim xColorF2(objJob.TESTNUM)
        Else
            ReDim xColorE1(objJob.TESTNUM * objJob.TESTWITHIN)
            ReDim xColorE2(objJob.TESTNUM * objJob.TESTWITHIN)
            ReDim xColorF1(objJob.TESTNUM * objJob.TESTWITHIN)
            ReDim xColorF2(objJob.TESTNUM * objJob.TESTWITHIN)
        End If

        For jJob = 0 To xColorE1.Length - 1
            xColorE1(jJob) = Color.Blue
            xColorE2(jJob) = Color.Cyan
            xColorF1(jJob) = Color.Blue
            xColorF2(jJob) = Color.Cyan
        Next jJob

        ElongUnit = objJob.MELONGATIONUNIT
        ForceUnit = objJob.MFORCEUNIT
        PreTensionUnit = objJob.MPRETENSIONUNIT
        TenacityUnit = objJob.MTENACITYUNIT

        GridSetup(bGridGroupped)

        XLimitMin = 0
        XLimitMax = 0
        YLimitMin = 0
        YLimitMax = 0

        'Condizioni della tabella FENEW
        If IsNumeric(objJob.ELONGATIONLIMITMIN) Then
            ' Elongation limits for units 0 and 1 are used as they stand; other units treat the
            ' stored value as a percentage of INITIALLENGTH, e.g. length 500 and limit 10 give 50.
            If objJob.MELONGATIONUNIT = 0 Or _
                objJob.MELONGATIONUNIT = 1 Then
                XLimitMin = CDbl(objJob.ELONGATIONLIMITMIN)
            Else
                XLimitMin = objJob.INITIALLENGTH * CDbl(objJob.ELONGATIONLIMITMIN) / 100
            End If
        End If

        If IsNumeric(objJob.ELONGATIONLIMITMAX) Then
            If objJob.MELONGATIONUNIT = 0 Or _
                objJob.MELONGATIONUNIT = 1 Then
                XLimitMax = CDbl(objJob.ELONGATIONLIMITMAX)
            Else
                XLimitMax = objJob.INITIALLENGTH * CDbl(objJob.ELONGATIONLIMITMAX) / 100
            End If
        End If

        If IsNumeric(objJob.FORCELIMITMIN) Then
            ' Force limits are stored in grams-force and converted into the job's force unit, so
            ' they compare directly with the converted test forces.
            YLimitMin = TensoModule.CnForce( _
                            Udm_Force.gf, _
                            objJob.MFORCEUNIT, _
                            CDbl(objJob.FORCELIMITMIN))
        End If

        If IsNumeric(objJob.FORCELIMITMAX) Then
            YLimitMax = TensoModule.CnForce( _
                            Udm_Force.gf, _
                            objJob.MFORCEUNIT, _
                            CDbl(objJob.FORCELIMITMAX))
        End If

        lbJobOnWork.Text = ObjGlobalization.GetMessage("JobDesc", _
                        objJob.IDJOB.ToString() & " (" & objJob.ARTICLE.Trim & ")")
        cmdJob5.Tag = objJob.IDJOB.ToString
        Dim myTable As New DataTable
        Dim objCommand As New SqlCommand( _
                    "SELECT * FROM Test WHERE IdJob=@IdJob ORDER BY TestNum,TestWithin", MainConnection)
        objCommand.Parameters.AddWithValue("@IdJob", objJob.IDJOB)
        objReader = New SqlDataAdapter(objCommand)
        ' FillSchema first gives the table the source column types and keys before the rows are
        ' loaded.
        objReader.FillSchema(myTable, SchemaType.Source)
        objReader.Fill(myTable)

        Dim k As Integer
        Dim X, Y, Elongation, Force, Times1, sumC As Double
        Dim ft, i2 As Integer
        Dim r As DataRow

        ft = 0
        mDat0 = 0
        k = 0
        avgC = 0
        avgF = 0

        ' Rows come ordered by TestNum then TestWithin, so k counts tests 1, 2, 3 across the whole
        ' job and each bobbin's tests arrive together, ending with the one whose TESTWITHIN equals
        ' the job's tests per bobbin.
        For Each r In myTable.Rows
            ft = r("TESTNUM")
            mDat0 = r("TESTWITHIN")
            k += 1
            ' FECURVE as read here: byte 0 is a force multiplier, bytes 1 to 4 give Times and byte
            ' 5 the elongation step, both scaled by 0.00125, and from byte 6 on each pair of bytes
            ' is one force sample.
            dat = r("FECURVE")
            mDat1 = dat.Length() - 1
            iDat = ConvertToInt(dat(0), 0, 0, 0)
            Times = 0.00125 * ConvertToInt(dat(1), dat(2), dat(3), dat(4))
            Times1 = ConvertToInt(dat(5), 0, 0, 0) * 0.00125
            sumC = 0 : X = 0
            Y = 0 : Elongation = 0

            If objJob.MELONGATIONUNIT = 0 Or _
                objJob.MELONGATIONUNIT = 1 Then
                Elongation = CDbl(r("BELONGATION_PERCENT"))
            Else
                Elongation = CnElongation(Udm_Elongation.mm, _
                    objJob.MELONGATIONUNIT, _
                    CDbl(r("BELONGATION_MM")), 0)
            End If
            Force = CnForce(Udm_Force.gf, _
                    objJob.MFORCEUNIT, _
                    CDbl(r("BFORCE_GF")))

            xColorM(k) = Color.Blue
            ' The last test of the job is drawn cyan and all others blue, unless a limit turns
            ' them red.
            If k = objJob.TESTNUM * objJob.TESTWITHIN Then
                xColorM(k) = Color.Cyan
            End If

            If objJob.DISPLAY_LIMITVALUESFORCE Then
                If Force < YLimitMin Or Force > YLimitMax Then
                    xColorM(k) = Color.Red
                    ' Per-test bar colours change here only when the display isn't grouped by
                    ' bobbin.
                    If Not objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
                        xColorF1(k) = Color.Red
                        xColorF2(k) = Color.Yellow
                    End If
                End If
            End If

            If objJob.DISPLAY_LIMITVALUESELONGATION Then
                If Elongation < XLimitMin Or _
                        Elongation > XLimitMax Then
                    xColorM(k) = Color.Red
                    If Not objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
                        xColorE1(k) = Color.Red
                        xColorE2(k) = Color.Yellow
                    End If
                End If
            End If

            Dim myList As New PointPairList
            myList.Clear()

            ' Estimates the sample count in order to widen the averaging arrays; e.g. a 16-byte
            ' curve gives mDat1 15 and (9/2)+1 = 5.5, stored as 6, against the 5 pairs the loop
            ' reads. ReDim Preserve may only change the last dimension, which is the one grown
            ' here.
            iColumn = (((mDat1 - 5) - 1) / 2) + 1
            If iColumn > iMaxColumn Then
                iMaxColumn = iColumn
                ReDim Preserve gY(objJob.TESTNUM, iMaxColumn + 1), _
                            gX(objJob.TESTNUM, iMaxColumn + 1), _
                            iCounter(objJob.TESTNUM, iMaxColumn + 1)
            End If

            iColumn = 0
            ' Step 2 walks the sample pairs, and ending at mDat1 - 1 keeps dat(i + 1) inside the
            ' array. X advances by the fixed step Times1 per sample, and Y is the multiplier times
            ' the pair's value.
            For i = 6 To mDat1 - 1 Step 2
                sumC += Times1
                X = CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, sumC, Times)

                Y = iDat * ConvertToInt(dat(i), dat(i + 1), 0, 0)
                Y = CnForce(Udm_Force.gf, objJob.MFORCEUNIT, Y)

                myList.Add(X, Y)
                iColumn += 1
                ' Columns are 1-based; counts and force sums add up across the bobbin's tests,
                ' while X keeps the last test's value for that column.
                iCounter(ft, iColumn) += 1
                gY(ft, iColumn) += Y
                gX(ft, iColumn) = X
            Next
            PlotListArray(k) = myList
            ' SinglePointList gets the row's stored elongation and force columns, not values taken
            ' from the decoded curve.
            SinglePointList.Add(Elongation, Force, 5)
            ' In the single-test view each test is one bar at position k; the grouped view adds
            ' bobbin averages further down instead.
            If Not bGraphGroupped Then
                MaxForceList.Add(k, Force)
                MaxElongationList.Add(k, Elongation)
                objPoints1.AddItem(k, Force)
                objPoints2.AddItem(k, Elongation)
            End If
            ' Case iColumnsNum is tested before Case 1, so the last test of a bobbin closes the
            ' average even when it is also the first.
            Select Case mDat0
                Case iColumnsNum
                    ' With one test per bobbin the last sample is also the first, so the sums
                    ' restart here.
                    If mDat0 = 1 Then
                        avgC = 0
                        avgF = 0
                    End If
                    avgC += Elongation
                    avgF += Force
                    ' Dividing the running sums by tests per bobbin gives the bobbin average; e.g.
                    ' forces 100, 110 and 120 with 3 tests give avgF 110.
                    avgC /= iColumnsNum
                    avgF /= iColumnsNum
                    AvgSinglePointList.Add(avgC, avgF)
                    If bGraphGroupped Then
                        ' At this point k is a multiple of iColumnsNum, so k / iColumnsNum is the
                        ' bobbin number; e.g. k 6 with 3 tests per bobbin gives bobbin 2.
                        i2 = k / iColumnsNum
                        If objJob.DISPLAY_LIMITVALUESFORCE Then
                            If avgF < YLimitMin Or avgF > YLimitMax Then
                                xColorF1(i2) = Color.Red
                                xColorF2(i2) = Color.Yellow
                            End If
                        End If
                        If objJob.DISPLAY_LIMITVALUESELONGATION Then
                            If avgC < XLimitMin Or avgC > XLimitMax Then
                                xColorE1(i2) = Color.Red
                                xColorE2(i2) = Color.Yellow
                            End If
                        End If
                        MaxForceList.Add(i2, avgF)
                        MaxElongationList.Add(i2, avgC)
                        objPoints1.AddItem(i2, avgF)
                        objPoints2.AddItem(i2, avgC)
                    End If
                Case 1
                    avgC = Elongation
                    avgF = Force
                Case Else
                    avgC += Elongation
                    avgF += Force
            End Select

            ' After a bobbin's last test, each column's summed force is divided by the number of
            ' tests that reached it. Column 0 is never filled, so the counter test skips it.
            If mDat0 = objJob.TESTWITHIN Then
                Dim myList2 As New PointPairList
                myList2.Clear()
                For i1 = 0 To iMaxColumn
                    If iCounter(ft, i1) > 0 Then
                        If iCounter(ft, i1) = 1 Then
                            myList2.Add(gX(ft, i1), gY(ft, i1))

                        Else
                            myList2.Add(gX(ft, i1), gY(ft, i1) / iCounter(ft, i1))
                        End If

                    End If
                Next
                BobPlotListArray(ft) = myList2

                ' ReDim without Preserve clears the arrays, so the next bobbin starts with empty
                ' sums and counts.
                iMaxColumn = 1
                ReDim gY(objJob.TESTNUM, iMaxColumn), gX(objJob.TESTNUM, iMaxColumn), iCounter(objJob.TESTNUM, iMaxColumn)
            End If

            ' Each row and its running index k also go to MoreData, together with the grid
            ' grouping setting.
            MoreData(r, k, bGridGroupped, False)

        Next r

        ComputeStatData()

        ' Without drawing, the cursor is restored here, because the reset at the end of the method
        ' is skipped.
        If bDrawGraphs = False Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim Csv3, Med3, VMin3, VMax3, passo3, dX As Double
        Csv3 = objPoints1.Deviazione_Standard
        Med3 = objPoints1.YMedio
        VMin3 = 0
        ' The histogram and Gaussian range runs from 0 to twice the mean maximum force, unless
        ' autoscale is off and a numeric force scale is set; e.g. mean 250 gives 500.
        If objJob.FECURVEAUTOSCALE Then
            VMax3 = objPoints1.YMedio() * 2
        Else
            If IsNumeric(objJob.FECURVEFORCESCALE) Then
                VMax3 = objJob.FECURVEFORCESCALE
            Else
                VMax3 = objPoints1.YMedio() * 2
            End If
        End If
        ' 400 steps give the Gaussian curve 401 points from 0 to VMax3.
        passo3 = (VMax3 - VMin3) / 400
        objPoints1.I_XULim = VMax3
        IstoForceList.Clear()
        objPoints1.ComputeIstogramma(VMax3)

        ' Reads the 51 histogram bins (0 to 50) filled by ComputeIstogramma.
        For i = 0 To 50
            objPoints1.GetIstogItem(i)
            IstoForceList.Add(i, objPoints1.IstogItemY)
        Next

        GaussForceList.Clear()
        ' With zero standard deviation only one Gaussian point at VMin3 is added, and
        ' GaussForceXMin and GaussForceXMax keep their previous values.
        If Csv3 = 0 Then
            GaussForceList.Add(VMin3, objPoints1.Gaussiana(VMin3))
        Else
            For dX = VMin3 To VMax3 Step passo3
                GaussForceList.Add(dX, objPoints1.Gaussiana(dX))
            Next
            GaussForceXMin = 0
            GaussForceXMax = VMax3
        End If

        ' Repeats the force steps for the elongation statistics held in objPoints2.
        Csv3 = objPoints2.Deviazione_Standard
        Med3 = objPoints2.YMedio
        VMin3 = 0
        If objJob.FECURVEAUTOSCALE Then
            VMax3 = objPoints2.YMedio() * 2
        Else
            If IsNumeric(objJob.FECURVEELONGATIONSCALE) Then
                VMax3 = objJob.FECURVEELONGATIONSCALE
            Else
                VMax3 = objPoints2.YMedio() * 2
            End If
        End If
        passo3 = (VMax3 - VMin3) / 400
        objPoints2.I_XULim = VMax3
        IstoElongationList.Clear()
        objPoints2.ComputeIstogramma(VMax3)

        For i = 0 To 50
            objPoints2.GetIstogItem(i)
            IstoElongationList.Add(i, objPoints2.IstogItemY)
        Next

        GaussElongationList.Clear()
        If Csv3 = 0 Then
            GaussElongationList.Add(VMin3, objPoints2.Gaussiana(VMin3))
        Else
            For dX = VMin3 To VMax3 Step passo3
                GaussElongationList.Add(dX, objPoints2.Gaussiana(dX))
            Next
            GaussElongXMin = 0
            GaussElongXMax = VMax3
        End If
        Paint_Maingraph(bGraphGroupped)
        Paint_Forcegraph()
        Paint_Elongationgraph()
        Paint_GForceGraph()
        Paint_GElongationGraph()

        ' The graphs are enabled only after all series are painted.
        MainGraph.Enabled = True
        SideGraph1.Enabled = True
        SideGraph2.Enabled = True
        SideGraph3.Enabled = True
        SideGraph4.Enabled = True

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For each grid column, computes the min, mean, max, coefficient of variation and 95% and 99%
    ''' confidence half-widths over the absolute values of its rows.
    ''' </summary>
    Private Sub ComputeStatData()
        Dim i, j As Integer
        Dim x As Double
        Dim Minimo, Massimo As Double
        Dim Sommatoria, Media, Sommatoria2, CS, CV, SS, A95, A99 As Double

        For j = 1 To iColumnsCount
            Minimo = Double.MaxValue
            Massimo = Double.MinValue
            Sommatoria = 0
            Sommatoria2 = 0
            SS = 0
            For i = 1 To iRowsCount
                x = Abs(CDbl(GridValues(i, j)))
                Sommatoria += x
                Sommatoria2 += x * x
                If x < Minimo Then Minimo = x
                If x > Massimo Then Massimo = x
            Next
            Media = Sommatoria / iRowsCount

            For i = 1 To iRowsCount
                x = Abs(CDbl(GridValues(i, j)))
                SS += (x - Media) ^ 2
            Next

            ' CS is the population standard deviation taken from the running sums, while CV uses
            ' the sample deviation (n - 1) and is 0 for a zero mean or a single row. E.g. for
            ' values 2 and 4: mean 3, CS 1, CV = sqrt(2/1)/3*100 ≈ 47.14.
            CS = Math.Sqrt(iRowsCount * Sommatoria2 - Sommatoria * Sommatoria) / iRowsCount
            If Media = 0 Or iRowsCount = 1 Then
                CV = 0
            Else
                CV = (Math.Sqrt(SS / (iRowsCount - 1))) / Media * 100
            End If
            ' SS is reused as the standard error CS/sqrt(n); times the normal quantiles 1.96 and
            ' 2.58 it gives the half-widths, e.g. CS 1 with n 2 gives 0.707, A95 ≈ 1.386 and A99 ≈
            ' 1.824.
            SS = CS / Math.Sqrt(iRowsCount)
            A95 = SS * 1.96
            A99 = SS * 2.58

            ' Each statistic row is written only when its row index is positive, formatted with
            ' that column's picture string.
            If iMinRow > 0 Then StatValues(iMinRow, j) = Format(Minimo, sPicture(j))
            If iAvgRow > 0 Then StatValues(iAvgRow, j) = Format(Media, sPicture(j))
            If iMaxRow > 0 Then StatValues(iMaxRow, j) = Format(Massimo, sPicture(j))
            If iCvRow > 0 Then StatValues(iCvRow, j) = Format(CV, sPicture(j))
            If iQ95Row > 0 Then StatValues(iQ95Row, j) = Format(A95, sPicture(j))
            If iQ99Row > 0 Then StatValues(iQ99Row, j) = Format(A99, sPicture(j))
        Next
    End Sub

    ''' <summary>
    ''' The colour of bobbin i in the grouped view: red when its averages break a limit, cyan for
    ''' the last bobbin and blue otherwise, as xColorM does for single tests.
    ''' </summary>
    Private Function BobbinColor(ByVal i As Integer) As Color
        If xColorF1(i) = Color.Red Or xColorE1(i) = Color.Red Then Return Color.Red
        ' BobPlotListArray has upper bound TESTNUM, so Count - 1 is the index of the last bobbin.
        If i = BobPlotListArray.Count - 1 Then Return Color.Cyan
        Return Color.Blue
    End Function

    ''' <summary>
    ''' Draws every test curve, or with bAverage one averaged curve per bobbin, and then overlays
    ''' the force and elongation limit bands.
    ''' </summary>
    Private Sub Paint_Maingraph(ByVal bAverage As Boolean)
        Dim myPane As GraphPane
        Dim myCurve, myCurve1 As LineItem
        Dim i, p As Integer
        Dim myColor As Color = Color.Black
        Dim myPoints, myPoints1 As PointPairList

        myPane = MainGraph.GraphPane
        myPane.CurveList.Clear()
        myPane.GraphObjList.Clear()

        If ElongUnit = Udm_Elongation.perc Or ElongUnit = Udm_Elongation.perc1 Then
            myPane.XAxis.Title.Text = "%"
        Else
            myPane.XAxis.Title.Text = udmEDesc(ElongUnit)
        End If

        myPane.YAxis.Title.Text = udmFDesc(ForceUnit)

        If bAverage Then
            ' The loops start at 1 because slot 0 of both arrays is never filled.
            For i = 1 To BobPlotListArray.Count - 1
                myPoints = New PointPairList
                myPoints.Clear()
                myPoints = BobPlotListArray(i)
                myCurve = myPane.AddCurve(String.Empty, _
                    myPoints, _
                    BobbinColor(i), _
                    SymbolType.Default)
            Next
        Else
            For p = 1 To PlotListArray.Count - 1
                myPoints1 = New PointPairList
                myPoints1.Clear()
                myPoints1 = PlotListArray(p)
                myCurve1 = myPane.AddCurve(String.Empty, _
                    myPoints1, _
                    xColorM(p), _
                    SymbolType.Default)
            Next
        End If

        ' AxisChange recalculates the scales from the new curves, and the limit capture and band
        ' sizes below read those scales.
        MainGraph.AxisChange()
        MainGraph.Invalidate()

        ' xLimits(4) works as a flag, so the first automatic axis range is stored only once,
        ' rounded to integers by CInt.
        If xLimits(4) = 0 Then
            xLimits(0) = CInt(myPane.XAxis.Scale.Min)
            xLimits(1) = CInt(myPane.XAxis.Scale.Max)
            xLimits(2) = CInt(myPane.YAxis.Scale.Min)
            xLimits(3) = CInt(myPane.YAxis.Scale.Max)
            xLimits(4) = 1
        End If

        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            ' The box is removed before being added again, so repeated paints keep a single copy.
            MainGraph.GraphPane.GraphObjList.Remove(Box1)
            MainGraph.Invalidate()
            MainGraph.Refresh()
            ' The force band starts at minus XMax and is 3 XMax wide, so it spans the whole
            ' visible X range; its top is YLimitMax and its height reaches down to YLimitMin.
            Box1.Location.X = -myPane.XAxis.Scale.Max
            Box1.Location.Y = YLimitMax
            Box1.Location.Width = myPane.XAxis.Scale.Max * 3
            Box1.Location.Height = YLimitMax - YLimitMin
            MainGraph.GraphPane.GraphObjList.Add(Box1)
            MainGraph.Invalidate()
            MainGraph.Refresh()
        End If

        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            MainGraph.GraphPane.GraphObjList.Remove(Box2)
            MainGraph.Invalidate()
            MainGraph.Refresh()
            ' The elongation band covers XLimitMin to XLimitMax and runs from 2 YMax down to minus
            ' YMax, so it spans the whole visible Y range.
            Box2.Location.X = XLimitMin
            Box2.Location.Y = myPane.YAxis.Scale.Max * 2
            Box2.Location.Width = XLimitMax - XLimitMin
            Box2.Location.Height = myPane.YAxis.Scale.Max * 3
            MainGraph.GraphPane.GraphObjList.Add(Box2)
            MainGraph.Invalidate()
            MainGraph.Refresh()
        End If

    End Sub

End Class
