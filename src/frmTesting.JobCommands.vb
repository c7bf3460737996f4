' The partial form runs the job testing screen. On load it styles the graphs, loads the job queue
' and draws the last job's grid into an off-screen bitmap. Its buttons let the user create, copy,
' start, resume or suspend jobs. Starting a job goes through cmdJob3_Click: it loads the job,
' writes its queue status, prepares the graphs, opens the serial port and starts objConsumer's
' thread. The caption of cmdJob3 serves as state: it holds one entry of cmdb3Desc, and GetJobData
' sets that entry from the queue status, so cmdb3Desc must be filled before GetJobData runs.
Option Strict On

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    Private Sub frmTesting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bRunning = False
        ZedDashColor = Color.SlateGray

        ' Temporary tables are cleared only when KeepJob is exactly "N"; any other value keeps the
        ' previous temporary data.
        If objParam.KeepJob = "N" Then ClearTempTables()

        ObjGlobalization.SetControlsAttribute(Me)

        ' The designer caption carries the command texts separated by "|". Entry 0 starts a job,
        ' entry 1 suspends it and entry 2 replays stored readings before starting. A caption with
        ' fewer than three parts makes later indexing of cmdb3Desc fail.
        cmdb3Desc = cmdJob3.Text.Split("|"c)

        cmdJob3.Text = cmdb3Desc(0)
        cmdJob3.Tag = cmdJob3.Text

        objConsumer = New clsTTSConsumer

        SetZedBack(MainGraph)
        SetZedBack(SideGraph1)
        SetZedBack(SideGraph2)
        SetZedBack(SideGraph3)
        SetZedBack(SideGraph4)

        MainGraph_tm1.Text = "Show groupped by bobbin"
        MainGraph_tm2.Text = "Show breaking points only"

        MainGraph_tm1.Tag = "MG1"
        MainGraph_tm2.Tag = "MG2"

        LabelColor(0) = Color.PaleGoldenrod
        LabelColor(1) = Color.Black
        LabelColor(2) = Color.PaleGoldenrod
        LabelColor(3) = Color.Black

        MoveControls()

        lbJobOnWork.Text = ""

        cmdJob5.Tag = "-1"

        ' This turns off the check that throws when a control is used from a thread other than the
        ' one that created it.
        Control.CheckForIllegalCrossThreadCalls = False

        objJobQueue.ActiveConnection = MainConnection
        objJobQueue.CleanUp()

        objConsumer.ConnectionString = objParam.MainConnection

        ' After the queue combo is filled, a non-empty selection is loaded at once so that the
        ' cmdJob3 caption matches that job's queue status.
        GetJobList(0)

        If cmbJobQueue.Text.Trim <> "" Then
            JobToProcess = CInt(cmbJobQueue.SelectedValue)
            GetJobData()
        End If

        '1) Clear the dashboard
        lblDashboard_1A.Text = ""
        lblDashboard_2A.Text = ""
        lblDashboard_3A.Text = ""
        MainGraph.GraphPane.Title.Text = ""

        SideGraph1.GraphPane.Title.Text = ""
        SideGraph1.GraphPane.XAxis.Title.Text = ""
        SideGraph1.GraphPane.IsPenWidthScaled = False
        SideGraph2.GraphPane.Title.Text = ""
        SideGraph2.GraphPane.XAxis.Title.Text = ""
        SideGraph2.GraphPane.IsPenWidthScaled = False
        SideGraph3.GraphPane.Title.Text = ""
        SideGraph4.GraphPane.Title.Text = ""

        Me.Refresh()

        'Read if last job is group by bobbin or not
        'then show data based on it

        MyPicGraph = pcTestData
        DrawFormat.Alignment = StringAlignment.Center
        ' The bitmap matches the picture box size. The Draw methods paint into it through Grafico,
        ' and the box receives it only after drawing ends.
        Bmp = New Bitmap(MyPicGraph.Width, MyPicGraph.Height)
        Grafico = Graphics.FromImage(Bmp)

        '=> R E A D   D A T A   F R O M   D A T A B A S E
        objJob.ActiveConnection = MainConnection
        ' The last job is read from the permanent tables (IsTemporary False), while GetJobData
        ' reads the queued job from the temporary ones.
        objJob.IDJOB = objParam.LastJob
        objJob.IsTemporary = False
        objJob.GetData()
        ComputeAllGraphs(True)

        ' The grid and graph grouping both follow the stored job. When no job is found, an empty
        ' grid is drawn with arguments 0 and 5.
        If objJob.pFound = True Then
            bGridGroupped = objJob.DISPLAY_SHOWGROUPPEDBYBOBIN
            bGraphGroupped = objJob.DISPLAY_SHOWGROUPPEDBYBOBIN
            DrawFixed()
            DrawHeader()
            DrawBody()
            DrawFooter()
        Else
            DrawEmptyGrid(0, 5)
        End If

        MyPicGraph.Image = Bmp

        ' bRunning stays False for the whole of the load and becomes True only after every step
        ' above has finished.
        bRunning = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim frmTemp As frmMsgBox
        ' The form refuses to close while the consumer runs: it shows a warning and returns
        ' without destroying anything.
        If objConsumer.IsConsumerRunning Then
            frmTemp = frmMsgBox
            With frmTemp
                .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
                .mboxMsgText = ObjGlobalization.GetMessage("ZJobRun", "")
                .mboxIcon = frmMsgBox.IconType.iError
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
            frmTemp = Nothing
            Return
        End If

        objConsumer.Destroy()
        objConsumer = Nothing
        Me.Close()
    End Sub

    Private Sub cmdJob4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdJob4.Click
        Dim frmTemp As frmPrograms

        frmTemp = frmPrograms
        With frmTemp
            .cmdCopia.Visible = True
            .cmdElimina.Visible = True
            .cmdModifica.Visible = True
            .cmdNuovo.Visible = True
            .ShowDialog()
        End With
        frmTemp = Nothing
    End Sub

    Private Sub cmdJob1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdJob1.Click
        Dim iJobSelected As Integer = 0
        Dim frmTemp As frmNewJob

        'Ricorda il job che sta lavorando
        If objConsumer.IsConsumerRunning Then iJobSelected = CInt(cmbJobQueue.SelectedValue)

        ' The flag is set before the program selector opens. If it is still True after the
        ' selector closes, the handler returns without creating a job.
        gbFormExited = True
        frmSelectProg.ShowDialog()
        If gbFormExited Then Return

        frmTemp = frmNewJob
        With frmTemp
            .RunMode = 0
            .ProgramRow = objProgram
            .ShowDialog()
        End With
        frmTemp = Nothing

        Me.Refresh()
        ' The list is reloaded with the running job kept selected; iJobSelected is 0 when no
        ' consumer was running.
        GetJobList(iJobSelected)

        ' When nothing is running and the new-job dialog left a positive NextJobToRun, that job is
        ' selected and started at once by calling the start handler directly.
        If objConsumer.IsConsumerRunning = False AndAlso NextJobToRun > 0 Then
            iJobSelected = NextJobToRun
            GetJobList(iJobSelected)
            cmdJob3_Click(sender, e)
        End If
    End Sub

    Private Sub frmTesting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub ShowPreviousData()
        Dim dTbl As New DataTable
        Dim dA As SqlClient.SqlDataAdapter

        Dim drW As DataRow
        Dim iIndex As Integer
        ' Only readings whose BTime_mS is not -1 are replayed, in test order. For each row, iIndex
        ' counts from 1 and is passed to plotting, the progress bar and MoreData, and then the
        ' grid body is redrawn.
        dA = New SqlClient.SqlDataAdapter( _
                    "SELECT * FROM TestTemp WHERE IdJob=@IdJob AND BTime_mS <> -1" & _
                    " ORDER BY TestNum,TestWithin", _
                    MainConnection)
        dA.SelectCommand.Parameters.AddWithValue("@IdJob", objJob.IDJOB)
        dA.FillSchema(dTbl, SchemaType.Source)
        dA.Fill(dTbl)
        iIndex = 0
        For Each drW In dTbl.Rows
            iIndex = iIndex + 1
            Call PlotSingle(drW, iIndex)
            UpdateProgressBar(iIndex)

            MoreData(drW, iIndex, objJob.DISPLAY_SHOWGROUPPEDBYBOBIN, True)
            DrawBody()
        Next

        ' The footer and the image assignment run once after the loop; with no rows, only the
        ' footer is added.
        DrawFooter()
        MyPicGraph.Image = Bmp
    End Sub

    Private Sub cmdJob3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdJob3.Click
        Dim ex As Exception

        If cmdJob3.Text = "" Then Return
        Call objLog.AddItem("Now acting on job with " & cmdJob3.Text & " command")

        Select Case cmdJob3.Text

            ' Start and resume share all of the setup. They differ only in that resume replays
            ' stored readings while start calls InitgVal.
            Case cmdb3Desc(0), cmdb3Desc(2)
                JobToProcess = CInt(cmbJobQueue.SelectedValue)
                Call GetJobData()

                Call ChangeJobStatus(0)

                If Not PrepareJobToRun() Then
                    Call objLog.AddItem("No job prepare ")
                    cmbJobQueue.Enabled = True
                    Exit Select
                End If

                Call PrepareGraph()

                If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
                    ' gComputeCV is the number of tests divided by 50, and the count depends on
                    ' grouping. For example, grouped with TESTNUM 120 gives CInt(2.4) = 2, and
                    ' ungrouped 20 x 10 gives 4. CInt rounds half to even, so 125 gives 2. Fewer
                    ' than 25 tests gives 0, which the next line raises to 1.
                    gComputeCV = CInt(objJob.TESTNUM / 50.0)
                Else
                    gComputeCV = CInt(objJob.TESTNUM * objJob.TESTWITHIN / 50.0)
                End If

                If gComputeCV < 1 Then gComputeCV = 1

                Call objLog.AddItem("Now job has been prepared")

                If cmdJob3.Text = cmdb3Desc(2) Then
                    ShowPreviousData()
                Else
                    InitgVal()
                End If

                cmbJobQueue.Enabled = False

                bGraphStatus = False 'Temporarly disable timer
                bGraphGroupped = False

                Try
                    ' DateAndTime.Timer returns the seconds elapsed since midnight.
                    dStartTime = DateAndTime.Timer
                    Call objLog.AddItem("Now initializing and opening serial port")
                    gSerialPort.TT_Initialize(objParam.SerialPort)

                    With objConsumer
                        .IdJob = JobToProcess
                        lbJobOnWork.Text = ObjGlobalization.GetMessage("JobDesc", objJob.IDJOB.ToString & " (" & objJob.ARTICLE.Trim & ")")
                        .MaxTestNum = objJob.TESTNUM
                        .MaxTestWithin = objJob.TESTWITHIN
                        .ConnectionString = objParam.MainConnection
                        Call objLog.AddItem("Now starting objConsumer")
                        .StartThread()
                    End With
                    ' The caption switches to the suspend command once the consumer runs, so the
                    ' next click takes the suspend branch.
                    If objConsumer.IsConsumerRunning Then
                        cmdJob3.Text = cmdb3Desc(1)
                    End If

                Catch ex
                    Call objLog.AddItem("Error occured during job start: " & ex.Message)
                    With frmMsgBox
                        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
                        .mboxMsgText = ObjGlobalization.GetMessage("Msg107", "")
                        .mboxIcon = frmMsgBox.IconType.iError
                        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                        .mboxCmd2Text = ""
                        .mboxCmd3Text = ""
                        .ShowDialog()
                    End With
                End Try

                ' Reached after both a successful start and a failed one; the selector is
                ' re-enabled only when the job did not start.
                If Not objConsumer.IsConsumerRunning Then
                    cmbJobQueue.Enabled = True
                End If

            ' Suspending only sets the consumer's SuspendJob flag after showing the wait cursor
            ' and disabling controls; nothing in this branch restores them.
            Case cmdb3Desc(1)
                Me.Cursor = Cursors.WaitCursor
                ChangeControlStatus(False)
                objConsumer.SuspendJob = True

        End Select

    End Sub

    Private Sub cmdJob2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdJob2.Click
        Dim frmTemp As frmNewJob
        ' The local objJob hides the form-level job, so this lookup leaves the loaded job
        ' untouched.
        Dim objJob As New clsJob

        Dim bIsFound As Boolean

        objJob.ActiveConnection = MainConnection
        objJob.IsTemporary = True
        objJob.GetMaxKey()

        ' The temporary tables are tried first, then the permanent ones. A key of 0 counts as not
        ' found.
        bIsFound = objJob.pFound And (objJob.IDJOB <> 0)
        If bIsFound = False Then
            objJob.IsTemporary = False
            objJob.GetMaxKey()
            bIsFound = objJob.pFound And (objJob.IDJOB <> 0)
        End If

        If bIsFound = False Then
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
                .mboxMsgText = ObjGlobalization.GetMessage("Msg108", "")
                .mboxIcon = frmMsgBox.IconType.iError
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
            Exit Sub
        End If

        frmTemp = frmNewJob
        With frmTemp
            .RunMode = 3
            .LastJobID = objJob.IDJOB
            ' ReadFromTemp tells the dialog which table set the copied job ID came from.
            .ReadFromTemp = objJob.IsTemporary
            .ShowDialog()
        End With
        frmTemp = Nothing

        Me.Refresh()
        GetJobList(0)
    End Sub

    Private Sub SetControlli()
        ' SetControlli clears the current-test label, the queue combo text and the progress bar.
        lbl_currenttest.Text = ""
        cmbJobQueue.Text = ""
        pb_RunningTest.Value = 0
        pb_RunningTest.Refresh()
    End Sub

    Private Sub SetZedBack(ByVal zg As ZedGraph.ZedGraphControl)
        Dim t As ZedGraph.GraphPane
        t = zg.GraphPane
        ' The resource texture fills the whole pane. Hiding the chart fill lets the texture show
        ' behind the plot area.
        t.Fill = New ZedGraph.Fill( _
                New TextureBrush(My.Resources.ZedBkg))
        t.Chart.Fill.IsVisible = False
    End Sub

    Private Sub GetJobData()
        objJob.ActiveConnection = MainConnection
        objJob.IDJOB = JobToProcess
        objJob.IsTemporary = True
        objJob.GetData()
        ' The total is TESTNUM times TESTWITHIN; for example, 10 tests with 5 each shows "Test
        ' 0/50".
        lbl_currenttest.Text = "Test 0/" & (objJob.TESTNUM * objJob.TESTWITHIN).ToString

        ' For a missing job the caption falls back to start, or to empty when the queue is empty,
        ' and IDJOB is set to -1.
        If objJob.pFound = False Then
            cmdJob3.Visible = True
            cmdJob3.Text = cmdb3Desc(0)
            If QueueLen = 0 Then cmdJob3.Text = ""
            objJob.IDJOB = -1
            Exit Sub
        End If

        objJobQueue.IDJOB = objJob.IDJOB
        ' Any failure reading the queue row is treated as status -1, which hides the button.
        Try
            objJobQueue.GetData()
        Catch ex As Exception
            objJobQueue.JOBSTATUS = -1
        End Try

        ' Status 0 shows the suspend command, 1 and 2 show start, and 3 shows the
        ' resume-with-replay command. Any other value leaves the caption unchanged.
        Select Case objJobQueue.JOBSTATUS
            Case -1 'Not found
                cmdJob3.Visible = False
            Case 0 'Waiting ro be executed
                cmdJob3.Visible = True
                cmdJob3.Text = cmdb3Desc(1)
            Case 1, 2 'Start and Restart - We return the same command
                cmdJob3.Visible = True
                cmdJob3.Text = cmdb3Desc(0)
                If QueueLen = 0 Then cmdJob3.Text = ""
            Case 3
                cmdJob3.Visible = True
                cmdJob3.Text = cmdb3Desc(2)
        End Select
    End Sub

    ''' <summary>
    ''' The row is read before writing, and the update runs only when the row exists. IDJOB is set
    ''' again before Update.
    ''' </summary>
    Private Sub ChangeJobStatus(ByVal iNewStatus As Integer)
        objJobQueue.IDJOB = JobToProcess
        Try
            objJobQueue.GetData()
            If objJobQueue.pFound = True Then
                objJobQueue.IDJOB = JobToProcess
                objJobQueue.JOBSTATUS = iNewStatus
                objJobQueue.Update()
            End If
        Catch ex As Exception
            ' No row found, so nothing will be done.
        End Try
    End Sub
End Class
