Imports System.Data.SqlClient

''' <summary>
''' The program's database classes against the SQL Server stand-in that the test run starts
''' (stubs/services.sh), through MainConnection as frmMain_Load opens it.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Holds the exception that Queue_onError received; xUnit makes a new instance for each test,
    ''' so it only ever holds what this test's queue raised.
    ''' </summary>
    Private reported As Exception

    ''' <summary>
    ''' MainConnection is shared, so it is opened only when still closed and later tests reuse the
    ''' same connection.
    ''' </summary>
    Public Sub New()
        If MainConnection.State <> ConnectionState.Open Then OpenMainConnection(objParam.MainConnection)
    End Sub

    Private Sub Queue_onError(ByVal ex As Exception)
        reported = ex
    End Sub

    <Fact>
    Public Sub JobsAreStoredAndReadOnJobAndJobTemp()
        ' The same save, read and delete round trip runs with IsTemporary False and then True.
        For Each temporary As Boolean In {False, True}
            Dim article As String = "ART-" & Guid.NewGuid.ToString("N").Substring(0, 8)
            Dim saved As clsJob = NewJob(temporary, article, 3)
            Assert.True(saved.pFound)

            ' A fresh object with only the key set, so every asserted field must come from GetData
            ' and not from the saved object.
            Dim loaded As New clsJob
            loaded.ActiveConnection = MainConnection
            loaded.IsTemporary = temporary
            loaded.IDJOB = saved.IDJOB
            loaded.GetData()
            Assert.True(loaded.pFound)
            Assert.False(loaded.pErrors)
            Assert.Equal(article, loaded.ARTICLE)
            Assert.Equal(Today, loaded.JOBDATE)
            Assert.Equal(21.5, loaded.TEMPERATURE)
            Assert.True(loaded.AUTOCHANGER)
            Assert.Equal(3, loaded.TESTWITHIN)

            ' GetData on the deleted key must now leave pFound False.
            loaded.Delete()
            loaded.GetData()
            Assert.False(loaded.pFound)
        Next
    End Sub

    <Fact>
    Public Sub TheQueueKeepsJobsAndCleanUpResetsUnknownStates()
        Dim job As clsJob = NewJob(True, "QUEUED", 1)
        Dim queue As clsJobQueue = NewQueueEntry(job.IDJOB, E_JobStatus.JOB_PENDING)
        Assert.False(queue.pErrors)

        ' A status value that CleanUp must set back to 1, as the assertions below check.
        queue.JOBSTATUS = 7
        queue.Update()
        Assert.False(queue.pErrors)
        queue.CleanUp()
        queue.GetData()
        Assert.True(queue.pFound)
        Assert.Equal(1, queue.JOBSTATUS)

        Dim list As DataTable = queue.GetJobList()
        ' Select returns every matching row; index 0 throws if the job is not in the list.
        Dim row As DataRow = list.Select("IDJOB = " & job.IDJOB)(0)
        Assert.Equal("QUEUED", row("ARTICLE"))

        queue.Delete()
        queue.GetData()
        Assert.False(queue.pFound)
        job.Delete()
    End Sub

    <Fact>
    Public Sub AnErrorInsideAProcedureReachesOnError()
        ' IDJOB is random in 900000 to 999998 and NewQueueEntry has already stored this entry, so
        ' the second Insert fails in SQL.
        Dim queue As clsJobQueue = NewQueueEntry(900000 + New Random().Next(99999), E_JobStatus.JOB_PENDING)
        Assert.False(queue.pErrors)
        AddHandler queue.onError, AddressOf Queue_onError
        queue.Insert()
        Assert.True(queue.pErrors)
        Assert.Equal(2627, Assert.IsType(Of SqlException)(reported).Number)
        queue.Delete()
    End Sub

    <Fact>
    Public Sub ATestIsFoundByItsNumberWithItsWholeCurve()
        Dim idJob As Integer = 800000 + New Random().Next(99999)
        ' The array has 20001 bytes because VB array bounds are inclusive; i Mod 251 gives every
        ' byte a known value to compare.
        Dim curve(20000) As Byte
        Dim insertedKey As Integer
        For i As Integer = 0 To curve.Length - 1
            curve(i) = CByte(i Mod 251)
        Next
        For within As Integer = 1 To 2
            With NewTest(True, idJob, within, -1)
                .MACHINENAME = "Frame " & within
                .FECURVE = curve
                .Insert()
                Assert.False(.pErrors)
                insertedKey = .IDTEST
            End With
        Next

        ' The last argument 0 differs from the stored -1, so the BTIME_MS assertion shows the
        ' value was read back.
        Dim found As clsTest = NewTest(True, idJob, 2, 0)
        found.GetByTestNum()
        Assert.True(found.pFound)
        Assert.Equal(insertedKey, found.IDTEST)
        Assert.Equal("Frame 2", found.MACHINENAME)
        Assert.Equal(-1, found.BTIME_MS)
        Assert.Equal(curve, found.FECURVE)
        ' Both TestTemp rows of this job are removed directly by IDJOB.
        Scalar("DELETE FROM TestTemp WHERE IDJOB = @p0", idJob)
    End Sub

    <Fact>
    Public Sub ClearTempTablesEmptiesTheQueue()
        Dim job As clsJob = NewJob(True, "TO CLEAR", 1)
        NewQueueEntry(job.IDJOB, E_JobStatus.JOB_PENDING)
        NewTest(True, job.IDJOB, 1, -1).Insert()
        ClearTempTables()
        ' The counts cover the whole tables, so ClearTempTables must remove every row and not just
        ' this job's.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM JobTemp")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM JobQueue")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TestTemp")))
    End Sub

End Class
