' Resets and configures the form's five ZedGraph controls. PrepareGraph empties curves and overlay
' objects and labels the axes from the chosen force and elongation units. It re-adds form-level
' overlay objects (Box1 to Box4, xAve1, xAve2), each set to zero size. The two bar-style side
' graphs get a horizontal scroll range sized from objJob's test counts. Every graph is disabled at
' the end.
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    'INSERIMENTO DATI DI LAVORO
    '==========================


    Private Sub PrepareGraph()

        '----------------------------------------------------------------------------
        'PULISCE TUTTO
        '----------------------------------------------------------------------------
        MainGraph.GraphPane.CurveList.Clear()
        ' Emptying GraphObjList before Box1 and Box2 are added further down keeps repeated calls
        ' from stacking duplicate overlays on the main pane.
        MainGraph.GraphPane.GraphObjList.Clear()

        ' Invalidate only queues a repaint, so the emptied graph is drawn on the next paint cycle
        ' rather than immediately.
        MainGraph.Invalidate()
        '------------------
        SideGraph1.GraphPane.CurveList.Clear()
        SideGraph1.GraphPane.GraphObjList.Clear()

        SideGraph1.Invalidate()
        '------------------
        SideGraph2.GraphPane.CurveList.Clear()
        SideGraph2.GraphPane.GraphObjList.Clear()
        SideGraph2.Invalidate()
        '------------------
        SideGraph3.GraphPane.CurveList.Clear()
        ' Only curves are removed from SideGraph3 and SideGraph4; their GraphObjList entries stay,
        ' and nothing below configures these two beyond disabling them.
        SideGraph3.Invalidate()
        '------------------
        SideGraph4.GraphPane.CurveList.Clear()
        SideGraph4.Invalidate()


        '----------------------------------------------------------------------------
        'DISEGNA LE SCRITTE SU ASSI SECONDO UDM SCELTE
        '----------------------------------------------------------------------------

        '----------------------------------------------------------------------------
        With MainGraph.GraphPane
            '----------------------------------------------------------------------------
            'Titolo Asse X
            If (ElongUnit = TensoModule.Udm_Elongation.perc Or ElongUnit = TensoModule.Udm_Elongation.perc1) Then
                ' Both percentage elongation units share the bare "%" label; every other unit
                ' takes its text from udmEDesc.
                .XAxis.Title.Text = "%"
            Else
                .XAxis.Title.Text = TensoModule.udmEDesc(Me.ElongUnit)
            End If
            '----------------------------------------------------------------------------
            .YAxis.Title.Text = TensoModule.udmFDesc(Me.ForceUnit)
            '----------------------------------------------------------------------------
            '----------------------------------------------------------------------------
            'FORZA DI DISEGNO AUTOMATICO DELLE LINEETTE ASSIALI 
            .IsPenWidthScaled = True
            '==========================================================================
            ' SETTAGGIO LINEETTE 
            'Asse X
            .XAxis.MajorGrid.DashOn = 5
            ' DashOn 5 with the form's ZedDashColor gives dashed major grid lines; the same
            ' settings recur on the side graphs' Y axes so all panes match.
            .XAxis.MajorGrid.Color = Me.ZedDashColor
            .XAxis.MajorGrid.IsVisible = True
            'Asse Y
            .YAxis.MajorGrid.DashOn = 5
            .YAxis.MajorGrid.Color = Me.ZedDashColor
            .YAxis.MajorGrid.IsVisible = True
            '----------------------------------------------------------------------------
            'BOX1 - SFONDO (prelavaggio) ===========================================
            Box1.Tag = "BOX1"
            ' Box1 has no border and a MyGreen fill. With zero width and height it covers no area
            ' until its Location is given a size. H_BehindAll keeps it under curves and grid, and
            ' clipping stops it spilling outside the chart rectangle.
            Box1.Border.Color = System.Drawing.Color.Empty
            Box1.Fill.Color = Me.MyGreen
            Box1.Location.X = 0
            Box1.Location.Y = 0
            Box1.Location.Height = 0
            Box1.Location.Width = 0
            Box1.ZOrder = ZedGraph.ZOrder.H_BehindAll
            Box1.IsClippedToChartRect = True
            'BOX2 - SFONDO (POSTlavaggio) ===========================================
            Box2.Tag = "BOX2"
            ' Box2 is set up exactly like Box1; only the Tag differs, which is what tells the two
            ' apart inside GraphObjList.
            Box2.Border.Color = System.Drawing.Color.Empty
            Box2.Fill.Color = Me.MyGreen
            Box2.Location.X = 0
            Box2.Location.Y = 0
            Box2.Location.Height = 0
            Box2.Location.Width = 0
            Box2.ZOrder = ZedGraph.ZOrder.H_BehindAll
            Box2.IsClippedToChartRect = True
            '------------------------------------------------------------------------
            .GraphObjList.Add(Box1)
            .GraphObjList.Add(Box2)
            '------------------------------------------------------------------------
        End With

        '------------------------------------------------------------------------
        'SETTAGGIO GRAFICI SIDE
        '------------------------------------------------------------------------
        With SideGraph1
            ' Scrollbar, pan and zoom let the user move along X, bounded by ScrollMinX and
            ' ScrollMaxX set just below.
            .IsShowHScrollBar = True
            .IsEnableHPan = True
            .IsEnableHZoom = True
            .ScrollGrace = 1
            .ScrollMinX = 0
            ' Grouped display needs one X slot per test, ungrouped one per single measurement. For
            ' example, TESTNUM 5 and TESTWITHIN 3 give 6 grouped or 16 ungrouped, the +1 leaving a
            ' slot past the last value.
            If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
                .ScrollMaxX = objJob.TESTNUM + 1
            Else
                .ScrollMaxX = objJob.TESTNUM * objJob.TESTWITHIN + 1
            End If
        End With
        '------------------------------------------------------------------------
        With SideGraph1.GraphPane

            'FORZA DI DISEGNO AUTOMATICO DELLE LINEETTE ASSIALI 
            .IsPenWidthScaled = True

            ' The curve and object lists are emptied here as well, so xAve1 and Box3 below are the
            ' only overlay objects on this pane after each call.
            .CurveList.Clear()
            ' cancella oggetti precedenti
            .GraphObjList.Clear()

            '----------------------------------------------------------------------------
            'DISEGNO ASSE X
            '----------------------------------------------------------------------------
            .XAxis.Scale.MajorStep = 1
            ' The X scale is fixed at 0 to 101 with a tick every unit, independent of ScrollMaxX,
            ' and minor tics are hidden both inside and outside.
            .XAxis.Scale.Min = 0
            .XAxis.Scale.Max = .XAxis.Scale.Min + 100 + 1
            .XAxis.MinorTic.IsInside = False
            .XAxis.MinorTic.IsOutside = False
            '----------------------------------------------------------------------------
            'DISEGNO ASSE Y
            '----------------------------------------------------------------------------
            .YAxis.Title.Text = TensoModule.udmFDesc(Me.ForceUnit)
            ' Y runs from 0 to 100 as a starting range.
            .YAxis.Scale.Min = 0
            .YAxis.Scale.Max = 100
            '----------------------------------------------------------------------------
            ' SETTAGGIO LINEETTE 
            'Asse Y
            .YAxis.MajorGrid.DashOn = 5
            .YAxis.MajorGrid.Color = Me.ZedDashColor
            .YAxis.MajorGrid.IsVisible = True
            '----------------------------------------------------------------------------
            .BarSettings.ClusterScaleWidth = 1
            .BarSettings.MinBarGap = 0
            .BarSettings.MinClusterGap = 0
            .CurveList.Clear()
            '############################################################################
            'Linee media 1
            '############################################################################
            xAve1.Tag = "XAVE1"
            ' xAve1 is red and has zero height, so it draws as a horizontal line at Y. Its Width
            ' copies SideGraph1.ScrollMaxX, which is why the scroll range is set in the block
            ' above first, so the line spans every test slot.
            xAve1.Line.Color = Color.Red
            xAve1.Location.X = 0
            xAve1.Location.Y = 0
            xAve1.Location.Height = 0
            xAve1.Location.Width = SideGraph1.ScrollMaxX
            ' A_InFront draws the line above the bars, whereas the green boxes sit behind
            ' everything.
            xAve1.ZOrder = ZedGraph.ZOrder.A_InFront
            xAve1.IsClippedToChartRect = True
            .GraphObjList.Add(xAve1)
            '-----------------------
            '############################################################################
            'SFONDO CINQUE PROVE (prelavaggio)
            '############################################################################
            Box3.Tag = "BOX3"
            ' Box3 repeats the Box1 setup on SideGraph1: no border, MyGreen fill, zero size,
            ' behind all, clipped.
            Box3.Border.Color = System.Drawing.Color.Empty
            Box3.Fill.Color = Me.MyGreen
            Box3.Location.X = 0
            Box3.Location.Y = 0
            Box3.Location.Height = 0
            Box3.Location.Width = 0
            Box3.ZOrder = ZedGraph.ZOrder.H_BehindAll
            Box3.IsClippedToChartRect = True
            .GraphObjList.Add(Box3)
            '-----------------------
        End With

        '-----------------------------------------------------------------
        With SideGraph2
            .IsShowHScrollBar = True
            .IsEnableHPan = True
            .IsEnableHZoom = True
            .ScrollGrace = 1
            .ScrollMinX = 0
            If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
                ' The same rule as SideGraph1 gives both side graphs the same scrollable X range.
                .ScrollMaxX = objJob.TESTNUM + 1
            Else
                .ScrollMaxX = objJob.TESTNUM * objJob.TESTWITHIN + 1
            End If

        End With
        '-----------------------------------------------------------------
        With SideGraph2.GraphPane

            'FORZA DI DISEGNO AUTOMATICO DELLE LINEETTE ASSIALI 
            .IsPenWidthScaled = True


            .CurveList.Clear()
            ' cancella oggetti precedenti
            .GraphObjList.Clear()
            '----------------------------------------------------------------------------
            'DISEGNO ASSE X
            '----------------------------------------------------------------------------
            .XAxis.Scale.MajorStep = 1
            .XAxis.Scale.Min = 0
            .XAxis.Scale.Max = .XAxis.Scale.Min + 100 + 1
            .XAxis.MinorTic.IsInside = False
            .XAxis.MinorTic.IsOutside = False
            '----------------------------------------------------------------------------
            'DISEGNO ASSE Y
            '----------------------------------------------------------------------------
            If (ElongUnit = TensoModule.Udm_Elongation.perc Or ElongUnit = TensoModule.Udm_Elongation.perc1) Then
                .YAxis.Title.Text = "%"
            Else
                .YAxis.Title.Text = TensoModule.udmEDesc(Me.ElongUnit)
            End If

            .YAxis.Scale.Min = 0
            .YAxis.Scale.Max = 100
            '----------------------------------------------------------------------------
            ' SETTAGGIO LINEETTE 
            'Asse Y
            .YAxis.MajorGrid.DashOn = 5
            .YAxis.MajorGrid.Color = Me.ZedDashColor
            .YAxis.MajorGrid.IsVisible = True
            '----------------------------------------------------------------------------
            .BarSettings.ClusterScaleWidth = 1
            .BarSettings.MinBarGap = 0
            .BarSettings.MinClusterGap = 0
            .CurveList.Clear()
            '############################################################################
            'Linee media 2
            '############################################################################
            xAve2.Tag = "XAVE2"
            xAve2.Line.Color = Color.Red
            xAve2.Location.X = 0
            xAve2.Location.Y = 0
            xAve2.Location.Height = 0
            ' Width is read from SideGraph1.ScrollMaxX; it matches SideGraph2's own value because
            ' both were computed by the same rule above.
            xAve2.Location.Width = SideGraph1.ScrollMaxX
            xAve2.ZOrder = ZedGraph.ZOrder.A_InFront
            xAve2.IsClippedToChartRect = True
            .GraphObjList.Add(xAve2)
            '-----------------------
            '############################################################################
            'BOX4 - SFONDO (POSTlavaggio) ===========================================
            Box4.Tag = "BOX4"
            ' Box4 repeats the Box3 setup on SideGraph2, again starting with zero size so it is
            ' invisible until positioned.
            Box4.Border.Color = System.Drawing.Color.Empty
            Box4.Fill.Color = Me.MyGreen
            Box4.Location.X = 0
            Box4.Location.Y = 0
            Box4.Location.Height = 0
            Box4.Location.Width = 0
            Box4.ZOrder = ZedGraph.ZOrder.H_BehindAll
            Box4.IsClippedToChartRect = True
            .GraphObjList.Add(Box4)
            '-----------------------
        End With
        '-----------------------------------------------------------------
        MainGraph.Enabled = False
        SideGraph1.Enabled = False
        SideGraph2.Enabled = False

        SideGraph3.Enabled = False
        SideGraph4.Enabled = False

        '-----------------------------------------------------------------
    End Sub


End Class
