''' <summary>Data retrieval: the query over stored jobs and the statistics of a job's report.</summary>
Public Class DataRetrieveTests

    Public Sub New()
        If MainConnection.State <> ConnectionState.Open Then OpenMainConnection(objParam.MainConnection)
    End Sub

    Private Shared Function StoredJob(ByVal article As String, ByVal forces() As Double) As Integer
        Dim job As clsJob = NewJob(False, article, forces.Length)
        For i As Integer = 0 To forces.Length - 1
            With NewTest(False, job.IDJOB, i + 1, 1000)
                .BFORCE_GF = forces(i)
                .Insert()
            End With
        Next
        Return job.IDJOB
    End Function

    Private Shared Function Retrieve(ByVal f As frmDataRetrieve, ByVal article As String) As DataGridView
        f.cmbArticle.Text = article
        f.cmdRetrieve.PerformClick()
        Return f.DataGridView1
    End Function

    <Fact>
    Public Sub RetrieveListsTheMatchingJobsOnly()
        Dim tag As String = Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim wanted As Integer = StoredJob("RET-" & tag & "-A", {100})
        StoredJob("OTHER-" & tag, {100})
        Dim f As New frmDataRetrieve
        f.Show()
        Application.DoEvents()
        f.DtpStart.Value = Now.AddDays(-1)
        Dim grid As DataGridView = Retrieve(f, "RET-" & tag)
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal(wanted, CInt(grid.Rows(0).Cells(0).Value))

        ' A Sample ID that is not a number fails in SQL, as SQL Server makes it fail, and the
        ' retrieve shows nothing new.
        f.txbSampleID.Text = "abc"
        f.cmbArticle.Text = "OTHER-" & tag
        f.cmdRetrieve.PerformClick()
        Assert.Equal(wanted, CInt(f.DataGridView1.Rows(0).Cells(0).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintComputesTheTestReportStatistics()
        Dim tag As String = Guid.NewGuid.ToString("N").Substring(0, 8)
        StoredJob("REPORT-" & tag & "-A", {50})
        StoredJob("REPORT-" & tag & "-B", {100, 110, 120})
        Dim f As New frmDataRetrieve
        f.Show()
        Application.DoEvents()
        f.DtpStart.Value = Now.AddDays(-1)
        ' One job's row, then another's, chosen as a click chooses them: the grid clears its
        ' selection before it selects the new row, and the report is of the job chosen last.
        Dim grid As DataGridView = Retrieve(f, "REPORT-" & tag)
        grid.CurrentCell = grid.Rows(0).Cells(0)
        grid.CurrentCell = grid.Rows(1).Cells(0)
        f.cmdPrint.PerformClick()
        Dim report(,) As String = CType(GetType(frmDataRetrieve).GetField("dDataArray", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), String(,))
        ' Rows 7 to 12 hold min, average, max, CV, Q95 and Q99; column 4 is the force in gf.
        Assert.Equal("100.00", report(7, 4))
        Assert.Equal("110.00", report(8, 4))
        Assert.Equal("120.00", report(9, 4))
        Assert.Equal("9.09", report(10, 4))
        f.Close()
    End Sub

End Class
