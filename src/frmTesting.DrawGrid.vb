' Paints a scrollable data grid into the bitmap Bmp through Grafico, then shows it by assigning
' Bmp to MyPicGraph.Image. The grid is painted in four parts: a fixed label column, a header
' strip, a body and a statistics footer. Header and footer follow the horizontal scroll bar, and
' the body follows both scroll bars. Each scroll or wheel handler repaints only the parts whose
' content moves. The menu and delete handlers rebuild or reload data first.
Imports System
Imports ZedGraph
Imports ZedGraph.GraphPane
Imports ZedGraph.MasterPane
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.StringFormat
Imports System.IO.Ports


Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws what never moves horizontally: the black corner header and the labels of the
    ''' statistics rows. Statistics rows sit directly below iRowsMin body rows, so with HeaderHeight
    ''' 40, CELLHEIGHT 20 and iRowsMin 10 the first starts at y = 240.
    ''' </summary>
    Private Sub DrawFixed()

        Dim CurrCol, CurrRow As Integer

        CurrCol = 0
        CurrRow = 0

        Grafico.FillRectangle(Brushes.Black, CurrCol, CurrRow, CellWidth, HeaderHeight)

        'Intestazione
        CurrRow = (HeaderHeight - 34) / 2
        ' The text top is (HeaderHeight - 34) / 2, rounded into an Integer, so HeaderHeight 51
        ' gives 8.5, which becomes 8.
        Grafico.DrawString(GridHeaders(0), MyFont, Brushes.PaleGoldenrod, CurrCol + (CellWidth / 2), CurrRow, DrawFormat)

        ' TEST ROWS for Avg and Std
        CurrRow = HeaderHeight + (CELLHEIGHT * iRowsMin)
        ' StatValues rows are indexed from 1; the row equal to iAvgRow is filled gray and the
        ' others Gainsboro, the same rule DrawFooter uses.
        For iR As Integer = 1 To iStatRowsCount
            CurrCol = 0
            If iR = iAvgRow Then
                Grafico.FillRectangle(Brushes.Gray, CurrCol, CurrRow, CellWidth, CELLHEIGHT)
            Else
                Grafico.FillRectangle(Brushes.Gainsboro, CurrCol, CurrRow, CellWidth, CELLHEIGHT)
            End If
            Grafico.DrawString(StatValues(iR, 0), MyFont, Brushes.Black, CurrCol + (CellWidth / 2), CurrRow, DrawFormat)
            CurrRow += CELLHEIGHT

        Next

    End Sub
    ''' <summary>
    ''' Each header slot is CellWidth + 6 pixels right of the previous one. Nine slots are filled
    ''' black, but only indexes up to iColumnsCount get text, so slots past the last column cover
    ''' text left from an earlier scroll position.
    ''' </summary>
    Private Sub DrawHeader()

        Dim iCStart, CurrCol, CurrRow As Integer

        iCStart = HScrollBar1.Value
        CurrCol = 0
        CurrRow = 0

        ' skip 1st column (heades of rows)
        CurrRow += 0
        ' With CellWidth 80 the first data column starts at x = 86 and the next at 172.
        CurrCol += CellWidth + 6

        'Intestazione
        For iR As Integer = iCStart To iCStart + 8
            CurrRow = 0
            Grafico.FillRectangle(Brushes.Black, CurrCol, CurrRow, CellWidth, HeaderHeight)

            CurrRow = (HeaderHeight - 34) / 2
            If iR <= iColumnsCount Then
                Grafico.DrawString(GridHeaders(iR), MyFont, Brushes.PaleGoldenrod, CurrCol + (CellWidth / 2), CurrRow, DrawFormat)
                CurrRow += CELLHEIGHT
                Grafico.DrawString(GridSubHeaders(iR), MyFont, Brushes.PaleGoldenrod, CurrCol + (CellWidth / 2), CurrRow, DrawFormat)

            End If
            CurrCol += CellWidth + 6
        Next

    End Sub
    ''' <summary>
    ''' Draws the visible rows from VScrollBar1.Value on, each starting with its label
    ''' GridValues(iR, 0), then up to eight value cells from HScrollBar1.Value on.
    ''' </summary>
    Private Sub DrawBody()

        Dim iRStart, iCStart, CurrRow, CurrCol As Integer
        Dim iR, iC As Integer
        Dim iRowsToShow As Integer
        Dim s As String

        iCStart = HScrollBar1.Value
        iRStart = VScrollBar1.Value

        CurrCol = 0
        CurrRow = HeaderHeight

        ' Numero di righe visibili
        iRowsToShow = iRowsMin
        ' With iRowsMin 10 and iRowsCount 4, only rows iRStart to iRStart + 3 are drawn.
        If iRowsToShow > iRowsCount Then iRowsToShow = iRowsCount

        For iR = iRStart To iRStart + iRowsToShow - 1
            CurrCol = 0
            Grafico.FillRectangle(Brushes.PaleGoldenrod, CurrCol, CurrRow, CellWidth, CELLHEIGHT)
            Grafico.DrawString(GridValues(iR, 0), MyFont, Brushes.Black, CurrCol + (CellWidth / 2), CurrRow, DrawFormat)
            CurrCol += CellWidth + 6

            ' Numero di colonne visibili (massimo 8)	
            For iC = iCStart To iCStart + Math.Min(iColumnsCount - 1, 7)
                ' The loop runs Math.Min(iColumnsCount - 1, 7) + 1 times, so 3 columns give 3
                ' cells and 20 columns give 8.
                Grafico.FillRectangle(Brushes.PaleGoldenrod, CurrCol, CurrRow, CellWidth, CELLHEIGHT)
                ' Every value must convert with CDbl, or the conversion throws. A negative value
                ' is drawn in red with its minus signs removed, so "-12.5" shows as red 12.5.
                If CDbl(GridValues(iR, iC)) < 0 Then
                    s = Replace(GridValues(iR, iC), "-", "")
                    Grafico.DrawString(s, MyFont, Brushes.Red, CurrCol + (CellWidth / 2), CurrRow + 2, DrawFormat)
                Else
                    Grafico.DrawString(GridValues(iR, iC), MyFont, Brushes.Black, CurrCol + (CellWidth / 2), CurrRow + 2, DrawFormat)
                End If
                CurrCol += CellWidth + 6
            Next

            CurrRow += CELLHEIGHT

        Next

    End Sub
    ''' <summary>
    ''' Uses the same y as the labels in DrawFixed and the same column positions and count as
    ''' DrawBody, so the footer stays aligned with the body when scrolling horizontally.
    ''' </summary>
    Private Sub DrawFooter()

        Dim iCStart, CurrCol, CurrRow As Integer
        Dim iC, iR As Integer

        iCStart = HScrollBar1.Value

        CurrCol = CellWidth + 6
        CurrRow = HeaderHeight + (CELLHEIGHT * iRowsMin)
        For iR = 1 To iStatRowsCount
            CurrCol = CellWidth + 6
            For iC = iCStart To iCStart + Math.Min(iColumnsCount - 1, 7)
                If iR = iAvgRow Then
                    Grafico.FillRectangle(Brushes.Gray, CurrCol, CurrRow, CellWidth, CELLHEIGHT)
                Else
                    Grafico.FillRectangle(Brushes.Gainsboro, CurrCol, CurrRow, CellWidth, CELLHEIGHT)
                End If
                Grafico.DrawString(StatValues(iR, iC), MyFont, Brushes.Black, CurrCol + (CellWidth / 2), CurrRow + 2, DrawFormat)
                CurrCol += CellWidth + 6
            Next
            CurrRow += CELLHEIGHT
        Next

    End Sub

    ''' <summary>
    ''' The fixed column does not move horizontally, so it is not redrawn; Bmp is reassigned after
    ''' drawing so the picture box shows the new content.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        DrawHeader()
        DrawBody()
        DrawFooter()
        MyPicGraph.Image = Bmp
    End Sub
    Private Sub VScrollBar1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar1.MouseEnter
        bWheel = True
    End Sub
    Private Sub VScrollBar1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar1.MouseLeave
        bWheel = False
    End Sub
    ''' <summary>
    ''' A vertical scroll only changes which body rows are visible, so header and footer stay as
    ''' drawn.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        DrawBody()
        MyPicGraph.Image = Bmp
    End Sub
    Private Sub frmTesting_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Dim Diff As Integer
        If bWheel = True Then
            ' One wheel notch reports a Delta of 120, so with 3 scroll lines a notch forward
            ' lowers the value by 3. The result is clamped to the bar's Minimum and Maximum.
            Diff = VScrollBar1.Value - CInt(e.Delta * SystemInformation.MouseWheelScrollLines / 120)
            If Diff < VScrollBar1.Minimum Then Diff = VScrollBar1.Minimum
            If Diff > VScrollBar1.Maximum Then Diff = VScrollBar1.Maximum
            VScrollBar1.Value = Diff
            ' Setting Value in code does not raise Scroll, so the body is redrawn here directly.
            DrawBody()
            MyPicGraph.Image = Bmp
        End If
    End Sub
    Private Sub pcTestData_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If objConsumer.IsConsumerRunning Then Exit Sub
        If e.Button = MouseButtons.Right Then
            DataGridMenu.Show()
        End If
    End Sub
    Private Sub DGMenu1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGMenu1.Click
        ' Grid and graph grouping are toggled together, then the grid is rebuilt and all four
        ' parts are repainted in order before Bmp is shown again.
        bGridGroupped = Not bGridGroupped
        bGraphGroupped = Not bGraphGroupped
        GridSetup(bGridGroupped)
        ComputeAllGraphs(False)
        DrawFixed()
        DrawHeader()
        DrawBody()
        DrawFooter()
        MyPicGraph.Image = Bmp
        Cursor = Cursors.Default
    End Sub
    Private Sub cmdJob7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdJob7.Click
        With frmDataRetrieve
            .LastJobID = -1
            .ShowDialog()
        End With
    End Sub
    Private Sub cmdJob6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdJob6.Click
        frmAbout.ShowDialog()
    End Sub
    Private Sub DeleteSingle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteSingle.Click

        ' The dialog returns the tag of the pressed button; anything other than "Yes" cancels.
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZDelete", "")
            .mboxMsgText = ObjGlobalization.GetMessage("DelSingle", cmbJobQueue.Text)
            .mboxIcon = frmMsgBox.IconType.iQuestion
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZYes", "")
            .mboxCmd2Text = ObjGlobalization.GetMessage("ZNo", "")
            .mboxCmd3Text = ""
            .mboxCmd1Tag = "Yes"
            .mboxCmd2Tag = "No"
            .mboxCmd3Tag = ""
            .ShowDialog()
            If .mboxRetVal <> "Yes" Then Exit Sub
        End With

        Try
            ' The job is deleted before its queue entry; if that first delete throws, the queue
            ' entry stays and the error message shows ex.Message.
            With objJob
                .IsTemporary = True
                .IDJOB = JobToProcess
                .Delete()
            End With
            With objJobQueue
                .IDJOB = JobToProcess
                .Delete()
            End With
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZDelete", "")
                .mboxMsgText = ObjGlobalization.GetMessage("Msg110", cmbJobQueue.Text)
                .mboxIcon = frmMsgBox.IconType.iWarning
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
        Catch ex As Exception
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
                .mboxMsgText = ObjGlobalization.GetMessage("Msg111", cmbJobQueue.Text & "&& &&" & ex.Message)
                .mboxIcon = frmMsgBox.IconType.iError
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
        End Try
        ' Runs whether the delete succeeded or failed.
        cmbJobQueue.Text = ""
        GetJobList(0)
        GetJobData()

    End Sub
    Private Sub DeleteAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteAll.Click

        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZDelete", "")
            .mboxMsgText = ObjGlobalization.GetMessage("DelAll", cmbJobQueue.Text)
            .mboxIcon = frmMsgBox.IconType.iQuestion
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZYes", "")
            .mboxCmd2Text = ObjGlobalization.GetMessage("ZNo", "")
            .mboxCmd3Text = ""
            .mboxCmd1Tag = "Yes"
            .mboxCmd2Tag = "No"
            .mboxCmd3Tag = ""
            .ShowDialog()
            If .mboxRetVal <> "Yes" Then Exit Sub
        End With

        ' Unlike DeleteSingle, no result message is shown and GetJobData is not called.
        ClearTempTables()
        GetJobList(0)

    End Sub

    Private Sub frmTesting_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
        MainGraph.Invalidate()
        MainGraph.Refresh()
        SideGraph1.Refresh()
        SideGraph2.Refresh()
        SideGraph3.Refresh()
        SideGraph4.Refresh()
    End Sub

    Private Sub pcTestData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
