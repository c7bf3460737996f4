' Draws the test-result charts and grid on this form with ZedGraph. There is a main scatter of
' single or per-bobbin average points, two bar charts of force and elongation per item, and two
' histograms with a fitted curve. Each paint routine clears and rebuilds its pane from form-level
' data. It sets the axes, then calls AxisChange and Invalidate so the control redraws. The limit
' boxes Box1–Box4 are shared with the zoom and resize handlers, which take each box out and put it
' back only while its job display flag is set. A few control helpers and a fixed nine-column grid
' drawing finish the file.
Imports ZedGraph
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With bAverage True it plots AvgSinglePointList coloured by bobbin; otherwise it plots
    ''' SinglePointList with the xColorM colours. Both colour arrays are read from index 1 up to the
    ''' list count.
    ''' </summary>
    Private Sub Paint_Pointgraph(ByVal bAverage As Boolean)
        Dim bColor As Color
        With MainGraph.GraphPane
            bColor = Color.Black
            ' Both lists are emptied, so curves and limit boxes from an earlier call never pile
            ' up; only the boxes whose flags are set are added back below.
            .CurveList.Clear()
            .GraphObjList.Clear()
            If ElongUnit = Udm_Elongation.perc Or ElongUnit = Udm_Elongation.perc1 Then
                .XAxis.Title.Text = "%"
            Else
                .XAxis.Title.Text = udmEDesc(ElongUnit)
            End If
            .YAxis.Title.Text = udmFDesc(ForceUnit)
            ' The saved xLimits are applied only when the user has not zoomed, so a repaint keeps
            ' the current zoom window; xLimits(0..3) are X min, X max, Y min, Y max.
            If MainGraph.GraphPane.IsZoomed = False Then
                MainGraph.GraphPane.XAxis.Scale.Min = xLimits(0)
                MainGraph.GraphPane.XAxis.Scale.Max = xLimits(1)
                MainGraph.GraphPane.YAxis.Scale.Min = xLimits(2)
                MainGraph.GraphPane.YAxis.Scale.Max = xLimits(3)
            End If
            Dim pPointList As PointPairList
            Dim pcurve As LineItem
            If bAverage = True Then
                Dim N As Integer
                For N = 0 To AvgSinglePointList.Count - 1
                    ' Each point is a bobbin's average and gets its own curve so that it can take
                    ' its bobbin's colour; bobbins are numbered from 1.
                    pPointList = New PointPairList
                    pPointList.Clear()
                    pPointList.Add(AvgSinglePointList(N))
                    pcurve = .AddCurve("", pPointList, BobbinColor(N + 1), SymbolType.Triangle)
                    pcurve.Symbol.Fill = New Fill(Color.Blue, BobbinColor(N + 1), Color.Blue)
                Next N
            Else
                Dim N As Integer
                For N = 0 To SinglePointList.Count - 1
                    pPointList = New PointPairList
                    pPointList.Clear()
                    pPointList.Add(SinglePointList(N))
                    ' Each single point is its own curve, so each can carry its own xColorM
                    ' colour; point N takes colour N+1.
                    pcurve = .AddCurve("", pPointList, xColorM(N + 1), SymbolType.Triangle)
                    pcurve.Symbol.Fill = New Fill(xColorM(N + 1), Color.Cyan, xColorM(N + 1))
                Next N
            End If

            ' AxisChange runs before the limit boxes are placed, because their sizes are read from
            ' the X and Y scale maximums set above.
            MainGraph.AxisChange()
            MainGraph.Invalidate()

            If objJob.DISPLAY_LIMITVALUESFORCE = True Then
                MainGraph.GraphPane.GraphObjList.Remove(Box1)
                MainGraph.Invalidate()
                MainGraph.Refresh()
                ' The force band spans the X range from -Max to 2·Max, wide enough to cross the
                ' plot, e.g. Max=10 gives X=-10, width 30. Vertically it runs from YLimitMax down
                ' by YLimitMax-YLimitMin to YLimitMin.
                Box1.Location.X = -(.XAxis.Scale.Max)
                Box1.Location.Y = YLimitMax
                Box1.Location.Width = .XAxis.Scale.Max * 3.0F
                Box1.Location.Height = YLimitMax - YLimitMin
                MainGraph.GraphPane.GraphObjList.Add(Box1)
                MainGraph.Invalidate()
                MainGraph.Refresh()
            End If

            If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
                MainGraph.GraphPane.GraphObjList.Remove(Box2)
                MainGraph.Invalidate()
                MainGraph.Refresh()
                ' The elongation band is the vertical strip XLimitMin..XLimitMax. Its top at
                ' 2·YMax with height 3·YMax reaches down to -YMax, e.g. YMax=100 covers 200 down
                ' to -100.
                Box2.Location.X = XLimitMin
                Box2.Location.Y = 2 * .YAxis.Scale.Max
                Box2.Location.Width = XLimitMax - XLimitMin
                Box2.Location.Height = 3 * .YAxis.Scale.Max
                MainGraph.GraphPane.GraphObjList.Add(Box2)
                MainGraph.Invalidate()
                MainGraph.Refresh()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Builds one bar per item of objPoints1 as a BoxObj rather than a bar curve, so that bar N can
    ''' take its own xColorF1(N)/xColorF2(N) gradient.
    ''' </summary>
    Private Sub Paint_Forcegraph()
        Dim GraphBackColor As Color = Color.Blue
        Dim BarObject1 As BoxObj

        Dim N As Integer
        With SideGraph1.GraphPane
            .CurveList.Clear()
            .GraphObjList.Clear()

            For N = 1 To (objPoints1.Count)
                ' GetItem loads item N into CurrentItem, which the next line reads; items are
                ' addressed from 1 to Count.
                objPoints1.GetItem(N)
                GraphBackColor = Color.Blue

                ' The box is centred on the item's X and is one unit wide. Its top is at Y and its
                ' height is Y, so it reaches down to 0; e.g. X=3, Y=12 covers 2.5..3.5 by 0..12.
                BarObject1 = New ZedGraph.BoxObj(objPoints1.CurrentItem.X - 0.5, objPoints1.CurrentItem.Y, 1.0F, objPoints1.CurrentItem.Y, Color.White, xColorF1(N))
                ' AxisXYScale makes the box coordinates above be read as axis values rather than
                ' pane fractions.
                BarObject1.Location.CoordinateFrame = CoordType.AxisXYScale
                BarObject1.IsClippedToChartRect = True
                BarObject1.Fill = New Fill(xColorF1(N), xColorF2(N), xColorF1(N))
                BarObject1.ZOrder = ZOrder.E_BehindCurves
                .GraphObjList.Add(BarObject1)
            Next N

            ' A red line at the mean, drawn from the left edge of bar 1 (0.5) to the right edge of
            ' the last bar (Count+0.5).
            Dim myLineObj As New LineObj(Color.Red, 0.5, objPoints1.YMedio(), objPoints1.Count() + 0.5, objPoints1.YMedio())
            myLineObj.ZOrder = ZOrder.A_InFront
            myLineObj.IsClippedToChartRect = True
            .GraphObjList.Add(myLineObj)

            .XAxis.Scale.MajorStep = 1
            ' The window shows the latest G23ColumnsToShow items, clamped at 0. The max is always
            ' min+101, e.g. Count=150, G23ColumnsToShow=100 gives 50..151.
            .XAxis.Scale.Min = objPoints1.Count() - G23ColumnsToShow
            If (.XAxis.Scale.Min < 0) Then
                .XAxis.Scale.Min = 0
            End If
            .XAxis.Scale.Max = (.XAxis.Scale.Min) + 100 + 1.0F
            .YAxis.Scale.Min = 0
            ' A 20% margin above the tallest bar keeps it clear of the top edge.
            .YAxis.Scale.Max = objPoints1.YMax * 1.2
        End With
        SideGraph1.AxisChange()
        SideGraph1.Invalidate()

        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            SideGraph1.GraphPane.GraphObjList.Remove(Box3)
            SideGraph1.Invalidate()
            SideGraph1.Refresh()
            ' The band spans -ScrollMaxX to 2·ScrollMaxX horizontally and the force limits
            ' vertically, as with Box1 on the main graph.
            Box3.Location.X = -SideGraph1.ScrollMaxX
            Box3.Location.Y = YLimitMax
            Box3.Location.Width = SideGraph1.ScrollMaxX * 3.0F
            Box3.Location.Height = YLimitMax - YLimitMin
            SideGraph1.GraphPane.GraphObjList.Add(Box3)
            SideGraph1.Invalidate()
            SideGraph1.Refresh()
        End If

        Dim sCaption As String
        sCaption = ""

        ' The caption reads the unit, max, mean, min and CV% from objPoints1, each with two
        ' decimals.
        sCaption = sCaption & "Force" & " (" & udmFDesc(ForceUnit) & ")     "
        sCaption = sCaption & "Max=" & Format(objPoints1.YMax(), "#0.00") & "     "
        sCaption = sCaption & "Mean=" & Format(objPoints1.YMedio(), "#0.00") & "     "
        sCaption = sCaption & "Min=" & Format(objPoints1.YMin(), "#0.00") & "     "
        sCaption = sCaption & "CV%=" & Format(objPoints1.CV(), "#0.00") & "%"
        lblgrh2.Text = sCaption
    End Sub

    ''' <summary>
    ''' Same construction as Paint_Forcegraph, but it draws objPoints2 with the xColorE colours on
    ''' SideGraph2 and writes its caption to lblgrh3.
    ''' </summary>
    Private Sub Paint_Elongationgraph()
        Dim GraphBackColor As Color = Color.Blue
        Dim BarObject As BoxObj
        Dim N As Integer
        With SideGraph2.GraphPane
            .CurveList.Clear()
            .GraphObjList.Clear()
            For N = 1 To (objPoints2.Count)
                objPoints2.GetItem(N)
                GraphBackColor = Color.Blue
                BarObject = New ZedGraph.BoxObj(objPoints2.CurrentItem.X - 0.5, objPoints2.CurrentItem.Y, 1.0F, objPoints2.CurrentItem.Y, Color.White, xColorE1(N))
                BarObject.Location.CoordinateFrame = CoordType.AxisXYScale
                BarObject.IsClippedToChartRect = True
                BarObject.Fill = New Fill(xColorE1(N), xColorE2(N), xColorE1(N))
                BarObject.ZOrder = ZOrder.E_BehindCurves
                .GraphObjList.Add(BarObject)
            Next N
            Dim myLineObj As New LineObj(Color.Red, 0.5, objPoints2.YMedio(), objPoints2.Count() + 0.5, objPoints2.YMedio())
            myLineObj.ZOrder = ZOrder.A_InFront
            myLineObj.IsClippedToChartRect = True
            .GraphObjList.Add(myLineObj)
            .XAxis.Scale.MajorStep = 1
            .XAxis.Scale.Min = objPoints2.Count() - G23ColumnsToShow
            If (.XAxis.Scale.Min < 0) Then
                .XAxis.Scale.Min = 0
            End If
            .XAxis.Scale.Max = (.XAxis.Scale.Min) + 100 + 1.0F
            .YAxis.Scale.Min = 0
            .YAxis.Scale.Max = objPoints2.YMax * 1.2
        End With
        SideGraph2.AxisChange()
        SideGraph2.Invalidate()
        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            SideGraph2.GraphPane.GraphObjList.Remove(Box4)
            SideGraph2.Invalidate()
            SideGraph2.Refresh()
            Box4.Location.X = -SideGraph2.ScrollMaxX
            ' Elongation is on this graph's Y axis, so the band uses the elongation limits
            ' XLimitMax/XLimitMin vertically.
            Box4.Location.Y = XLimitMax
            Box4.Location.Width = SideGraph2.ScrollMaxX * 3.0F
            Box4.Location.Height = XLimitMax - XLimitMin
            SideGraph2.GraphPane.GraphObjList.Add(Box4)
            SideGraph2.Invalidate()
            SideGraph2.Refresh()
        End If

        Dim sCaption As String
        sCaption = ""

        sCaption = sCaption & "Elongation" & " (" & udmEDesc(ElongUnit) & ")     "
        sCaption = sCaption & "Max=" & Format(objPoints2.YMax(), "#0.00") & "     "
        sCaption = sCaption & "Mean=" & Format(objPoints2.YMedio(), "#0.00") & "     "
        sCaption = sCaption & "Min=" & Format(objPoints2.YMin(), "#0.00") & "     "
        sCaption = sCaption & "CV%=" & Format(objPoints2.CV(), "#0.00") & "%"
        lblgrh3.Text = sCaption
    End Sub

    ''' <summary>
    ''' The histogram bars are drawn on a text X axis labelled by IstogLabels, while the fitted
    ''' curve is drawn on the secondary X2/Y2 axes with their own scales.
    ''' </summary>
    Private Sub Paint_GForceGraph()
        Dim pBar1 As BarItem
        ' With this gap, X2 runs from -I_XULim/100 to 0.99·I_XULim; e.g. I_XULim=200 gives a gap
        ' of 0.5 and X2 from -2 to 198.
        Dim MinBarGap As Double = objPoints1.I_XULim / 400

        With SideGraph3.GraphPane
            .CurveList.Clear()

            .BarSettings.Type = BarType.Cluster
            .BarSettings.MinBarGap = 2
            .BarSettings.MinClusterGap = 0

            .XAxis.Scale.Min = 0
            .XAxis.Scale.Max = 50
            .YAxis.Scale.Min = 0
            ' A 10% margin above the highest bar count.
            .YAxis.Scale.Max = objPoints1.I_YValMax * 1.1
            .XAxis.Scale.BaseTic = 0.5
            .XAxis.Scale.TextLabels = objPoints1.IstogLabels
            .XAxis.Type = AxisType.Text

            .XAxis.Title.Text = udmFDesc(ForceUnit)


            .YAxis.Title.Text = ""


            .X2Axis.Scale.Min = -MinBarGap * 4
            .X2Axis.Scale.Max = objPoints1.I_XULim - MinBarGap * 4.0F
            .Y2Axis.Scale.Min = 0
            ' Y2 scales itself, so the curve's height is not tied to the bar counts on Y.
            .Y2Axis.Scale.MaxAuto = True

            Dim pCurve As LineItem
            pCurve = .AddCurve("", GaussForceList, Color.Red, SymbolType.Default)

            ' The curve is plotted at its real X values; without this, a text axis would place its
            ' points by their index in the list.
            pCurve.IsOverrideOrdinal = True
            pCurve.IsX2Axis = True
            pCurve.IsY2Axis = True

            ' G23ColumnsToShow is used here as the alpha of the fill; Color.FromArgb throws
            ' ArgumentException for values outside 0–255.
            pCurve.Line.Fill = New Fill(Color.White, Color.FromArgb(G23ColumnsToShow, 230, 145, 205), 90.0F)

            pBar1 = .AddBar("", IstoForceList, Color.Blue)
            pBar1.Bar.Fill = New Fill(Color.Blue, Color.Cyan, Color.Blue)
            pBar1.Bar.Border.Color = Color.White
            pBar1.Bar.Border.Width = 1.0F
            pBar1.Bar.Border.IsVisible = True

            .XAxis.MajorGrid.DashOn = 5.0F
            ' The dashed grid uses ZedDashColor on both axes, matching the elongation histogram.
            .XAxis.MajorGrid.Color = ZedDashColor
            .XAxis.MajorGrid.IsVisible = True
            .YAxis.MajorGrid.DashOn = 5.0F
            .YAxis.MajorGrid.Color = ZedDashColor
            .YAxis.MajorGrid.IsVisible = True
        End With

        lblgrh4.Text = "Force histogram"

        SideGraph3.AxisChange()
        SideGraph3.Invalidate()
    End Sub

    ''' <summary>
    ''' Same layout as Paint_GForceGraph, built from objPoints2, GaussElongationList and
    ''' IstoElongationList on SideGraph4.
    ''' </summary>
    Private Sub Paint_GElongationGraph()
        Dim pBar1 As BarItem
        Dim MinBarGap As Double = objPoints2.I_XULim / 400
        With SideGraph4.GraphPane
            .CurveList.Clear()

            .BarSettings.Type = BarType.Cluster
            .BarSettings.MinBarGap = 2
            .BarSettings.MinClusterGap = 0

            .XAxis.Scale.Min = 0
            .XAxis.Scale.Max = 50
            .YAxis.Scale.Min = 0
            .YAxis.Scale.Max = objPoints2.I_YValMax * 1.1
            .XAxis.Scale.BaseTic = 0.5
            .XAxis.Scale.TextLabels = objPoints2.IstogLabels
            .XAxis.Type = AxisType.Text

            ' The X axis title follows the same percentage rule as the main graph.
            If ElongUnit = Udm_Elongation.perc Or ElongUnit = Udm_Elongation.perc1 Then
                .XAxis.Title.Text = "%"
            Else
                .XAxis.Title.Text = udmEDesc(ElongUnit)
            End If

            .YAxis.Title.Text = ""

            .X2Axis.Scale.Min = -MinBarGap * 4
            .X2Axis.Scale.Max = objPoints2.I_XULim - MinBarGap * 4.0F
            .Y2Axis.Scale.Min = 0
            .Y2Axis.Scale.MaxAuto = True

            Dim pCurve As LineItem
            pCurve = .AddCurve("", GaussElongationList, Color.Red, SymbolType.Default)

            pCurve.IsOverrideOrdinal = True
            pCurve.IsX2Axis = True
            pCurve.IsY2Axis = True

            pCurve.Line.Fill = New Fill(Color.White, Color.FromArgb(G23ColumnsToShow, 230, 145, 205), 90.0F)

            pBar1 = .AddBar("", IstoElongationList, Color.Blue)
            pBar1.Bar.Fill = New Fill(Color.Blue, Color.Cyan, Color.Blue)
            pBar1.Bar.Border.Color = Color.White
            pBar1.Bar.Border.Width = 1.0F
            pBar1.Bar.Border.IsVisible = True

            .XAxis.MajorGrid.DashOn = 5.0F
            .XAxis.MajorGrid.Color = ZedDashColor
            .XAxis.MajorGrid.IsVisible = True
            .YAxis.MajorGrid.DashOn = 5.0F
            .YAxis.MajorGrid.Color = ZedDashColor
            .YAxis.MajorGrid.IsVisible = True

        End With
        lblgrh5.Text = "Elongation histogram"

        SideGraph4.AxisChange()
        SideGraph4.Invalidate()
    End Sub

#Region " EDITING COMMANDS CLICK "
    Private Sub cmdJob8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Passes the Tag stored on cmdJob5 as the job id to the retrieval form before showing it
    ''' modally; this call does not return until that form closes.
    ''' </summary>
    Private Sub cmdJob5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJob5.Click
        With frmDataRetrieve
            .LastJobID = cmdJob5.Tag
            .ShowDialog()
        End With
    End Sub

#End Region



#Region "CONTROLS CHANGES"
    ''' <summary>
    ''' Turns all job buttons, Close and the queue combo on or off together; Refresh repaints at
    ''' once, so the change shows before any long step that follows.
    ''' </summary>
    Private Sub ChangeControlStatus(ByVal bStatus As Boolean)
        cmdJob1.Enabled = bStatus
        cmdJob2.Enabled = bStatus
        cmdJob3.Enabled = bStatus
        cmdJob4.Enabled = bStatus
        cmdJob5.Enabled = bStatus
        cmdJob6.Enabled = bStatus
        cmdJob7.Enabled = bStatus
        cmdJob8.Enabled = bStatus
        cmdJob9.Enabled = bStatus
        cmdClose.Enabled = bStatus
        cmbJobQueue.Enabled = bStatus
        Me.Refresh()
    End Sub
#End Region

#Region "REFRESH GRAPHS"
    ''' <summary>
    ''' Removing before adding keeps each box listed at most once and drops a box whose flag has
    ''' been cleared. The box is added back with its stored Location, which here is not recomputed
    ''' for the new scale.
    ''' </summary>
    Private Sub MainGraph_ZoomEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal oldState As ZedGraph.ZoomState, ByVal newState As ZedGraph.ZoomState) Handles MainGraph.ZoomEvent

        MainGraph.GraphPane.GraphObjList.Remove(Box1)
        MainGraph.GraphPane.GraphObjList.Remove(Box2)
        MainGraph.Invalidate()
        MainGraph.Refresh()

        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            MainGraph.GraphPane.GraphObjList.Add(Box1)
        End If
        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            MainGraph.GraphPane.GraphObjList.Add(Box2)
        End If
        MainGraph.Invalidate()
        MainGraph.Refresh()
    End Sub

    ''' <summary>
    ''' Same remove-and-re-add as the zoom handler, run whenever the control is resized.
    ''' </summary>
    Private Sub MainGraph_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainGraph.ClientSizeChanged
        MainGraph.GraphPane.GraphObjList.Remove(Box1)
        MainGraph.GraphPane.GraphObjList.Remove(Box2)
        MainGraph.Invalidate()
        MainGraph.Refresh()

        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            MainGraph.GraphPane.GraphObjList.Add(Box1)
        End If
        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            MainGraph.GraphPane.GraphObjList.Add(Box2)
        End If

        MainGraph.Invalidate()
        MainGraph.Refresh()
    End Sub

    ''' <summary>
    ''' Keeps Box3 on the force bars in line with its display flag after a zoom.
    ''' </summary>
    Private Sub SideGraph1_ZoomEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal oldState As ZedGraph.ZoomState, ByVal newState As ZedGraph.ZoomState) Handles SideGraph1.ZoomEvent

        SideGraph1.GraphPane.GraphObjList.Remove(Box3)
        SideGraph1.Invalidate()
        SideGraph1.Refresh()

        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            SideGraph1.GraphPane.GraphObjList.Add(Box3)
        End If
        SideGraph1.Invalidate()
        SideGraph1.Refresh()
    End Sub

    ''' <summary>
    ''' Same handling for Box3 when SideGraph1 is resized.
    ''' </summary>
    Private Sub SideGraph1_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SideGraph1.ClientSizeChanged
        SideGraph1.GraphPane.GraphObjList.Remove(Box3)
        SideGraph1.Invalidate()
        SideGraph1.Refresh()

        If objJob.DISPLAY_LIMITVALUESFORCE = True Then
            SideGraph1.GraphPane.GraphObjList.Add(Box3)
        End If
        SideGraph1.Invalidate()
        SideGraph1.Refresh()
    End Sub

    ''' <summary>
    ''' Box4 follows the elongation limit flag, not the force flag.
    ''' </summary>
    Private Sub SideGraph2_ZoomEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal oldState As ZedGraph.ZoomState, ByVal newState As ZedGraph.ZoomState) Handles SideGraph2.ZoomEvent

        SideGraph2.GraphPane.GraphObjList.Remove(Box4)
        SideGraph2.Invalidate()
        SideGraph2.Refresh()

        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            SideGraph2.GraphPane.GraphObjList.Add(Box4)
        End If
        SideGraph2.Invalidate()
        SideGraph2.Refresh()
    End Sub

    ''' <summary>
    ''' Same handling for Box4 when SideGraph2 is resized.
    ''' </summary>
    Private Sub SideGraph2_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SideGraph2.ClientSizeChanged
        SideGraph2.GraphPane.GraphObjList.Remove(Box4)
        SideGraph2.Invalidate()
        SideGraph2.Refresh()

        If objJob.DISPLAY_LIMITVALUESELONGATION = True Then
            SideGraph2.GraphPane.GraphObjList.Add(Box4)
        End If
        SideGraph2.Invalidate()
        SideGraph2.Refresh()
    End Sub
#End Region


    ''' <summary>
    ''' Paints nine columns, each 6 pixels apart. Each has a black header, then iRowsMin pale rows,
    ''' then nRow grey rows, with one darker row at position iAvgRow within the grey block. nCol is
    ''' not read here.
    ''' </summary>
    Private Sub DrawEmptyGrid(ByVal nCol As Integer, ByVal nRow As Integer)
        Dim nXPos, nYPos As Integer
        Dim iY As Integer
        nXPos = 0
        nYPos = 0
        iY = 0
        ' The body holds 13 rows in all, so nRow=5 leaves 8 pale rows above the 5 grey ones.
        iRowsMin = 13 - nRow

        ' Nine columns each give up 6 pixels of pcTestData's width for the gaps.
        CellWidth = ((pcTestData.Width / 9) - 6)
        Dim iBodyHeight As Integer = 221
        HeaderHeight = 40
        ' The panel height is fixed at 261 (40 header + 221 body), and the scroll bar sits 2
        ' pixels below it.
        pcTestData.Height = HeaderHeight + iBodyHeight
        HScrollBar1.Top = pcTestData.Top + pcTestData.Height + 2

        Dim iCol As Integer
        For iCol = 0 To 8
            nYPos = 0
            Grafico.FillRectangle(Brushes.Black, nXPos, nYPos, CellWidth, HeaderHeight)
            nYPos = nYPos + HeaderHeight
            Grafico.FillRectangle(Brushes.PaleGoldenrod, nXPos, nYPos, CellWidth, CELLHEIGHT * iRowsMin)
            nYPos = nYPos + CELLHEIGHT * iRowsMin
            Grafico.FillRectangle(Brushes.Gainsboro, nXPos, nYPos, CellWidth, CELLHEIGHT * nRow)
            ' This jumps to row iAvgRow of the grey block counted from 1, e.g. iAvgRow=1 marks the
            ' first grey row.
            nYPos = nYPos + CELLHEIGHT * (iAvgRow - 1)
            Grafico.FillRectangle(Brushes.Gray, nXPos, nYPos, CellWidth, CELLHEIGHT)
            nXPos = nXPos + CellWidth + 6
        Next

    End Sub

End Class
