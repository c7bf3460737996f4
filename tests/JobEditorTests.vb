''' <summary>frmNewJob as frmPrograms and the testing screen open it: programs and new jobs.</summary>
Public Class JobEditorTests

    Public Sub New()
        ' xUnit builds a new instance for each test, so this runs before every test; the shared
        ' MainConnection is opened only the first time and then reused.
        If MainConnection.State <> ConnectionState.Open Then OpenMainConnection(objParam.MainConnection)
    End Sub

    ''' <summary>A PROGRAM row made as frmPrograms.cmdNuovo makes it.</summary>
    Private Shared Function NewProgramRow(ByVal ds As dsProg, ByVal name As String) As DataRow
        Dim table As DataTable = ds.Tables("PROGRAM")
        ' There is one slot per column, in the table's column order. Every slot gets 0 first so no
        ' column is left empty, and then the known slots are overwritten.
        Dim values(table.Columns.Count - 1) As Object
        For i As Integer = 0 To values.Length - 1
            values(i) = 0
        Next
        values(0) = 1
        values(1) = Now
        values(values.Length - 2) = name
        values(values.Length - 1) = ""
        ' Rows.Add builds the row from the array and attaches it to PROGRAM, so the returned row
        ' is not detached.
        Return table.Rows.Add(values)
    End Function

    ''' <summary>
    ''' The state of an item's row in a print grid, whose column 2 holds the item index and column 3
    ''' the state (0 unchecked, 1 checked, 2 separator). The row must be there.
    ''' </summary>
    Private Shared Function PrintState(ByVal grid As DataGridView, ByVal item As Integer) As Integer
        Dim found As DataGridViewRow = Nothing
        For Each r As DataGridViewRow In grid.Rows
            ' The loop never exits early, so if several rows carry the item, the last one wins.
            If CInt(r.Cells(2).Value) = item Then found = r
        Next
        ' This fails the test when no row holds the item, before found.Cells would be read on
        ' Nothing.
        Assert.NotNull(found)
        Return CInt(found.Cells(3).Value)
    End Function

    <Fact>
    Public Sub SaveKeepsANewProgramInItsRow()
        ProgramName = "PROG-NEW"
        Dim row As DataRow = NewProgramRow(New dsProg, ProgramName)
        Dim f As New frmNewJob
        f.RunMode = E_RunningMode.FORNEW_PROGRAM
        f.ProgramRow.TableRow = row
        f.Show()
        ' Lets the form's load-time handlers run before the controls are filled in.
        Application.DoEvents()
        f.cmbArticle.Text = "COTTON 30"
        f.txbNtests.Text = "4"
        ' The asserts below expect this click to write into the very row passed in, keep its
        ' Program_Name and close the form.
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
        ' These are set before Show so the form reads them as it loads; True should show as state
        ' 1 and False as state 0.
        f.ProgramRow.PRTG_HISTOGRAMEACHBOBIN = True
        f.ProgramRow.PRTN_BFORCE = False
        f.Show()
        Application.DoEvents()
        ' Item 24 is the bobbin histogram, 20 the bobbin spot graph and 6 the breaking force.
        Assert.Equal(1, PrintState(f.dgPrintGraph, 24))
        Assert.Equal(0, PrintState(f.dgPrintGraph, 20))
        Assert.Equal(0, PrintState(f.dgPrintNum, 6))
        f.Close()
    End Sub

    <Fact>
    Public Sub AProgramShowsItsStoredUnitsAndTheChosenOnes()
        Dim f As New frmNewJob
        f.RunMode = E_RunningMode.FORREPEAT_PROGRAM
        f.ProgramRow.TableRow = NewProgramRow(New dsProg, "PROG-UNITS")
        f.ProgramRow.MPRETENSIONUNIT = 3
        f.Show()
        Application.DoEvents()
        Assert.Equal(3, f.cmbPreTensionUnit.SelectedIndex)
        ' Unit 1 is "% inch", whose limits are percentages.
        f.cmbElongationUnit.SelectedIndex = 1
        Assert.Equal("Max.   %", f.lblElongLimitUMmax.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub RunNowQueuesTheSavedJobWithItsTests()
        Dim f As New frmNewJob
        f.RunMode = E_RunningMode.FORNEW_RESULTS
        ' Unlike NewProgramRow, this row is detached: it is never added to PROGRAM.
        f.ProgramRow.TableRow = New dsProg().Tables("PROGRAM").NewRow
        f.ProgramRow.ClassInit()
        f.ProgramRow.Set_YARN()
        f.Show()
        Application.DoEvents()
        ' The random suffix keeps the article unique, so the JobTemp lookup below finds this job
        ' and not a leftover one.
        Dim article As String = "RUN-" & Guid.NewGuid.ToString("N").Substring(0, 8)
        f.cmbArticle.Text = article
        f.txbNsamples.Text = "2"
        f.txbNtests.Text = "3"
        f.cmd3.PerformClick()

        Dim queue As New clsJobQueue
        queue.ActiveConnection = MainConnection
        queue.IDJOB = NextJobToRun
        ' NextJobToRun holds the key left after cmd3, so the queue entry must exist and already be
        ' marked as executing.
        queue.GetData()
        Assert.True(queue.pFound)
        Assert.Equal(CInt(E_JobStatus.JOB_EXECUTING), queue.JOBSTATUS)
        Assert.Equal(article, Scalar("SELECT ARTICLE FROM JobTemp WHERE IDJOB = @p0", NextJobToRun))
        ' 2 samples × 3 tests give 6 TestTemp rows, each still unrun with BTIME_MS = -1.
        Assert.Equal(6, CInt(Scalar("SELECT COUNT(*) FROM TestTemp WHERE BTIME_MS = -1 AND IDJOB = @p0", NextJobToRun)))
        ' Empties the temporary tables so later tests do not see this job.
        ClearTempTables()
    End Sub

End Class
