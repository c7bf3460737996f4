' Reacts to the events raised by the background test consumer, and handles graph layout and zoom
' commands for the testing form. The reader-error, stop and pause paths close the shared serial
' port, save and restart the log, set a job status and reload the job list. Some paths also send a
' final command through SendLastCommand, or rebuild the consumer and byte queues in
' DestroyObjects. PrepareJobToRun loads the selected job, resets statistics and limits, and lays
' out the graphs through MoveGraphs, which rotates the graphs across the slots held in GraphSize
' and LabelPos. Right-click menus switch MainGraph between display modes or zoom the side graphs.
Imports System.Data.SqlClient
Imports ZedGraph
Imports System.Windows.Forms
Imports System.Threading
Imports System.Math

Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

#Region "Eventi della classe"

    ''' <summary>
    ''' Raised when the consumer runs out of work. The user must close the modal warning before the
    ''' controls are re-enabled and the job list and job data are reloaded.
    ''' </summary>
    Private Sub objConsumer_JobEmpty(ByVal sender As Object) Handles objConsumer.ThreadEmpty
        '*** Questo codice è eseguito nel thread del FORM affinchè funzioni la formattazione
        objLog.AddItem("Now Entering JobEmpty sub")
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
            .mboxMsgText = ObjGlobalization.GetMessage("Msg112", "")
            .mboxIcon = frmMsgBox.IconType.iWarning
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
            .mboxCmd2Text = ""
            .mboxCmd3Text = ""
            .ShowDialog()
        End With
        ' The controls are reset before the queue combo is enabled, and the list is reloaded
        ' before the data of the selected job is read.
        SetControlli()
        cmbJobQueue.Enabled = True
        GetJobList(0)
        GetJobData()

    End Sub


    Private Sub objConsumer_ReaderError(ByVal sender As Object, ByVal e As Exception) Handles objConsumer.ThreadReaderError
        '**** Gestione dell'errore nel thread del DataReader non ancora ripulito - Questo codice è eseguito nel thread del FORM affinchè funzioni la formattazione
        objLog.AddItem("JE - Now Entering JobError sub from " & sender.ToString)
        ' The trimmed exception message is used as the message key for ObjGlobalization. The
        ' description is passed as GetMessage's second argument.
        Dim sErrorCode As String
        Dim sErrorDescr As String
        sErrorCode = e.Message.Trim
        sErrorDescr = ""
        ' A blank message falls back to the Msg113 key, with a description that points to the log
        ' file.
        If sErrorCode = "" Then
            sErrorCode = "Msg113"
            sErrorDescr = e.Message & vbCrLf & vbCrLf & "Please take a look at the log file"
        End If
        ' Any message whose first seven characters are HELP64T, in any letter case, collapses to
        ' that key with no description. For example, "help64t: timeout" becomes "HELP64T".
        If sErrorCode.Length >= 7 AndAlso sErrorCode.Substring(0, 7).ToUpper = "HELP64T" Then
            sErrorCode = "HELP64T"
            sErrorDescr = ""
        End If
        objLog.AddItem("JE - Now showing error form with code " & sErrorCode & " " & sErrorDescr)
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
            ' The raw code is shown above the localized text, so the user sees the key even when
            ' no translation exists.
            .mboxMsgText = "Error " & sErrorCode & vbCrLf & ObjGlobalization.GetMessage(sErrorCode, sErrorDescr)
            .mboxIcon = frmMsgBox.IconType.iExit
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZBtnStopJob", "")
            .mboxCmd2Text = ""
            .mboxCmd3Text = ""
            .ShowDialog()
        End With
        ' The port is closed only after the user dismisses the dialog. The log is then written out
        ' and restarted, so the next job begins a fresh log.
        objLog.AddItem("JE - Now closing serial port")
        gSerialPort.Close()

        objLog.AddItem("--- END OF LOG ---")
        objLog.SaveLog()
        objLog.Initialize()

        SetControlli()
        cmbJobQueue.Enabled = True

        ' After a reader error the job is set back to status 1 before the list is reloaded, so the
        ' reloaded list reflects the new status.
        ChangeJobStatus(1)
        GetJobList(0)
        GetJobData()

    End Sub

    ''' <summary>
    ''' Handles an error that the consumer reports while it keeps running. The consumer thread is
    ''' suspended while the modal dialog is open, then resumed with the user's choice.
    ''' </summary>
    Private Sub objConsumer_EventError(ByVal sender As Object, ByVal sErrorToShow As String, ByVal sErrorCode As String, ByVal bRepeat As Boolean) Handles objConsumer.ConsumerEventError
        objLog.AddItem("Now Entering ThreadEventError sub")
        objConsumer.SuspendThread(False)

        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
            .mboxMsgText = "Error " & sErrorToShow & vbCrLf & ObjGlobalization.GetMessage(sErrorCode, "")
            ' When bRepeat is true the user gets a second button tagged "Prob" next to Stop.
            ' Otherwise only the Stop button is offered.
            If bRepeat Then
                .mboxIcon = frmMsgBox.IconType.iWarning
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZBtnStopJob", "")
                .mboxCmd2Text = ObjGlobalization.GetMessage("ZBtnProbJob", "")
                .mboxCmd1Tag = "Stop"
                .mboxCmd2Tag = "Prob"
            Else
                .mboxIcon = frmMsgBox.IconType.iExit
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZBtnStopJob", "")
                .mboxCmd1Tag = "Stop"
                .mboxCmd2Tag = ""
            End If
            .mboxCmd3Text = ""
            .mboxCmd3Tag = ""
            .ShowDialog()

            ' StopTheJob becomes true only when the dialog returns the Stop tag. Any other return
            ' value, including Prob, lets the job continue after ResumeThread.
            objConsumer.StopTheJob = (.mboxRetVal = "Stop")
            objConsumer.ResumeThread()
        End With

    End Sub

    ''' <summary>
    ''' Runs when the consumer thread ends. bThreadCompleted is false when the run did not finish by
    ''' itself.
    ''' </summary>
    Private Sub objConsumer_ThreadStopped(ByVal sender As Object, ByVal bThreadCompleted As Boolean) Handles objConsumer.ThreadStopped
        objLog.AddItem("Now entering ThreadStopped sub")

        objLog.AddItem("Now closing serial port")
        ' The shared port is closed before SendLastCommand opens its own communication on the
        ' configured port.
        gSerialPort.Close()

        ' The final command is sent only for interrupted runs. A completed run goes straight to
        ' saving the log.
        If Not bThreadCompleted Then
            SendLastCommand()
        End If

        objLog.AddItem("--- END OF LOG ---")
        objLog.SaveLog()
        objLog.Initialize()

        cmbJobQueue.Enabled = True
        SetControlli()
        ' Status 1 is set before GetJobList, so the reloaded list reflects the new status.
        ChangeJobStatus(1)

        GetJobList(0)
        GetJobData()

    End Sub

    ''' <summary>
    ''' An iAutomatic of -1 asks the user what to do through frmWhatToDo. Any other value is taken
    ''' directly as the choice, with the same meanings as the cases below.
    ''' </summary>
    Private Sub objConsumer_Suspended(ByVal sender As Object, ByVal iAutomatic As Integer) Handles objConsumer.ConsumerSuspended
        objLog.AddItem("Now Entering ThreadSuspended sub")

        Me.Cursor = Cursors.Default 'Icon della freccina

        With frmWhatToDo
            If iAutomatic = -1 Then
                ' gWhatToDo is preset to 1, so it stays on "continue" unless the dialog changes
                ' it.
                gWhatToDo = 1
                .ShowDialog()
            Else
                gWhatToDo = iAutomatic
            End If
            ChangeControlStatus(True)
            ' StopTheJob is cleared before every branch, so a stop request left over from an
            ' earlier error does not carry into a restarted thread. Values other than 1 to 4 only
            ' re-enable controls and clear this flag.
            objConsumer.StopTheJob = False
            Select Case gWhatToDo
                Case 1      'Si vuole continuare
                    objConsumer.RestartThread()
                Case 2      'Mettere in pausa
                    ' Pausing stores the thread state, shuts down the hardware and log, marks the
                    ' job with status 3, then rebuilds the consumer, so a later run starts from a
                    ' new instance.
                    objConsumer.SuspendThreadAndStore()
                    objLog.AddItem("Now closing serial port")
                    gSerialPort.Close()
                    SendLastCommand()

                    objLog.AddItem("--- END OF LOG ---")
                    objLog.SaveLog()
                    objLog.Initialize()

                    cmbJobQueue.Enabled = True
                    SetControlli()
                    ChangeJobStatus(3)

                    GetJobList(0)
                    GetJobData()
                    DestroyObjects()
                Case 3      'Stoppare il JOB
                    ' The two stop variants differ in the first two flags of StopThread. Case 4
                    ' also calls ClearJob on the consumer before it is rebuilt.
                    objConsumer.StopThread(False, True, True, False)
                    cmbJobQueue.Enabled = True
                    DestroyObjects()
                Case 4      'Stoppare il JOB e MODIFICARNE LO STATO
                    objConsumer.StopThread(True, False, True, False)
                    objConsumer.ClearJob()
                    cmbJobQueue.Enabled = True
                    DestroyObjects()
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Replaces the consumer and both byte queues with new instances. objConsumer is bound through
    ''' Handles clauses, so assigning a new object reconnects this file's event handlers to it.
    ''' </summary>
    Private Sub DestroyObjects()
        objConsumer = Nothing
        ' DoEvents lets pending messages be processed between dropping the old objects and
        ' creating the new ones.
        Windows.Forms.Application.DoEvents()
        objConsumer = New clsTTSConsumer
        ' The new consumer has no connection string until it is set here from
        ' objParam.MainConnection.
        objConsumer.ConnectionString = objParam.MainConnection

        MainGraph.Enabled = True
        SideGraph1.Enabled = True
        SideGraph2.Enabled = True
        SideGraph3.Enabled = True
        SideGraph4.Enabled = True


        Windows.Forms.Application.DoEvents()

        gBigQueue = Nothing
        gLittleQueue = Nothing

        Windows.Forms.Application.DoEvents()

        gLittleQueue = New clsTTSByteQueue
        gBigQueue = New clsTTSByteArrQueue
        ' Both queues are cleared right after construction, so they start empty whatever their
        ' constructors do.
        gLittleQueue.Clear()
        gBigQueue.Clear()

    End Sub

    ''' <summary>
    ''' Refurbishes the temporary test data of JobToProcess through clsTest, then returns the job to
    ''' status 1.
    ''' </summary>
    Private Sub RefurbishJob()
        Dim oTest As New clsTest()
        oTest.ActiveConnection = MainConnection
        oTest.IsTemporary = True
        oTest.IDJOB = JobToProcess
        oTest.Refurbish()

        ChangeJobStatus(1)

    End Sub

    ''' <summary>
    ''' Sends two closing commands to the device on a new communication. Failures are swallowed, so
    ''' callers continue their shutdown even when the device does not answer.
    ''' </summary>
    Private Sub SendLastCommand()
        'Qui devo inviare il comando SENZA TENSIONE
        Dim oComm As New clsCommunication
        Try
            ' The PC and device addresses are narrowed with CByte, so each must fit in 0 to 255 or
            ' the conversion throws, which the Catch below absorbs.
            Call oComm.TT_Initialize(objParam.SerialPort, CByte(objParam.PCAddress), CByte(objParam.DevAddress), objParam.ComTimeout)     'Inizializzo la comunicazione
            Call oComm.TT_Communique(0, 0, 0, 0, 0, 18)     'Invio il comando che spegne il motore avanti indietro
            Call oComm.TT_Communique(0, 0, 0, 0, 0, 11)     'Invio il comando che mette tutti i morsetti a zero
            Call oComm.Close()      'Chiudo la comunicazione
        Catch ex As Exception
            'Ignoriamo l'errore...
            Try
                ' Close is retried after a failure, and its own failure is ignored as well.
                Call oComm.Close()      'Chiudo la comunicazione
            Catch
            End Try
        End Try

    End Sub


#End Region

#Region "Eventi delle Pagine"

    ''' <summary>
    ''' Each click moves the layout one slot forward and wraps after 3: 0, 1, 2, 3, 0.
    ''' </summary>
    Private Sub cmdJob9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJob9.Click
        GraphPos += 1
        If GraphPos > 3 Then GraphPos = 0
        MoveGraphs(GraphPos)

    End Sub

    ''' <summary>
    ''' iPos is the slot that MainGraph takes. SideGraph1, SideGraph2 and the SideGraph3/SideGraph4
    ''' pair take the next slots in turn, wrapping at 3. For example, iPos 1 puts MainGraph in slot
    ''' 1, SideGraph1 in 2, SideGraph2 in 3 and the pair in 0.
    ''' </summary>
    Private Sub MoveGraphs(ByVal iPos As Integer)

        ' The graphs are hidden while they move and resize, then shown again once all bounds are
        ' set.
        MainGraph.Visible = False
        SideGraph1.Visible = False
        SideGraph2.Visible = False
        SideGraph3.Visible = False
        SideGraph4.Visible = False

        ' The boxes are removed before the redraw and added back afterwards. Removing them first
        ' also keeps repeated calls from adding each box twice.
        MainGraph.GraphPane.GraphObjList.Remove(Box1)
        MainGraph.GraphPane.GraphObjList.Remove(Box2)
        SideGraph1.GraphPane.GraphObjList.Remove(Box3)
        SideGraph2.GraphPane.GraphObjList.Remove(Box4)


        'Main Graph (curve in più)
        With MainGraph
            ' GraphSize columns are 0 top, 1 left, 2 width and 3 height for a slot.
            .Top = GraphSize(iPos, 0)
            .Left = GraphSize(iPos, 1)
            .Width = GraphSize(iPos, 2)
            .Height = GraphSize(iPos, 3)
        End With

        iPos += 1
        If iPos > 3 Then iPos = 0

        'Side 1 - Secondo posto (statistiche)
        With SideGraph1
            .Top = GraphSize(iPos, 0)
            .Left = GraphSize(iPos, 1)
            .Width = GraphSize(iPos, 2)
            .Height = GraphSize(iPos, 3)
            ' A side graph placed in slot 0 is moved down and shortened by 15 pixels, keeping its
            ' bottom edge. MainGraph uses slot 0 at full size.
            If iPos = 0 Then
                .Top += 15
                .Height -= 15
            End If
        End With
        lblgrh2.Top = LabelPos(iPos, 0)
        lblgrh2.Left = LabelPos(iPos, 1)
        lblgrh2.ForeColor = LabelColor(iPos)

        iPos += 1
        If iPos > 3 Then iPos = 0

        'Side 2 - Terzo posto (diagramma di istogramma)
        With SideGraph2
            .Top = GraphSize(iPos, 0)
            .Left = GraphSize(iPos, 1)
            .Width = GraphSize(iPos, 2)
            .Height = GraphSize(iPos, 3)
            If iPos = 0 Then
                .Top += 15
                .Height -= 15
            End If
        End With
        lblgrh3.Top = LabelPos(iPos, 0)
        lblgrh3.Left = LabelPos(iPos, 1)
        lblgrh3.ForeColor = LabelColor(iPos)

        iPos += 1
        If iPos > 3 Then iPos = 0

        'Side TripleGraph
        With SideGraph3
            .Top = GraphSize(iPos, 0)
            .Left = GraphSize(iPos, 1)
            ' SideGraph3 and SideGraph4 share one slot. For a slot 600 wide, SideGraph3 gets 600 /
            ' 2 - 10 = 290 and SideGraph4 starts at left + 300.
            .Width = CInt(GraphSize(iPos, 2) / 2 - 10)
            .Height = GraphSize(iPos, 3)
            If iPos = 0 Then
                .Top += 15
                .Height -= 15
            End If
        End With
        lblgrh4.Top = LabelPos(iPos, 0)
        lblgrh4.Left = LabelPos(iPos, 1)
        lblgrh4.ForeColor = LabelColor(iPos)

        'Side TripleGraph
        With SideGraph4
            .Top = GraphSize(iPos, 0)
            .Left = GraphSize(iPos, 1) + SideGraph3.Width + 10
            .Width = SideGraph3.Width
            .Height = GraphSize(iPos, 3)
            ' In slot 0 SideGraph4 also gains 10 pixels of width. In any other slot its left edge
            ' and width come from GraphSize row 4 instead of the shared split.
            If iPos = 0 Then
                .Top += 15
                .Height -= 15
                .Width += 10
            Else
                .Left = GraphSize(4, 1)
                .Width = GraphSize(4, 2)
            End If
        End With
        lblgrh5.Top = LabelPos(iPos, 0)
        ' The label follows SideGraph4's final left edge, so it also matches the row-4 override.
        lblgrh5.Left = SideGraph4.Left
        lblgrh5.ForeColor = LabelColor(iPos)

        MainGraph.Visible = True
        SideGraph1.Visible = True
        SideGraph2.Visible = True
        SideGraph3.Visible = True
        SideGraph4.Visible = True

        ' The graphs are refreshed once without the boxes and again after the boxes are added
        ' back.
        MainGraph.Refresh()
        SideGraph1.Refresh()
        SideGraph2.Refresh()

        MainGraph.GraphPane.GraphObjList.Add(Box1)
        MainGraph.GraphPane.GraphObjList.Add(Box2)
        SideGraph1.GraphPane.GraphObjList.Add(Box3)
        SideGraph2.GraphPane.GraphObjList.Add(Box4)

        MainGraph.Invalidate()
        MainGraph.Refresh()
        SideGraph1.Refresh()
        SideGraph2.Refresh()

    End Sub

    ''' <summary>
    ''' Estimates the time left by assuming every unit takes the average so far. For example, 120
    ''' elapsed over 4 of 10 done gives 120 / 4 * 6 = 180. The arithmetic is Double, so an iProg of
    ''' zero gives Infinity or NaN instead of throwing.
    ''' </summary>
    Private Function TimeRemaining(ByVal iProg As Integer, ByVal iTot As Integer) As Double
        'Questa funzione mi calcola i secondi rimanenti
        TimeRemaining = ElapsedSince(dStartTime)
        TimeRemaining = TimeRemaining / (iProg)
        TimeRemaining = TimeRemaining * (iTot - iProg)

    End Function

    ''' <summary>
    ''' Returns False without changing anything when no job is selected. Otherwise it loads the job
    ''' and returns whether it was found. Statistics and grids are reset either way, but the limits,
    ''' lists, progress bar and graph layout are only reset for a found job.
    ''' </summary>
    Private Function PrepareJobToRun() As Boolean
        'Questa funzione prepara il sistema per la visualizzazione del cliclo di lavoro
        Dim j As Integer

        If cmbJobQueue.SelectedValue Is Nothing Then
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
                .mboxMsgText = ObjGlobalization.GetMessage("Msg114", "")
                .mboxIcon = frmMsgBox.IconType.iWarning
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
            Return False
        End If

        Windows.Forms.Application.UseWaitCursor = True

        dMaxData(0) = 0
        dMaxData(1) = 0

        ' ReDim without Preserve discards the earlier point arrays, leaving two empty elements in
        ' each.
        ReDim PXArray(1), PYArray(1), NxArray(1)

        'TAB G1 SPACE - Array di supporto per calcolo valor minimo , massimo, medio e coefficiente di variazione dei dati
        'in tutto ho 25 colonne (codici 0-24) questo vuol dire che il message.dat dalla colonna 27 alla 31 deve restare vuoto per permettere di riempire i vari dati min-max
        For j = 0 To 24
            dMinVal(j) = 0
            dMaxVal(j) = 0
            dTotVal(j) = 0
        Next

        ' JobToProcess is kept as a field, so later code and RefurbishJob work on the job chosen
        ' here.
        JobToProcess = cmbJobQueue.SelectedValue

        objJob.ActiveConnection = MainConnection
        objJob.IDJOB = JobToProcess
        objJob.IsTemporary = True
        objJob.GetData()

        'Creazione delle griglie
        GridSetup(objJob.DISPLAY_SHOWGROUPPEDBYBOBIN)

        'Creazione grafici
        Call DrawFixed()
        Call DrawHeader()
        Call DrawFooter()
        '*** Label Laterali
        lblDashboard_1A.Text = ""
        lblDashboard_2A.Text = ""
        lblDashboard_3A.Text = ""
        lbJobOnWork.Text = ObjGlobalization.GetMessage("JobDesc", objJob.IDJOB.ToString & " (" & objJob.ARTICLE.Trim & ")")

        If objJob.pFound Then
            'Qui leggo le unità di misura impostate nel JOB
            ElongUnit = objJob.MELONGATIONUNIT
            ForceUnit = objJob.MFORCEUNIT
            PreTensionUnit = objJob.MPRETENSIONUNIT
            TenacityUnit = objJob.MTENACITYUNIT

            ReDim PlotListArray(1), BobPlotListArray(1)
            XLimitMin = 0 : XLimitMax = 0 : YLimitMin = 0 : YLimitMax = 0

            ' Non-numeric limits leave the limit at 0. Units 0 and 1 take the value as it is. Any
            ' other unit treats it as a percentage of INITIALLENGTH: a length of 500 with limit 10
            ' gives 50.
            If IsNumeric(objJob.ELONGATIONLIMITMIN) Then
                If objJob.MELONGATIONUNIT = 0 Or objJob.MELONGATIONUNIT = 1 Then
                    XLimitMin = CDbl(objJob.ELONGATIONLIMITMIN)
                Else
                    XLimitMin = objJob.INITIALLENGTH * CDbl(objJob.ELONGATIONLIMITMIN) / 100
                End If
            End If
            If IsNumeric(objJob.ELONGATIONLIMITMAX) Then
                If objJob.MELONGATIONUNIT = 0 Or objJob.MELONGATIONUNIT = 1 Then
                    XLimitMax = CDbl(objJob.ELONGATIONLIMITMAX)
                Else
                    XLimitMax = objJob.INITIALLENGTH * CDbl(objJob.ELONGATIONLIMITMAX) / 100
                End If
            End If
            ' Force limits are passed through CnForce with gf and the job's force unit before they
            ' become the Y limits.
            If IsNumeric(objJob.FORCELIMITMIN) Then YLimitMin = CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(objJob.FORCELIMITMIN))
            If IsNumeric(objJob.FORCELIMITMAX) Then YLimitMax = CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(objJob.FORCELIMITMAX))

            MaxForceList.Clear()
            MaxElongationList.Clear()
            GaussForceList.Clear()
            GaussElongationList.Clear()
            IstoForceList.Clear()
            IstoElongationList.Clear()
            SinglePointList.Clear()
            AvgSinglePointList.Clear()

            objPoints1.Initialize()
            objPoints2.Initialize()

            'Progress bar Setup
            pb_RunningTest.Value = 0
            pb_RunningTest.Minimum = 0
            ' The bar's range is the total number of tests. For example, 5 TESTNUM with 10
            ' TESTWITHIN gives a maximum of 50.
            pb_RunningTest.Maximum = objJob.TESTNUM * objJob.TESTWITHIN

            '****NUOVA MODIFICA GRAPH****
            lblgrh2.Text = "Computing ...."
            lblgrh3.Text = "Computing ...."
            lblgrh4.Text = "Computing ...."
            lblgrh5.Text = "Computing ...."

            GraphPos = 0    'Posizione zero indica nessuna modifica, 1 dà risalto al primo side graph, 2 al secondo ecc

            ' Resetting to position 0 puts MainGraph back in slot 0 for every newly prepared job.
            MoveGraphs(GraphPos)

            '****NUOVA MODIFICA GRAPH****

        End If

        ' The picture box is given Bmp whether or not the job was found.
        MyPicGraph.Image = Bmp

        Windows.Forms.Application.UseWaitCursor = False      'Cancella l'icon della cronometro

        Return objJob.pFound

    End Function

    Private Sub pb_RunningTest_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Toggles between block and continuous style on each click. The fixed value 30 must lie
        ' within 0 to G23ColumnsToShow, or the ProgressBar setter throws.
        If pb_RunningTest.Style = ProgressBarStyle.Blocks Then pb_RunningTest.Style = ProgressBarStyle.Continuous Else pb_RunningTest.Style = ProgressBarStyle.Blocks
        pb_RunningTest.Minimum = 0
        pb_RunningTest.Maximum = G23ColumnsToShow
        pb_RunningTest.Value = 30
        pb_RunningTest.Refresh()
    End Sub

#End Region

#Region "Menu Contestuale MainGraph"

    ''' <summary>
    ''' Removes ZedGraph's standard items by key and appends the two toggle items. Their captions
    ''' name the mode the next click switches to.
    ''' </summary>
    Private Sub MainGraph_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles MainGraph.ContextMenuBuilder
        'Questo codice è eseguito quando a su MainGraph viene fatto clic destro.
        menuStrip.Items.Remove(menuStrip.Items("copy"))
        menuStrip.Items.Remove(menuStrip.Items("page_setup"))
        menuStrip.Items.Remove(menuStrip.Items("print"))
        menuStrip.Items.Remove(menuStrip.Items("save_as"))
        menuStrip.Items.Remove(menuStrip.Items("set_default"))
        menuStrip.Items.Remove(menuStrip.Items("show_val"))
        menuStrip.Items.Remove(menuStrip.Items("unzoom"))

        If bGraphGroupped Then
            MainGraph_tm1.Text = "Show ungroupped"
        Else
            MainGraph_tm1.Text = "Show groupped by bobbin"
        End If
        If bGraphStatus Then
            MainGraph_tm2.Text = "Show whole curves"
        Else
            MainGraph_tm2.Text = "Show breaking points only"
        End If

        menuStrip.Items.Add(MainGraph_tm1)
        menuStrip.Items.Add(MainGraph_tm2)
    End Sub

    Private Sub MainGraph_tm1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainGraph_tm1.Click
        ' Only the grouping flag flips. The current curve or point mode decides which painter
        ' redraws.
        bGraphGroupped = Not bGraphGroupped
        If bGraphStatus Then
            Paint_Pointgraph(bGraphGroupped)
        Else
            Paint_Maingraph(bGraphGroupped)
        End If
    End Sub

    Private Sub MainGraph_tm2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainGraph_tm2.Click
        ' Only the display mode flips. The current grouping is kept for the redraw.
        bGraphStatus = Not bGraphStatus
        If bGraphStatus Then
            Paint_Pointgraph(bGraphGroupped)
        Else
            Paint_Maingraph(bGraphGroupped)
        End If
    End Sub

#End Region

#Region "Menu Contestuale SideGraph1"

    ''' <summary>
    ''' "No Zoom" simply repaints the graph, which rebuilds its default scale.
    ''' </summary>
    Private Sub NoZoom1()
        Paint_Forcegraph()
    End Sub

    Private Sub NoZoom2()
        Paint_Elongationgraph()
    End Sub

    Private Sub NoZoomTriple()
        Paint_GForceGraph()
    End Sub

    Private Sub SideGraph4_NoZoom()
        Paint_GElongationGraph()
    End Sub

    ''' <summary>
    ''' Computes the midpoint of the visible X range. For example, Min 0 and Max 100 give 50. If the
    ''' midpoint is past ScrollMaxX it becomes the new Max; otherwise it becomes the new Min,
    ''' showing the right half. CInt rounds the midpoint to a whole column.
    ''' </summary>
    Private Sub ZoomIn1()
        Dim RangX As Integer
        With SideGraph1
            RangX = CInt((.GraphPane.XAxis.Scale.Max - .GraphPane.XAxis.Scale.Min) / 2)
            RangX = CInt(RangX + .GraphPane.XAxis.Scale.Min)
            If RangX > .ScrollMaxX Then
                .GraphPane.XAxis.Scale.Max = RangX
            Else
                .GraphPane.XAxis.Scale.Min = RangX
            End If
            .AxisChange()
            .Invalidate()
        End With
    End Sub

    Private Sub ZoomIn2()
        Dim RangX As Integer
        With SideGraph2
            RangX = CInt((.GraphPane.XAxis.Scale.Max - .GraphPane.XAxis.Scale.Min) / 2)
            RangX = CInt(RangX + .GraphPane.XAxis.Scale.Min)
            If RangX > .ScrollMaxX Then
                .GraphPane.XAxis.Scale.Max = RangX
            Else
                .GraphPane.XAxis.Scale.Min = RangX
            End If
            .AxisChange()
            .Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' With Min at 0 the right edge doubles, capped at G23ColumnsToShow: a Max of 40 becomes 80, or
    ''' 60 with a cap of 60. Otherwise Min moves left by G23ColumnsToShow, but not below ScrollMinX.
    ''' </summary>
    Private Sub ZoomOut1()
        Dim OldMin As Integer
        With SideGraph1
            OldMin = CInt(.GraphPane.XAxis.Scale.Min)

            If OldMin = 0 Then
                OldMin = CInt(2 * (.GraphPane.XAxis.Scale.Max))
                If OldMin > G23ColumnsToShow Then OldMin = G23ColumnsToShow
                .GraphPane.XAxis.Scale.Max = OldMin
            Else
                OldMin -= G23ColumnsToShow
                If OldMin < .ScrollMinX Then OldMin = CInt(.ScrollMinX)
                .GraphPane.XAxis.Scale.Min = OldMin
            End If

            .AxisChange()
            .Invalidate()
        End With
    End Sub

    Private Sub ZoomOut2()
        Dim OldMin As Integer
        With SideGraph2
            OldMin = CInt(.GraphPane.XAxis.Scale.Min)

            If OldMin = 0 Then
                OldMin = CInt(2 * (.GraphPane.XAxis.Scale.Max))
                If OldMin > G23ColumnsToShow Then OldMin = G23ColumnsToShow
                .GraphPane.XAxis.Scale.Max = OldMin
            Else
                OldMin -= G23ColumnsToShow
                If OldMin < .ScrollMinX Then OldMin = CInt(.ScrollMinX)
                .GraphPane.XAxis.Scale.Min = OldMin
            End If

            .AxisChange()
            .Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Fits the Y axis to the stored points with a 10 percent margin each way. YMin 20 and YMax 50
    ''' give an axis from 18 to 55.
    ''' </summary>
    Private Sub ZoomTop1()
        Dim dYMin As Double, dYMax As Double
        With SideGraph1
            dYMin = objPoints1.YMin * 0.9
            dYMax = objPoints1.YMax * 1.1
            .GraphPane.YAxis.Scale.Min = dYMin
            .GraphPane.YAxis.Scale.Max = dYMax
            .AxisChange()
            .Invalidate()

        End With
    End Sub

    Private Sub ZoomTop2()
        Dim dYMin As Double, dYMax As Double
        With SideGraph2
            dYMin = objPoints2.YMin * 0.9
            dYMax = objPoints2.YMax * 1.1
            .GraphPane.YAxis.Scale.Min = dYMin
            .GraphPane.YAxis.Scale.Max = dYMax
            .AxisChange()
            .Invalidate()

        End With
    End Sub

    ''' <summary>
    ''' Clears ZedGraph's whole default menu, so only these four zoom commands appear for
    ''' SideGraph1.
    ''' </summary>
    Private Sub SideGraph1_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles SideGraph1.ContextMenuBuilder
        'Questo codice è eseguito quando a su SideGraph1 viene fatto clic destro.
        menuStrip.Items.Clear()
        menuStrip.Items.Add("No Zoom", Nothing, New EventHandler(AddressOf NoZoom1))
        menuStrip.Items.Add("Zoom in", Nothing, New EventHandler(AddressOf ZoomIn1))
        menuStrip.Items.Add("Zoom out", Nothing, New EventHandler(AddressOf ZoomOut1))
        menuStrip.Items.Add("Zoom to top", Nothing, New EventHandler(AddressOf ZoomTop1))

    End Sub

    Private Sub SideGraph2_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles SideGraph2.ContextMenuBuilder
        'Questo codice è eseguito quando a su SideGraph2 viene fatto clic destro.
        menuStrip.Items.Clear()
        menuStrip.Items.Add("No Zoom", Nothing, New EventHandler(AddressOf NoZoom2))
        menuStrip.Items.Add("Zoom in", Nothing, New EventHandler(AddressOf ZoomIn2))
        menuStrip.Items.Add("Zoom out", Nothing, New EventHandler(AddressOf ZoomOut2))
        menuStrip.Items.Add("Zoom to top", Nothing, New EventHandler(AddressOf ZoomTop2))

    End Sub

    ''' <summary>
    ''' Menu Contestuale SideGraph3
    ''' </summary>
    Private Sub SideGraph3_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles SideGraph3.ContextMenuBuilder
        'Questo codice è eseguito quando a su SideGraph3 viene fatto clic destro.
        menuStrip.Items.Clear()
        ' SideGraph3 offers only the reset, which repaints it through Paint_GForceGraph.
        menuStrip.Items.Add("No Zoom", Nothing, New EventHandler(AddressOf NoZoomTriple))
    End Sub

#End Region

End Class
