Imports System.Reflection

''' <summary>
''' The testing screen as a user drives it, and a job run through its consumer on the instrument
''' stand-in, against the database stand-in.
''' </summary>
<Collection("serial line")>
Public Class TestingScreenTests

    Public Sub New()
        If MainConnection.State <> ConnectionState.Open Then OpenMainConnection(objParam.MainConnection)
    End Sub

    Private Shared Function Part(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>A click on a control that has no PerformClick (the picture-box buttons).</summary>
    Friend Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>A queued job in JobTemp, JobQueue and TestTemp, as frmNewJob saves one.</summary>
    Private Shared Function QueuedJob(ByVal status As Integer, ByVal tests As Integer) As Integer
        Dim job As clsJob = NewJob(True, "QUEUED " & Guid.NewGuid.ToString("N").Substring(0, 6), tests)
        NewQueueEntry(job.IDJOB, status)
        For i As Integer = 1 To tests
            NewTest(True, job.IDJOB, i, -1).Insert()
        Next
        Return job.IDJOB
    End Function

    ''' <summary>The items of a graph's context menu, opened as a right click opens it.</summary>
    Private Shared Function MenuItems(ByVal graph As ZedGraph.ZedGraphControl) As List(Of String)
        Dim items As New List(Of String)
        graph.ContextMenuStrip.Show(graph, New Drawing.Point(20, 20))
        Application.DoEvents()
        For Each item As ToolStripItem In graph.ContextMenuStrip.Items
            items.Add(item.Text)
        Next
        graph.ContextMenuStrip.Close()
        Return items
    End Function

    <Fact>
    Public Sub TheScreenShowsTheQueueRotatesItsGraphsAndCloses()
        Dim paused As Integer = QueuedJob(3, 1)
        Dim f As New frmTesting
        f.Show()
        Application.DoEvents()
        f.cmbJobQueue.SelectedValue = paused
        Assert.Equal("RESUME", Part(f, "cmdJob3").Text)

        ' The graphs' menus come from the screen's own builders.
        Assert.Contains("Show groupped by bobbin", MenuItems(f.MainGraph))
        Assert.Contains("No Zoom", MenuItems(f.SideGraph3))

        Dim before As Drawing.Point = f.MainGraph.Location
        CType(Part(f, "cmdJob9"), Button).PerformClick()
        Assert.NotEqual(before, f.MainGraph.Location)

        Click(Part(f, "cmdClose"))
        Assert.True(f.IsDisposed)
        ClearTempTables()
    End Sub

    <Fact>
    Public Sub AMessageBoxReturnsTheTagOfThePressedButton()
        Dim box As New frmMsgBox
        box.mboxFormText = "Delete"
        box.mboxMsgText = "Delete the job?"
        box.mboxIcon = frmMsgBox.IconType.iQuestion
        box.mboxCmd1Text = "Yes"
        box.mboxCmd2Text = "No"
        box.mboxCmd3Text = ""
        box.mboxCmd1Tag = "Yes"
        box.mboxCmd2Tag = "No"
        box.mboxCmd3Tag = ""
        box.Show()
        Application.DoEvents()
        box.cmd2.PerformClick()
        Assert.Equal("No", box.mboxRetVal)
    End Sub

    ''' <summary>
    ''' The job that the screen's consumer stores after lastJob, once its completion has redrawn
    ''' it, or lastJob when none is stored within a minute.
    ''' </summary>
    Private Shared Function StoredJob(ByVal lastJob As Integer) As Integer
        Dim deadline As Date = Now.AddSeconds(60)
        While objParam.LastJob = lastJob AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' The consumer's completion goes on redrawing the stored job on MainConnection.
        deadline = Now.AddSeconds(3)
        While Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return objParam.LastJob
    End Function

    ''' <summary>A message box that the consumer's thread shows within the given seconds.</summary>
    Private Shared Function ShownBox(ByVal seconds As Integer) As frmMsgBox
        Dim deadline As Date = Now.AddSeconds(seconds)
        While Now < deadline
            Application.DoEvents()
            For Each open As Form In Application.OpenForms
                If TypeOf open Is frmMsgBox AndAlso open.Visible Then Return CType(open, frmMsgBox)
            Next
            Threading.Thread.Sleep(50)
        End While
        Return Nothing
    End Function

    <Fact>
    Public Sub AStopWhileTheResultsAreReadEndsTheJobAndStartRunsItAgain()
        Dim queued As Integer = QueuedJob(E_JobStatus.JOB_PENDING, 2)
        Dim f As New frmTesting
        f.Show()
        Application.DoEvents()
        f.cmbJobQueue.SelectedValue = queued
        ' The instrument answers the first read of the results with a soft error.
        IO.File.WriteAllText(Environment.GetEnvironmentVariable("INSTRUMENT_CONTROL"), "1:40")
        CType(Part(f, "cmdJob3"), Button).PerformClick()
        Dim box As frmMsgBox = ShownBox(30)
        Assert.NotNull(box)
        box.Invoke(New MethodInvoker(AddressOf box.cmd1.PerformClick))
        ' The job ends there: the unread test is not run on, so no further error is shown.
        Assert.Null(ShownBox(5))
        ' Started again, the job runs through and is stored.
        Dim lastJob As Integer = objParam.LastJob
        CType(Part(f, "cmdJob3"), Button).PerformClick()
        Assert.NotEqual(lastJob, StoredJob(lastJob))
        Click(Part(f, "cmdClose"))
        ClearTempTables()
    End Sub

    <Fact>
    Public Sub StartRunsTheQueuedJobAndStoresItsTests()
        Dim lastJob As Integer = objParam.LastJob
        Dim queued As Integer = QueuedJob(E_JobStatus.JOB_PENDING, 2)
        Dim f As New frmTesting
        f.Show()
        Application.DoEvents()
        f.cmbJobQueue.SelectedValue = queued
        Assert.Equal("START", Part(f, "cmdJob3").Text)
        CType(Part(f, "cmdJob3"), Button).PerformClick()

        Dim stored As Integer = StoredJob(lastJob)
        Assert.NotEqual(lastJob, stored)
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Test WHERE BTIME_MS > 0 AND BFORCE_GF > 0 AND IDJOB = @p0", stored)))
        Assert.True(CType(Scalar("SELECT FECURVE FROM Test WHERE IDJOB = @p0", stored), Byte()).Length > 100)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM JobQueue WHERE IDJOB = @p0", queued)))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TestTemp WHERE IDJOB = @p0", queued)))
        Click(Part(f, "cmdClose"))
    End Sub

End Class
