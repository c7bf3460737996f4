Imports System.Data.SqlClient

''' <summary>
''' The program's database classes against the SQL Server stand-in that the test run starts
''' (stubs/services.sh), through MainConnection as frmMain_Load opens it.
''' </summary>
Public Class DatabaseTests

    Public Sub New()
        If MainConnection.State <> ConnectionState.Open Then OpenMainConnection(objParam.MainConnection)
    End Sub

    Friend Shared Function NewJob(ByVal temporary As Boolean, ByVal article As String) As clsJob
        Dim job As New clsJob
        job.ActiveConnection = MainConnection
        job.IsTemporary = temporary
        job.ARTICLE = article
        job.TESTNUM = 2
        job.TESTWITHIN = 3
        job.TEMPERATURE = 21.5
        job.AUTOCHANGER = True
        job.JOBDATE = New Date(2026, 3, 4, 10, 20, 30)
        job.Insert()
        Assert.False(job.pErrors)
        job.GetMaxKey()
        Return job
    End Function

    Friend Shared Function Scalar(ByVal sql As String) As Object
        Return New SqlCommand(sql, MainConnection).ExecuteScalar()
    End Function

    <Fact>
    Public Sub JobsAreStoredAndReadOnJobAndJobTemp()
        For Each temporary As Boolean In {False, True}
            Dim article As String = "ART-" & Guid.NewGuid.ToString("N").Substring(0, 8)
            Dim saved As clsJob = NewJob(temporary, article)
            Assert.True(saved.pFound)
            Dim key As Integer = saved.IDJOB

            Dim loaded As New clsJob
            loaded.ActiveConnection = MainConnection
            loaded.IsTemporary = temporary
            loaded.IDJOB = key
            loaded.GetData()
            Assert.True(loaded.pFound)
            Assert.False(loaded.pErrors)
            Assert.Equal(article, loaded.ARTICLE)
            Assert.Equal(New Date(2026, 3, 4, 10, 20, 30), loaded.JOBDATE)
            Assert.Equal(21.5, loaded.TEMPERATURE)
            Assert.True(loaded.AUTOCHANGER)
            Assert.Equal(3, loaded.TESTWITHIN)

            loaded.Delete()
            loaded.GetData()
            Assert.False(loaded.pFound)
        Next
    End Sub

    <Fact>
    Public Sub TheQueueKeepsJobsAndCleanUpResetsUnknownStates()
        Dim job As clsJob = NewJob(True, "QUEUED")
        Dim queue As New clsJobQueue
        queue.ActiveConnection = MainConnection
        queue.IDJOB = job.IDJOB
        queue.JOBDATE = Now
        queue.JOBSTATUS = E_JobStatus.JOB_PENDING
        queue.Insert()
        Assert.False(queue.pErrors)

        queue.JOBSTATUS = 7
        queue.Update()
        Assert.False(queue.pErrors)
        queue.CleanUp()
        queue.GetData()
        Assert.True(queue.pFound)
        Assert.Equal(1, queue.JOBSTATUS)

        Dim list As DataTable = queue.GetJobList()
        Dim row As DataRow = list.Select("IDJOB = " & job.IDJOB)(0)
        Assert.Equal("QUEUED", row("ARTICLE"))

        queue.Delete()
        queue.GetData()
        Assert.False(queue.pFound)
        job.Delete()
    End Sub

    <Fact>
    Public Sub AnErrorInsideAProcedureReachesOnError()
        Dim queue As New clsJobQueue
        Dim reported As Exception = Nothing
        AddHandler queue.onError, Sub(ex) reported = ex
        queue.ActiveConnection = MainConnection
        queue.IDJOB = 900000 + New Random().Next(99999)
        queue.JOBDATE = Now
        queue.Insert()
        queue.Insert()
        Assert.True(queue.pErrors)
        Assert.Equal(2627, Assert.IsType(Of SqlException)(reported).Number)
        queue.Delete()
    End Sub

    <Fact>
    Public Sub TestsAreFoundByTheirNumber()
        Dim test As New clsTest
        test.ActiveConnection = MainConnection
        test.IsTemporary = True
        test.IDJOB = 800000 + New Random().Next(99999)
        test.TESTNUM = 2
        test.TESTWITHIN = 1
        test.MACHINENAME = "Frame 7"
        test.FECURVE = New Byte() {0, 0}
        test.BTIME_MS = -1
        test.Insert()
        Assert.False(test.pErrors)

        Dim found As New clsTest
        found.ActiveConnection = MainConnection
        found.IsTemporary = True
        found.IDJOB = test.IDJOB
        found.TESTNUM = 2
        found.TESTWITHIN = 1
        found.GetByTestNum()
        Assert.True(found.pFound)
        Assert.Equal("Frame 7", found.MACHINENAME)
        Assert.Equal(-1, found.BTIME_MS)
        Scalar("DELETE FROM TestTemp WHERE IDJOB = " & test.IDJOB)
    End Sub

    <Fact>
    Public Sub TheConsumersAdaptersUpdateTestTempAndInsertTestWithTheWholeCurve()
        Dim job As clsJob = NewJob(True, "CURVE")
        Dim test As New clsTest
        test.ActiveConnection = MainConnection
        test.IsTemporary = True
        test.IDJOB = job.IDJOB
        test.TESTNUM = 1
        test.TESTWITHIN = 1
        test.MACHINENAME = ""
        test.FECURVE = New Byte() {0, 0}
        test.BTIME_MS = -1
        test.Insert()
        Dim curve(20000) As Byte
        For i As Integer = 0 To curve.Length - 1
            curve(i) = CByte(i Mod 251)
        Next

        ' The consumer's write-back of measured rows (clsTTSConsumer, CB1).
        Dim da As New SqlDataAdapter("SELECT * FROM TestTemp WHERE IdJob=" & job.IDJOB & " AND BTime_ms = -1 ORDER BY TestNum,TestWithin", objParam.MainConnection)
        Dim cb As New SqlCommandBuilder(da)
        da.UpdateCommand = cb.GetUpdateCommand()
        Dim measured As New DataTable
        da.FillSchema(measured, SchemaType.Source)
        da.Fill(measured)
        Assert.Equal(1, measured.Rows.Count)
        measured.Rows(0)("FECurve") = curve
        measured.Rows(0)("BTIME_MS") = 1234
        measured.Rows(0)("BFORCE_GF") = 456.25
        Assert.Equal(1, da.Update(measured))

        ' The copy into Test at the end of a job (SaveTempTable, CB2).
        Dim target As New SqlDataAdapter("SELECT * FROM Test", objParam.MainConnection)
        Dim cb2 As New SqlCommandBuilder(target)
        target.InsertCommand = cb2.GetInsertCommand()
        Dim tests As New DataTable
        target.Fill(tests)
        Dim source As New DataTable
        Dim read As New SqlDataAdapter("SELECT * FROM TestTemp WHERE IdJob=" & job.IDJOB & " ORDER BY TestNum,TestWithin", objParam.MainConnection)
        read.FillSchema(source, SchemaType.Source)
        read.Fill(source)
        Dim copy As DataRow = tests.NewRow
        For Each c As DataColumn In source.Columns
            If c.ColumnName <> "IDTEST" Then copy(c.ColumnName) = source.Rows(0)(c.ColumnName)
        Next
        copy("IDJOB") = -job.IDJOB
        tests.Rows.Add(copy)
        Assert.Equal(1, target.Update(tests))

        Dim back() As Byte = CType(Scalar("SELECT FECURVE FROM Test WHERE IDJOB = " & -job.IDJOB), Byte())
        Assert.Equal(curve, back)
        Assert.Equal(456.25, CDbl(Scalar("SELECT BFORCE_GF FROM Test WHERE IDJOB = " & -job.IDJOB)))
        Scalar("DELETE FROM Test WHERE IDJOB = " & -job.IDJOB)
        job.Delete()
    End Sub

    <Fact>
    Public Sub ClearTempTablesEmptiesTheQueue()
        Dim job As clsJob = NewJob(True, "TO CLEAR")
        Dim queue As New clsJobQueue
        queue.ActiveConnection = MainConnection
        queue.IDJOB = job.IDJOB
        queue.JOBDATE = Now
        queue.Insert()
        ClearTempTables()
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM JobTemp")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM JobQueue")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TestTemp")))
    End Sub

End Class
