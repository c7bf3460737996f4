''' <summary>frmNewJob as frmPrograms and the testing screen open it: programs and new jobs.</summary>
Public Class JobEditorTests

    Public Sub New()
        If MainConnection.State <> ConnectionState.Open Then OpenMainConnection(objParam.MainConnection)
    End Sub

    ''' <summary>A PROGRAM row made as frmPrograms.cmdNuovo makes it.</summary>
    Private Shared Function NewProgramRow(ByVal ds As dsProg, ByVal name As String) As DataRow
        Dim table As DataTable = ds.Tables("PROGRAM")
        Dim values(table.Columns.Count - 1) As Object
        For i As Integer = 0 To values.Length - 1
            values(i) = 0
        Next
        values(0) = 1
        values(1) = Now
        values(values.Length - 2) = name
        values(values.Length - 1) = ""
        Return table.Rows.Add(values)
    End Function

    <Fact>
    Public Sub SaveKeepsANewProgramInItsRow()
        ProgramName = "PROG-NEW"
        Dim row As DataRow = NewProgramRow(New dsProg, ProgramName)
        Dim f As New frmNewJob
        f.RunMode = E_RunningMode.FORNEW_PROGRAM
        f.ProgramRow.TableRow = row
        f.Show()
        Application.DoEvents()
        f.cmbArticle.Text = "COTTON 30"
        f.txbNtests.Text = "4"
        f.cmd2.PerformClick()
        Assert.Equal("COTTON 30", row("Article"))
        Assert.Equal(4, CInt(row("TestWithin")))
        Assert.Equal("PROG-NEW", row("Program_Name"))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheStoredPrintChoicesAreShown()
        Dim f As New frmNewJob
        f.RunMode = E_RunningMode.FORREPEAT_PROGRAM
        f.ProgramRow.TableRow = NewProgramRow(New dsProg, "PROG-PRINT")
        f.ProgramRow.PRTG_HISTOGRAMEACHBOBIN = True
        f.ProgramRow.PRTN_BFORCE = False
        f.Show()
        Application.DoEvents()
        ' Column 2 holds the item index, column 3 its state (0 unchecked, 1 checked, 2 separator).
        For Each r As DataGridViewRow In f.dgPrintGraph.Rows
            If CInt(r.Cells(2).Value) = 24 Then Assert.Equal(1, CInt(r.Cells(3).Value))
            If CInt(r.Cells(2).Value) = 20 Then Assert.Equal(0, CInt(r.Cells(3).Value))
        Next
        For Each r As DataGridViewRow In f.dgPrintNum.Rows
            Assert.NotEqual(1, CInt(r.Cells(3).Value))
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub RunNowQueuesTheSavedJobWithItsTests()
        Dim f As New frmNewJob
        f.RunMode = E_RunningMode.FORNEW_RESULTS
        f.ProgramRow.TableRow = New dsProg().Tables("PROGRAM").NewRow
        f.ProgramRow.ClassInit()
        f.ProgramRow.Set_YARN()
        f.Show()
        Application.DoEvents()
        Dim article As String = "RUN-" & Guid.NewGuid.ToString("N").Substring(0, 8)
        f.cmbArticle.Text = article
        f.txbNsamples.Text = "2"
        f.txbNtests.Text = "3"
        f.cmd3.PerformClick()

        Dim queue As New clsJobQueue
        queue.ActiveConnection = MainConnection
        queue.IDJOB = NextJobToRun
        queue.GetData()
        Assert.True(queue.pFound)
        Assert.Equal(CInt(E_JobStatus.JOB_EXECUTING), queue.JOBSTATUS)
        Assert.Equal(article, DatabaseTests.Scalar("SELECT ARTICLE FROM JobTemp WHERE IDJOB = " & NextJobToRun))
        Assert.Equal(6, CInt(DatabaseTests.Scalar("SELECT COUNT(*) FROM TestTemp WHERE BTIME_MS = -1 AND IDJOB = " & NextJobToRun)))
        ClearTempTables()
    End Sub

End Class
