' Lays out the test form's graphs, labels and job buttons in proportion to the screen, and keeps
' the job-queue combo box bound to the queue list. MoveControls stretches each control by the
' screen-to-1440×900 ratios and chains positions so each control is placed from ones already
' moved, then copies the final graph and label positions into GraphSize and LabelPos. GetJobList
' rebinds cmbJobQueue to objJobQueue.GetJobList. The combo's event handlers refuse typing, offer a
' right-click delete menu, delete the current job on Shift+Delete, and set JobToProcess from the
' selection while a run is active.
Option Explicit On
Imports ZedGraph
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

#Region "Start-End Test"

#End Region
#Region "Move Graph"

    ''' <summary>
    ''' Close button, positioned and sized in MoveControls as fixed fractions of the form size
    ''' rather than by the ratios used for the other controls.
    ''' </summary>
    Private WithEvents cmdClose As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' In MoveControls, cmdJob1 to cmdJob6 form one row under the data panel, with a wider 70-pixel
    ''' gap before cmdJob4. cmdJob7 to cmdJob9 form a second row aligned under cmdJob4 to cmdJob6.
    ''' </summary>
    Private WithEvents cmdJob1 As System.Windows.Forms.Button
    Private WithEvents cmdJob2 As System.Windows.Forms.Button
    Private WithEvents cmdJob3 As System.Windows.Forms.Button
    Private WithEvents cmdJob4 As System.Windows.Forms.Button
    Private WithEvents cmdJob7 As System.Windows.Forms.Button
    Private WithEvents cmdJob5 As System.Windows.Forms.Button
    Private WithEvents cmdJob6 As System.Windows.Forms.Button
    Private WithEvents cmdJob8 As System.Windows.Forms.Button
    Private WithEvents cmdJob9 As System.Windows.Forms.Button
    ''' <summary>
    ''' Scale factors are screen size over the 1440×900 reference; a 1920×1080 screen gives
    ''' dNewRapAsp = 1920/1440 ≈ 1.333 for widths and dOldRapAsp = 1080/900 = 1.2 for heights, so a
    ''' 300×200 graph becomes 400×240. The order of the With blocks matters, since most controls
    ''' take their Top and Left from controls moved before them.
    ''' </summary>
    Private Sub MoveControls()
        Dim iScreenHeight As Integer
        Dim iScreenWidth As Integer
        Dim lOriginalHeight As Integer = 1440
        Dim lOriginalWidth As Integer = 900
        Dim dNewRapAsp As Double
        Dim dOldRapAsp As Double
        Me.WindowState = FormWindowState.Maximized
        Dim MaxSep As Integer

        iScreenWidth = My.Computer.Screen.Bounds.Width
        iScreenHeight = My.Computer.Screen.Bounds.Height

        ' If the form already measures 1440 wide by 900 high, scaling is skipped entirely and
        ' GraphSize and LabelPos are not filled.
        If Me.Width = lOriginalHeight And Me.Height = lOriginalWidth Then Exit Sub
        dNewRapAsp = iScreenWidth / lOriginalHeight
        dOldRapAsp = iScreenHeight / lOriginalWidth

        With MainGraph
            .Top = lblDashboard_1A.Top + lblDashboard_1A.Height
            .Left = lblDashboard_1A.Left
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp

        End With

        'et altri controlli
        With pcTestData
            ' The data panel sits under the main graph with room for lbJobOnWork, which is then
            ' placed in that gap, right-aligned to the panel.
            .Top = MainGraph.Top + MainGraph.Height + lbJobOnWork.Height + 15
            .Left = MainGraph.Left
            .Width = MainGraph.Width
            .Height = .Height * dOldRapAsp
            .Refresh()
        End With
        With VScrollBar1
            .Top = pcTestData.Top
            .Left = pcTestData.Left + pcTestData.Width + 2
            .Height = pcTestData.Height
        End With
        With HScrollBar1
            .Top = pcTestData.Top + pcTestData.Height + 1
            .Left = pcTestData.Left
            .Width = pcTestData.Width
        End With
        With lbJobOnWork
            .Top = pcTestData.Top - lbJobOnWork.Height
            .Left = pcTestData.Left + pcTestData.Width - lbJobOnWork.Width
        End With

        With cmdJob1
            .Top = pcTestData.Top + pcTestData.Height + 20
            .Left = pcTestData.Left
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With
        With cmdJob2
            .Top = cmdJob1.Top
            .Left = cmdJob1.Left + cmdJob1.Width + 10
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With
        With cmdJob3
            .Top = cmdJob1.Top
            .Left = cmdJob2.Left + cmdJob2.Width + 10
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With
        With cmdJob4
            .Top = cmdJob1.Top
            .Left = cmdJob3.Left + cmdJob3.Width + 70
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With
        With cmdJob5
            .Top = cmdJob1.Top
            .Left = cmdJob4.Left + cmdJob4.Width + 10
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With
        With cmdJob6
            .Top = cmdJob1.Top
            .Left = cmdJob5.Left + cmdJob5.Width + 10
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With

        With cmdJob7
            .Top = cmdJob1.Top + cmdJob1.Height + 10
            .Left = cmdJob4.Left
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With
        With cmdJob8
            .Top = cmdJob7.Top
            .Left = cmdJob5.Left
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With
        With cmdJob9
            .Top = cmdJob7.Top
            .Left = cmdJob6.Left
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With

        With lblgrh2
            .Top = MainGraph.Top
            .Left = PicLines.Left + PicLines.Width + 20
            .Width = .Width * dNewRapAsp
            .ForeColor = LabelColor(1)
        End With

        With SideGraph1
            .Top = lblgrh2.Top + lblgrh2.Height - 2
            .Left = lblgrh2.Left
            ' Side graphs widen to reach the right edge of the screen instead of being multiplied
            ' by the ratio.
            .Width = iScreenWidth - .Left
            .Height = .Height * dOldRapAsp
        End With

        With lblgrh3
            .Top = SideGraph1.Top + SideGraph1.Height + 7
            .Left = lblgrh2.Left
            .Width = .Width * dNewRapAsp
            .ForeColor = LabelColor(2)
        End With

        With SideGraph2

            .Top = lblgrh3.Top + lblgrh3.Height - 2
            .Left = lblgrh2.Left
            .Width = iScreenWidth - .Left
            .Height = .Height * dOldRapAsp
        End With


        With SideGraph3

            .Top = lblgrh4.Top + lblgrh4.Height - 2
            .Left = lblgrh2.Left
            ' SideGraph3 and SideGraph4 split SideGraph2's width in two with a 10-pixel gap.
            ' SideGraph4 is right-aligned to SideGraph2's right edge.
            .Width = (SideGraph2.Width - 10) / 2
            .Height = .Height * dOldRapAsp
        End With

        With SideGraph4
            .Top = SideGraph3.Top
            .Width = SideGraph3.Width
            .Left = SideGraph2.Left + SideGraph2.Width - .Width
            .Height = SideGraph3.Height
        End With
        'label 4 penetrazione 1 
        With lblgrh4
            .Top = SideGraph3.Top - .Height
            .Left = SideGraph3.Left
            .ForeColor = LabelColor(3)
        End With
        'label 5 penetrazione 2
        With lblgrh5
            .Top = SideGraph4.Top - .Height
            .Left = SideGraph4.Left
            .ForeColor = LabelColor(3)
        End With

        With PicLogo
            .Left = SideGraph3.Left + 40 * dNewRapAsp
            .Top = cmdJob1.Top
            .Width = .Width * dNewRapAsp
            .Height = .Height * dOldRapAsp
        End With

        With cmbJobQueue
            ' The combo box is vertically centred on the second button row, and its width equals
            ' three cmdJob1 widths plus two 10-pixel gaps, so it spans the first button row.
            .Top = cmdJob7.Top + (cmdJob7.Height - .Height) / 2
            .Left = pcTestData.Left
            .Width = cmdJob1.Width * 3 + 20
        End With
        With lbIntestaQueue
            .Top = cmbJobQueue.Top - .Height
            .Left = cmbJobQueue.Left
            .Width = cmbJobQueue.Width
        End With

        With cmdClose

            ' On a 1920×1080 form this puts the close button at Left ≈ 1786, Top = 972, with a
            ' size of about 53×48.
            .Left = Me.Width * 0.93
            .Top = Me.Height * 0.9
            .Size = New System.Drawing.Point(0.027777777777777776 * Me.Width, 0.044444444444444446 * Me.Height)
        End With
        With PicLines
            .Top = SideGraph1.Top + SideGraph1.Height / 2
            ' MaxSep is the horizontal gap between the main graph's right edge and the side
            ' graphs' left edge. PicLines is capped at 10 pixels less than that gap and centred in
            ' it.
            MaxSep = SideGraph1.Left - MainGraph.Left - MainGraph.Width
            .Width = .Width * dNewRapAsp
            If .Width > MaxSep - 10 Then
                .Width = MaxSep - 10
            End If
            .Left = MainGraph.Left + MainGraph.Width + (MaxSep - .Width) / 2
            ' The height runs from the vertical middle of SideGraph1 to the vertical middle of
            ' SideGraph3.
            .Height = SideGraph3.Top + SideGraph3.Height / 2 - (SideGraph1.Top + SideGraph1.Height / 2)
        End With
        pb_RunningTest.Left = MainGraph.Left + MainGraph.Width - pb_RunningTest.Width
        lbl_currenttest.Left = pb_RunningTest.Left
        ' Row index is the graph (0 main, 1 to 4 side graphs); column 0 to 3 holds Top, Left,
        ' Width, Height.
        GraphSize(0, 0) = MainGraph.Top
        GraphSize(0, 1) = MainGraph.Left
        GraphSize(0, 2) = MainGraph.Width
        GraphSize(0, 3) = MainGraph.Height
        GraphSize(1, 0) = SideGraph1.Top
        GraphSize(1, 1) = SideGraph1.Left
        GraphSize(1, 2) = SideGraph1.Width
        GraphSize(1, 3) = SideGraph1.Height
        GraphSize(2, 0) = SideGraph2.Top
        GraphSize(2, 1) = SideGraph2.Left
        GraphSize(2, 2) = SideGraph2.Width
        GraphSize(2, 3) = SideGraph2.Height
        GraphSize(3, 0) = SideGraph3.Top
        GraphSize(3, 1) = SideGraph3.Left
        GraphSize(3, 2) = SideGraph3.Width
        GraphSize(3, 3) = SideGraph3.Height
        GraphSize(4, 0) = SideGraph4.Top
        GraphSize(4, 1) = SideGraph4.Left
        GraphSize(4, 2) = SideGraph4.Width
        GraphSize(4, 3) = SideGraph4.Height
        ' Row index is the label slot, with column 0 for Top and column 1 for Left; row 0 uses the
        ' main graph's own corner.
        LabelPos(0, 0) = MainGraph.Top
        LabelPos(0, 1) = MainGraph.Left
        LabelPos(1, 0) = lblgrh2.Top
        LabelPos(1, 1) = lblgrh2.Left
        LabelPos(2, 0) = lblgrh3.Top
        LabelPos(2, 1) = lblgrh3.Left
        LabelPos(3, 0) = lblgrh4.Top
        LabelPos(3, 1) = lblgrh4.Left


    End Sub

#End Region
#Region "Job List"

#Region "Job List"
    ''' <summary>
    ''' Clearing DataSource and Text before rebinding forces the combo to reload the queue instead
    ''' of keeping the old binding. Items show ARTICLE, and SelectedValue yields IDJOB. A non-zero
    ''' iJob reselects that job by its IDJOB, while 0 leaves the default selection. Changing the
    ''' selection this way can raise SelectedIndexChanged.
    ''' </summary>
    Private Sub GetJobList(ByVal iJob As Integer)


        Me.cmbJobQueue.DataSource = Nothing
        Me.cmbJobQueue.Text = ""
        Me.cmbJobQueue.Refresh()
        Me.cmbJobQueue.DataSource = objJobQueue.GetJobList
        Me.cmbJobQueue.DisplayMember = "ARTICLE"
        Me.cmbJobQueue.ValueMember = "IDJOB"
        Me.cmbJobQueue.Refresh()
        ' QueueLen records the number of jobs now in the queue.
        QueueLen = cmbJobQueue.Items.Count

        If cmbJobQueue.Items.Count = 0 Then
            Me.cmbJobQueue.Text = ""
            ' With an empty queue cmdJob3's caption is blanked. Otherwise it is restored from its
            ' Tag.
            Me.cmdJob3.Text = ""

        Else
            Me.cmdJob3.Text = Me.cmdJob3.Tag
        End If

        If iJob <> 0 Then
            Me.cmbJobQueue.SelectedValue = iJob
        End If

    End Sub

    Private Sub cmbJobQueue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbJobQueue.KeyDown
        ' Every key press is swallowed so the combo cannot be typed into. PreviewKeyDown is raised
        ' before KeyDown, so the Delete handling below still runs.
        e.SuppressKeyPress = True
    End Sub
    Private Sub cmbJobQueue_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbJobQueue.MouseUp
        ' The delete menu opens only on right-click, only when KeepJob is not "N", and only when
        ' the queue has items.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        If objParam.KeepJob = "N" Then Exit Sub
        If cmbJobQueue.Items.Count = 0 Then Exit Sub


        ' With no job text the single-delete entry is shown as a disabled placeholder.
        If Me.cmbJobQueue.Text.Trim = "" Then
            DeleteSingle.Text = " - - - "
            DeleteSingle.Enabled = False
        Else
            DeleteSingle.Text = ObjGlobalization.GetMessage("DelSingle", Me.cmbJobQueue.Text)
            DeleteSingle.Enabled = True
        End If
        DeleteAll.Text = ObjGlobalization.GetMessage("DelAll", Me.cmbJobQueue.Text)
        ' The menu opens at the combo's top-left corner, converted to screen coordinates through
        ' its parent.
        DeleteMenu.Show(cmbJobQueue.Parent.PointToScreen(cmbJobQueue.Location))

    End Sub

    Private Sub cmbJobQueue_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cmbJobQueue.PreviewKeyDown
        ' Only the Delete key is handled. Without Shift nothing is deleted, but the combo is still
        ' cleared and the list and job data reloaded.
        If e.KeyCode <> Keys.Delete Then Exit Sub
        If e.Shift Then
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZDelete", "")
                .mboxMsgText = ObjGlobalization.GetMessage("Msg109", Me.cmbJobQueue.Text)
                .mboxIcon = frmMsgBox.IconType.iError
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZYes", "")
                .mboxCmd2Text = ObjGlobalization.GetMessage("ZNo", "")
                .mboxCmd3Text = ""
                .mboxCmd1Tag = "Yes"
                .mboxCmd2Tag = "No"
                .mboxCmd3Tag = ""
                .ShowDialog()
                ' Answering No leaves the list untouched.
                If .mboxRetVal = "No" Then Exit Sub
            End With
            Try
                ' The job record is deleted first, with IsTemporary set, then its queue entry.
                ' Both use JobToProcess, the value set from the last handled selection, not the
                ' combo text used in the messages. If the first Delete throws, the queue entry is
                ' kept and the error message is shown.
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
                    .mboxMsgText = ObjGlobalization.GetMessage("Msg110", Me.cmbJobQueue.Text)
                    .mboxIcon = frmMsgBox.IconType.iError
                    .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                    .mboxCmd2Text = ""
                    .mboxCmd3Text = ""
                    .ShowDialog()
                End With
            Catch ex As Exception
                With frmMsgBox
                    .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
                    .mboxMsgText = ObjGlobalization.GetMessage("Msg111", Me.cmbJobQueue.Text)
                    .mboxIcon = frmMsgBox.IconType.iError
                    .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                    .mboxCmd2Text = ""
                    .mboxCmd3Text = ""
                    .ShowDialog()
                End With
            End Try
        End If
        ' Reloading with 0 selects no specific job before GetJobData refreshes the details.
        Me.cmbJobQueue.Text = ""
        Me.GetJobList(0)
        Me.GetJobData()
    End Sub
    Private Sub cmbJobQueue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbJobQueue.SelectedIndexChanged
        ' Selection changes update JobToProcess only while bRunning is true and the consumer is
        ' not running. This also covers the changes raised by rebinding in GetJobList.
        If Not bRunning Then Exit Sub
        If objConsumer.IsConsumerRunning Then Exit Sub
        JobToProcess = cmbJobQueue.SelectedValue
        GetJobData()
    End Sub

#End Region
#End Region

End Class
