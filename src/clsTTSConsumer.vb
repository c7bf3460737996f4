' Runs a tensile tester through one job on a background thread. StartThread loads the job's
' pending rows from TestTemp, and MainTask sends the job parameters to the instrument. For each
' pending row it then runs one test through clsTTSCommand, stores the reply curve and results in
' the row and raises ThreadDataReady. A ManualResetEvent paces that thread: the public methods
' reset it to hold MainTask between rows and set it to release it, while flags such as
' m_bStopThread and m_bSuspendThread tell MainTask whether to end or suspend once released.
' Measured rows go back to TestTemp through the adapter built in StartThread, and SaveJob copies
' the whole job into the permanent tables.
Imports TensoTester.TensoModule
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Threading

Public Class clsTTSConsumer

    ''' <summary>
    ''' Gate for MainTask. It starts signaled; Reset makes MainTask block at its next WaitOne, and
    ''' Set releases it. The stop paths in this class set their flag before calling Set, so the
    ''' released thread sees the flag.
    ''' </summary>
    Private m_ConsumerEvents As ManualResetEvent
    ''' <summary>
    ''' True when the job resumes with fewer pending rows than TESTNUM × TESTWITHIN.
    ''' ReadDataFromDevice then repeats the setup commands for the first row it runs, and clears the
    ''' flag.
    ''' </summary>
    Private m_NewStart As Boolean
    Private m_ConsumerThread As Thread
    ''' <summary>
    ''' Started, suspended and broken in step with the consumer; its ThreadCompleted and ThreadError
    ''' handlers hold MainTask by resetting m_ConsumerEvents.
    ''' </summary>
    Private WithEvents objDataReader As clsTTSDataReader
    ''' <summary>
    ''' Sends each instrument command and exposes the reply in TT_Answer and TT_AnswerCount, and any
    ''' failure in TT_ErrorCode, TT_ErrorToShow and TT_Repeat.
    ''' </summary>
    Private objTTSTalker As clsTTSCommand

    Public Event ConsumerError(ByVal sender As Object, ByVal e As Exception)
    Public Event ConsumerEventError(ByVal sender As Object, ByVal ErrorCode As String, ByVal ErrorToShow As String, ByVal bRepeat As Boolean)

    Public Event ConsumerRunning(ByVal sender As Object)
    ''' <summary>
    ''' iAutoExit is -1 when SuspendThread raises this event, and m_AutoExit when MainTask raises
    ''' it.
    ''' </summary>
    Public Event ConsumerSuspended(ByVal sender As Object, ByVal iAutoExit As Integer)

    Public Event ThreadStoreSuspended(ByVal sender As Object)
    Public Event ThreadStopped(ByVal sender As Object, ByVal bThreadCompleted As Boolean)
    Public Event ThreadAbort(ByVal sender As Object, ByVal bDeleteJob As Boolean)
    Public Event ThreadCompleted(ByVal sender As Object)
    Public Event ThreadReaderError(ByVal sender As Object, ByVal e As Exception)
    Public Event ThreadEmpty(ByVal sender As Object)
    ''' <summary>
    ''' Raised on the consumer thread after a row is measured; iItem is the row's 1-based place
    ''' among all TESTNUM × TESTWITHIN tests of the job.
    ''' </summary>
    Public Event ThreadDataReady(ByVal sender As Object, ByVal row As DataRow, ByVal iItem As Integer)

    Public Property ConnectionString() As String
        Get
            ConnectionString = m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Holds 3 after a failed test or result read or a stop during a result retry, and -1 after a
    ''' normal measurement; MainTask passes it in ConsumerSuspended.
    ''' </summary>
    Public Property AutoExitVal() As Integer
        Get
            AutoExitVal = m_AutoExit
        End Get
        Set(value As Integer)
            m_AutoExit = value
        End Set
    End Property

    ''' <summary>
    ''' Set by SaveTempTable to the id the job receives in the permanent tables.
    ''' </summary>
    Public Property NewJobId() As Integer
        Get
            NewJobId = m_NewJobId
        End Get
        Set(value As Integer)
            m_NewJobId = value
        End Set
    End Property

    ''' <summary>
    ''' Together with MaxTestWithin, tells ReadDataFromDevice when a row is the last within-test of
    ''' a test, and whether that test is the last one.
    ''' </summary>
    Public Property MaxTestNum() As Integer
        Get
            MaxTestNum = m_MaxTestNum
        End Get
        Set(value As Integer)
            m_MaxTestNum = value
        End Set
    End Property

    Public Property MaxTestWithin() As Integer
        Get
            MaxTestWithin = m_MaxTestWithin
        End Get
        Set(value As Integer)
            m_MaxTestWithin = value
        End Set
    End Property

    ''' <summary>
    ''' Temporary job id. The TestTemp, JobTemp and JobQueue queries and deletes in this class
    ''' filter by it, and SetMoreData and SaveTempTable load the job with it.
    ''' </summary>
    Public Property IdJob() As Integer
        Get
            IdJob = m_IDJob
        End Get
        Set(value As Integer)
            m_IDJob = value
        End Set
    End Property

    ''' <summary>
    ''' MainTask checks this before each pending row and before raising ThreadDataReady, so clearing
    ''' it ends the run at the next row. It is also passed to every TT_Communique call.
    ''' </summary>
    Public Property IsConsumerRunning() As Boolean
        Get
            IsConsumerRunning = m_bThreadRunning
        End Get
        Set(value As Boolean)
            m_bThreadRunning = value
        End Set
    End Property

    ''' <summary>
    ''' Read after each device error in the retry loops. When True, the loop raises ThreadStopped
    ''' and the current test ends with result 99.
    ''' </summary>
    Public Property StopTheJob() As Boolean
        Get
            StopTheJob = m_bStopJob
        End Get
        Set(value As Boolean)
            m_bStopJob = value
        End Set
    End Property

    ''' <summary>
    ''' Checked by MainTask right after each WaitOne; when True, MainTask returns without writing
    ''' rows back to TestTemp.
    ''' </summary>
    Public Property StopConsumerThread() As Boolean
        Get
            StopConsumerThread = m_bStopThread
        End Get
        Set(value As Boolean)
            m_bStopThread = value
        End Set
    End Property

    ''' <summary>
    ''' Seen by MainTask right after ThreadDataReady. It then leaves its loop, stores the rows,
    ''' raises ConsumerSuspended and ends.
    ''' </summary>
    Public Property SuspendJob() As Boolean
        Get
            SuspendJob = m_bSuspendThread
        End Get
        Set(value As Boolean)
            m_bSuspendThread = value
        End Set
    End Property

    <ThreadStatic()> Private m_IDJob As Integer = 0

    <ThreadStatic()> Private m_ConnectionString As String
    ''' <summary>
    ''' Pending rows of the current job. MainTask fills their result columns, and daTensoData writes
    ''' them back.
    ''' </summary>
    <ThreadStatic()> Private tbTensoData As New DataTable

    ''' <summary>
    ''' Rebuilt by StartThread with an UPDATE from SqlCommandBuilder; its Update stores measured
    ''' rows in TestTemp.
    ''' </summary>
    <ThreadStatic()> Private daTensoData As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Row count after the last load. Zero makes StartThread and RestartThread raise ThreadEmpty
    ''' instead of starting.
    ''' </summary>
    <ThreadStatic()> Private RowsNumber As Integer
    <ThreadStatic()> Private m_MaxTestNum As Integer
    <ThreadStatic()> Private m_MaxTestWithin As Integer

    <ThreadStatic()> Private m_bThreadRunning As Boolean
    <ThreadStatic()> Private m_bSuspendThread As Boolean
    ''' <summary>
    ''' Set by StopThread and ClearJob; it decides whether an exception in MainTask is reported as
    ''' ThreadAbort or as ConsumerError.
    ''' </summary>
    <ThreadStatic()> Private m_bAbortThread As Boolean
    <ThreadStatic()> Private m_bStopJob As Boolean
    <ThreadStatic()> Private m_bStopThread As Boolean

    <ThreadStatic()> Private m_NewJobId As Integer
    <ThreadStatic()> Private m_AutoExit As Integer

    <ThreadStatic()> Private MaxPbBar As SqlClient.SqlDataAdapter

    Public Sub New()
        ' The event starts signaled so MainTask's first WaitOne passes. The thread is created here
        ' but only StartThread or RestartThread starts it, and the empty adapter lets the first
        ' StartThread dispose it.
        m_ConsumerEvents = New ManualResetEvent(True)

        m_ConsumerThread = New Thread(AddressOf MainTask)
        m_ConsumerThread.Name = "TTSConsumer"

        objDataReader = New clsTTSDataReader

        objTTSTalker = New clsTTSCommand
        daTensoData = New SqlClient.SqlDataAdapter
        m_bThreadRunning = False
        m_bStopThread = False

    End Sub

    Public Sub Destroy()
        ' The flag is set before Set releases a MainTask blocked between rows, so it sees
        ' m_bStopThread and ends.
        m_bStopThread = True
        m_ConsumerEvents.Set()
        objDataReader.BreakThread()

        objDataReader = Nothing
        objTTSTalker = Nothing

    End Sub

    ''' <summary>
    ''' Starts a new consumer over the rows already in tbTensoData, without querying TestTemp again.
    ''' Measured rows carry a BTIME_MS other than -1 and MainTask skips them, so the run goes on
    ''' from the first unmeasured row. The reader, event and thread are replaced by fresh instances.
    ''' </summary>
    Public Sub RestartThread()

        objDataReader = Nothing
        objDataReader = New clsTTSDataReader
        m_ConsumerEvents = Nothing
        m_ConsumerEvents = New ManualResetEvent(True)

        m_ConsumerThread = New Thread(AddressOf MainTask)
        m_ConsumerThread.Name = "TTSConsumer"

        If m_ConsumerThread.ThreadState = ThreadState.Running _
          Then Exit Sub

        ' Counts every row in memory, measured or not, so a table holding only measured rows still
        ' starts; MainTask then tests nothing and raises ThreadCompleted.
        RowsNumber = tbTensoData.Rows.Count
        If RowsNumber = 0 Then
            RaiseEvent ThreadEmpty(Me)
            Exit Sub
        End If
        gBigQueue.Clear()

        m_bThreadRunning = True
        m_bSuspendThread = False
        m_bAbortThread = False
        m_bStopThread = False


        m_ConsumerEvents.Set()
        m_ConsumerThread.Start()

        RaiseEvent ConsumerRunning(Me)
    End Sub
    ''' <summary>
    ''' Loads the job's pending tests and starts MainTask. It returns without starting when the
    ''' query fails (ConsumerError) or finds no rows (ThreadEmpty).
    ''' </summary>
    Public Sub StartThread()

        If m_ConsumerThread.ThreadState = ThreadState.Running _
          Then Exit Sub

        ' The previous adapter and table are dropped so rows from an earlier load do not mix with
        ' this one.
        daTensoData.Dispose()
        daTensoData = Nothing
        tbTensoData.Dispose()
        tbTensoData = Nothing


        tbTensoData = New DataTable
        RowsNumber = 0
        Try
            ' Only rows with BTime_ms = -1 are pending. Ordering by TestNum then TestWithin runs
            ' tests as 1/1, 1/2, 2/1, 2/2, the order ReadDataFromDevice relies on to send setup at
            ' TestWithin 1 and the end commands at the last within-test.
            daTensoData = _
                     New SqlDataAdapter( _
                        "SELECT * FROM TestTemp WHERE IdJob=" & _
                            m_IDJob.ToString.Trim & " AND BTime_ms = -1 ORDER BY TestNum,TestWithin", _
                            m_ConnectionString)
            ' The builder derives the UPDATE from this SELECT, so Update writes the columns
            ' MainTask sets back to the same TestTemp rows.
            Dim cb As SqlClient.SqlCommandBuilder = New SqlCommandBuilder(daTensoData)

            daTensoData.UpdateCommand = cb.GetUpdateCommand()
            ' FillSchema gives the table the source column types and key before Fill loads the
            ' rows.
            daTensoData.FillSchema(tbTensoData, SchemaType.Source)
            daTensoData.Fill(tbTensoData)
            RowsNumber = tbTensoData.Rows.Count


        Catch ex As Exception
            RaiseEvent ConsumerError(Me, ex)
            Exit Sub
        End Try
        If RowsNumber = 0 Then
            RaiseEvent ThreadEmpty(Me)
            Exit Sub
        End If

        gBigQueue.Clear()
        ' A Thread object can be started only once, so ThreadInitialize replaces an ended one;
        ' without it a second StartThread would throw from Start.
        ThreadInitialize()

        m_bThreadRunning = True
        m_bSuspendThread = False
        m_bAbortThread = False
        m_bStopThread = False

        m_ConsumerEvents.Set()

        m_ConsumerThread.Start()

        RaiseEvent ConsumerRunning(Me)
    End Sub

    ''' <summary>
    ''' Holds MainTask and saves the rows measured so far to TestTemp, then ends the consumer:
    ''' m_bStopThread plus Set make MainTask return at its next wait. If Update fails, ConsumerError
    ''' is raised and the method returns with the event still reset, so MainTask stays held.
    ''' </summary>
    Public Sub SuspendThreadAndStore()

        m_ConsumerEvents.Reset()
        objDataReader.SuspendThread()
        Try
            daTensoData.Update(tbTensoData)
        Catch ex As Exception
            RaiseEvent ConsumerError(Me, ex)
            Exit Sub
        End Try
        m_bThreadRunning = False
        m_bStopThread = True
        objDataReader.BreakThread()
        m_ConsumerEvents.Set()


    End Sub
    ''' <summary>
    ''' Holds MainTask between rows. When the flag is seen at the next WaitOne, ResumeThread can
    ''' release it. When MainTask sees it right after ThreadDataReady, as when a handler calls this,
    ''' MainTask leaves its loop, stores the rows and ends.
    ''' </summary>
    Public Sub SuspendThread(ByVal bRaiseEvent As Boolean)

        m_bSuspendThread = True
        m_bThreadRunning = False
        m_bStopThread = False

        m_ConsumerEvents.Reset()
        objDataReader.SuspendThread()
        If bRaiseEvent Then
            RaiseEvent ConsumerSuspended(Me, -1)
        End If
    End Sub
    ''' <summary>
    ''' Releases a MainTask held at WaitOne so it goes on to the next row, and resumes the reader. A
    ''' consumer that has already left its loop has ended, and this does not start it again.
    ''' </summary>
    Public Sub ResumeThread()

        m_bSuspendThread = False
        m_bThreadRunning = True
        m_bStopThread = False

        m_ConsumerEvents.Set()
        objDataReader.ResumeThread()

        RaiseEvent ConsumerRunning(Me)
    End Sub
    ''' <summary>
    ''' Ends the consumer: m_bStopThread, set before Set, makes MainTask return at its next wait
    ''' without writing rows back. bBreakReader chooses BreakThread over StopThread for the reader.
    ''' </summary>
    Public Sub StopThread( _
        ByVal bThreadAbort As Boolean, _
        ByVal bResetData As Boolean, _
        ByVal bBreakReader As Boolean, _
        ByVal bThreadCompleted As Boolean)

        m_bAbortThread = bThreadAbort
        m_bThreadRunning = False
        m_bStopThread = True

        If bBreakReader Then

            objDataReader.BreakThread()
        Else
            objDataReader.StopThread()
        End If

        m_ConsumerEvents.Set()

        ' Marks every test of the job pending again in TestTemp. tbTensoData keeps its values, and
        ' a database error here is not caught.
        If bResetData Then
            ResetTestTempTable()
        End If
        If bThreadAbort Then
            RaiseEvent ThreadAbort(Me, bThreadAbort)
        Else
            ' ThreadStopped carries bThreadCompleted unchanged from the caller.
            RaiseEvent ThreadStopped(Me, bThreadCompleted)
        End If
    End Sub
    ''' <summary>
    ''' SaveTempTable reports its own step errors. This Catch gets what it leaves uncaught, such as
    ''' a failure to open its connection.
    ''' </summary>
    Public Sub SaveJob()
        Try
            SaveTempTable()
        Catch ex As Exception
            RaiseEvent ConsumerError(Me, ex)

        End Try
    End Sub
    ''' <summary>
    ''' Stops a running consumer as an abort, then deletes the job from TestTemp, JobTemp and
    ''' JobQueue in that order on one connection. A failure raises ConsumerError, and the deletes
    ''' already done stay done.
    ''' </summary>
    Public Sub ClearJob()

        If m_bThreadRunning Then
            m_bAbortThread = True
            m_bStopThread = True
            ' Set comes after the flags, so the consumer ends at its next wait instead of running
            ' another row.
            m_ConsumerEvents.Set()
            objDataReader.BreakThread()
        End If


        Try
            Dim Cn As New SqlClient.SqlConnection
            Cn.ConnectionString = ConnectionString
            Cn.Open()

            Dim cm As New SqlClient.SqlCommand
            cm.Connection = Cn
            cm.CommandType = CommandType.Text
            cm.CommandText = "DELETE FROM TestTemp WHERE IDjob=" & m_IDJob.ToString.Trim
            cm.ExecuteNonQuery()

            cm.CommandText = "DELETE FROM JobTemp WHERE IDjob=" & m_IDJob.ToString.Trim
            cm.ExecuteNonQuery()

            cm.CommandText = "DELETE FROM JobQueue WHERE IDjob=" & m_IDJob.ToString.Trim
            cm.ExecuteNonQuery()
            Cn.Close()
        Catch ex As Exception
            RaiseEvent ConsumerError(Me, ex)
        End Try
    End Sub


    ''' <summary>
    ''' IsAlive is False both for a thread that has ended and for one never started, so in either
    ''' case the thread and reader are replaced. The event is always replaced by a new signaled one,
    ''' and the stop flag is cleared.
    ''' </summary>
    Private Sub ThreadInitialize()


        If Not m_ConsumerThread.IsAlive Then
            m_ConsumerThread = Nothing
            m_ConsumerThread = New Thread(AddressOf MainTask)
            m_ConsumerThread.Name = "TTSConsumer"
            objDataReader.BreakThread()
            ' The broken reader may still be ending when MainTask starts its reader, so a new one
            ' takes its place, as in RestartThread.
            objDataReader = New clsTTSDataReader
        End If

        m_ConsumerEvents.Close()
        m_ConsumerEvents = Nothing
        m_ConsumerEvents = New ManualResetEvent(True)

        m_bStopThread = False

    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub MainTask()
        ' Body of the consumer thread. It sends the job parameters, then walks the pending rows,
        ' testing one per row and waiting on m_ConsumerEvents after each. It ends by writing rows
        ' back and raising ThreadCompleted, or ConsumerSuspended after a suspend or a 98 result. A
        ' stop flag, a cleared running flag or a 99 result end it with no event from MainTask.
        ' Exceptions go to ThreadAbort or ConsumerError.
        Dim row As DataRow

        objDataReader.StartThread()

        Dim bByteArray As New clsTTSByteArrQueue.ByteArray
        Dim iNewItems As Integer = 0
        Dim bSuspendR As Boolean = False

        m_bStopThread = False

        Try

            ' Holds the start while the gate is reset; a stop set meanwhile ends the thread here,
            ' before any command is sent.
            m_ConsumerEvents.WaitOne()
            If m_bStopThread Then Exit Sub
            ' iNewItems is still 0 here, so the job parameters are sent on every start.
            If iNewItems = 0 Then
                SetMoreData()

            End If
            m_NewStart = False
            ' Example: TESTNUM 5 and TESTWITHIN 2 give 10 tests. With 4 pending rows, iNewItems
            ' starts at 6, so the rows are reported as items 7 to 10, and m_NewStart forces setup
            ' for the first of them. A full table starts at 0 and reports 1 to 10. This objJob is
            ' the shared one, not the local that SetMoreData loads.
            If tbTensoData.Rows.Count < (objJob.TESTNUM * objJob.TESTWITHIN) Then
                iNewItems = (objJob.TESTNUM * objJob.TESTWITHIN) - tbTensoData.Rows.Count
                m_NewStart = True

            End If

            For Each row In tbTensoData.Rows

                ' Incremented for every row, measured or not, so the index follows the row's place
                ' in the table.
                iNewItems += 1

                ' Only rows still at -1 are tested. ReadMoreData sets BTIME_MS from the reply,
                ' which marks the row done.
                If row.Item("BTIME_MS") = -1 Then
                    objLog.AddItem("1-m_bThreadRunning = " & m_bThreadRunning.ToString())
                    If Not m_bThreadRunning Then
                        Exit Sub
                    End If
                    objLog.AddItem("2-m_bThreadRunning = " & m_bThreadRunning.ToString())
                    ' 0 means measured, 98 a test or result read that failed after a message box,
                    ' and 99 a stop through StopTheJob. On 98 the loop is left, so measured rows
                    ' are still stored and ConsumerSuspended raised. On 99 the thread ends at once
                    ' without storing rows.
                    Select Case ReadDataFromDevice(row)
                        Case 98
                            objLog.AddItem("98-ERROR IN READ DATA FROM DEVICE")
                            m_ConsumerEvents.Reset()
                            objDataReader.SuspendThread()
                            bSuspendR = True
                            Exit For
                        Case 99
                            objLog.AddItem("99-ERROR IN READ DATA FROM DEVICE")
                            m_bThreadRunning = False
                            m_ConsumerEvents.Reset()
                            objDataReader.SuspendThread()
                            m_AutoExit = 3
                            Exit Sub
                        Case Else
                            objLog.AddItem("3-m_bThreadRunning = " & m_bThreadRunning.ToString())
                            If m_bThreadRunning Then
                                objLog.AddItem("4-m_bThreadRunning = " & m_bThreadRunning.ToString())
                                ' Handlers run on this consumer thread before the next row. A
                                ' handler that calls SuspendThread is caught by the check below.
                                RaiseEvent ThreadDataReady(Me, row, iNewItems)
                                objLog.AddItem("5-m_bThreadRunning = " & m_bThreadRunning.ToString())
                                If m_bSuspendThread Then
                                    objLog.AddItem("Entered in SuspendThread")
                                    m_ConsumerEvents.Reset()
                                    objDataReader.SuspendThread()
                                    bSuspendR = True
                                    Exit For
                                End If
                            End If
                            objLog.AddItem("6-m_bThreadRunning = " & m_bThreadRunning.ToString())
                            ' Blocks while SuspendThread, SuspendThreadAndStore or a reader event
                            ' has reset the gate.
                            m_ConsumerEvents.WaitOne()
                            If m_bStopThread Then Exit Sub
                    End Select
                End If
            Next

            ' Reached when every row was visited or a suspend left the loop; writes the measured
            ' rows back to TestTemp.
            daTensoData.Update(tbTensoData)

            m_bThreadRunning = False

            If Not bSuspendR Then RaiseEvent ThreadCompleted(Me)

        Catch ex As Exception
            ' Any exception ends the run, including those rethrown from ReadDataFromDevice and
            ' SetMoreData. The abort flag set by StopThread or ClearJob turns it into ThreadAbort.
            m_bThreadRunning = False

            objDataReader.BreakThread()

            If m_bAbortThread Then
                RaiseEvent ThreadAbort(Me, m_bAbortThread)
            Else
                RaiseEvent ConsumerError(Me, ex)
            End If
            Exit Sub
        End Try

        ' Carries m_AutoExit: 3 after a 98 result, or -1, left by the last measurement, after a
        ' suspend request.
        If bSuspendR Then RaiseEvent ConsumerSuspended(Me, m_AutoExit)


    End Sub
    ''' <summary>
    ''' Runs one test for row and returns the 0, 98 or 99 that MainTask expects. The setup block
    ''' runs at the first within-test of a test or on a resumed start. Then &amp;H65 runs the test,
    ''' its reply is copied into FECurve and ReadMoreData fills the results. At the last
    ''' within-test, &amp;H68 or the three end commands follow. Communication exceptions are
    ''' rethrown to MainTask.
    ''' </summary>
    Private Function ReadDataFromDevice(ByRef row As DataRow) As Integer
        Dim r, c As Integer
        Dim rex As Exception
        Dim iStop As Integer

        Dim CurrTestNum As Integer = row("TESTNUM")
        Dim CurrTestWithin As Integer = row("TESTWITHIN")

        ' Example with m_NewStart False: row 2/1 skips &H11 but runs alignment and the mark check,
        ' row 1/1 runs all three, and row 2/2 skips the block. A resumed start runs all three for
        ' its first row.
        If CurrTestWithin = 1 Or m_NewStart Then
            If CurrTestNum = 1 Or m_NewStart Then
                ' set general test parameters
                r = &H11 '17
                Try
                    objTTSTalker.TT_Communique(0, 0, 0, 0, 0, _
                                                   r, m_bThreadRunning)
                Catch ex As Exception
                    rex = ex
                    Throw rex
                End Try
            End If
            ' Cleared here so only the first row of a resumed run repeats the setup.
            m_NewStart = False
            ' run sheave alignment

            r = &H16
            Try
                objTTSTalker.TT_Communique(0, 0, 0, 0, 0, _
                                               r, m_bThreadRunning)
            Catch ex As Exception
                rex = ex
                Throw rex
            End Try


            ' verify mark aligment is ok
            r = &H64 ' 100
            Try

                ' On an error, ConsumerEventError is raised. If StopTheJob is set by then, the
                ' test ends with 99. If TT_Repeat is False, the code goes on despite the error;
                ' otherwise it waits for the timeout and sends again. A reply without error leaves
                ' at once.
                Do
                    r = &H64 '100
                    objLog.AddItem("Now sending command 100")
                    objTTSTalker.TT_Communique(0, 0, 0, 0, 0, r, m_bThreadRunning)
                    If objTTSTalker.TT_ErrorCode <> "" Then

                        RaiseEvent ConsumerEventError(Me, _
                                            objTTSTalker.TT_ErrorToShow, _
                                            objTTSTalker.TT_ErrorCode, _
                                            objTTSTalker.TT_Repeat)

                        If m_bStopJob Then
                            RaiseEvent ThreadStopped(Me, False)
                            iStop = 99
                            GoTo Endme
                        End If
                    Else
                        Exit Do
                    End If
                    If Not objTTSTalker.TT_Repeat Then Exit Do
                    objTTSTalker.WaitForTimeout()
                Loop
                ' The mark check has just run, so the per-test check below is skipped until
                ' TT_Send100First is set again.
                objTTSTalker.TT_Send100First = False
            Catch ex As Exception
                rex = ex
                Throw rex
            End Try
        End If
        Try
            Do
                ' When TT_Send100First is set, the mark check is repeated before this test, with
                ' the same retry rules.
                If objTTSTalker.TT_Send100First Then
                    ' verify mark aligment is ok
                    Do
                        r = &H64 '100
                        objLog.AddItem("Now sending command 100")
                        objTTSTalker.TT_Communique(0, 0, 0, 0, 0, r, m_bThreadRunning)
                        If objTTSTalker.TT_ErrorCode <> "" Then

                            RaiseEvent ConsumerEventError(Me, _
                                                objTTSTalker.TT_ErrorToShow, _
                                                objTTSTalker.TT_ErrorCode, _
                                                objTTSTalker.TT_Repeat)

                            If m_bStopJob Then
                                RaiseEvent ThreadStopped(Me, False)
                                iStop = 99
                                GoTo Endme
                            End If
                        Else
                            Exit Do
                        End If
                        If Not objTTSTalker.TT_Repeat Then Exit Do
                        objTTSTalker.WaitForTimeout()
                    Loop
                    objTTSTalker.TT_Send100First = False

                End If

                ' &H65 goes through TT_RunTest instead of TT_Communique. Its reported errors are
                ' retried by this loop like the other commands, while a thrown exception shows a
                ' message box and returns 98.
                r = &H65
                Try
                    objLog.AddItem("Now sending command 101")
                    objTTSTalker.TT_RunTest(r) '101

                Catch ex As Exception
                    m_AutoExit = 3
                    Dim ErrCode As String

                    ' Characters 7 and 8 of the message are taken as the error code. A message
                    ' shorter than nine characters makes Substring throw from this Catch, and that
                    ' exception reaches MainTask.
                    ErrCode = ex.Message.Substring(7, 2).Trim

                    With frmMsgBox
                        .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
                        If ErrCode <> "" Then
                            .mboxMsgText = "Error " & ErrCode & vbNewLine & _
                                ObjGlobalization.GetMessage(ex.Message, "")
                        Else
                            .mboxMsgText = ObjGlobalization.GetMessage(ex.Message, "")
                        End If

                        .mboxIcon = frmMsgBox.IconType.iWarning
                        .mboxCmd1Text = ObjGlobalization.GetMessage("ZBtnStopJob", "")
                        .mboxCmd2Text = ""
                        .mboxCmd3Text = ""

                        ' ShowDialog blocks the consumer thread until the box is closed, so the
                        ' run waits on it.
                        .ShowDialog()
                    End With

                    Return 98

                End Try

                If objTTSTalker.TT_ErrorCode <> "" Then

                    RaiseEvent ConsumerEventError(Me, _
                                        objTTSTalker.TT_ErrorToShow, _
                                        objTTSTalker.TT_ErrorCode, _
                                        objTTSTalker.TT_Repeat)

                    If m_bStopJob Then
                        RaiseEvent ThreadStopped(Me, False)
                        iStop = 99
                        GoTo Endme
                    End If

                Else
                    Exit Do
                End If
                If Not objTTSTalker.TT_Repeat Then Exit Do
                objTTSTalker.WaitForTimeout()
            Loop


            ' The test reply becomes the row's FECurve, which ReadMoreData reads back for Cnt.
            Dim bData(objTTSTalker.TT_AnswerCount) As Byte
            For c = 0 To objTTSTalker.TT_AnswerCount - 1
                bData(c) = objTTSTalker.TT_Answer(c)
            Next

            row("FECurve") = bData
        Catch ex As Exception
            rex = ex
            Throw rex
        End Try

        ' aggiunge dati letti
        Try
            ' -1 marks a normal measurement; ReadMoreData sets 3 when StopTheJob ends one of its
            ' retries.
            m_AutoExit = -1
            ReadMoreData(row)
            ' A stop during its retries ends the test as the stops above do.
            If m_AutoExit = 3 Then
                Return 99
            End If

        Catch ex As Exception
            m_AutoExit = 3
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
                ' Here the first nine characters of the message are the lookup key; a shorter
                ' message throws from this Catch out to MainTask.
                .mboxMsgText = ObjGlobalization.GetMessage(ex.Message.Substring(0, 9), "")
                .mboxIcon = frmMsgBox.IconType.iWarning
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZBtnStopJob", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""

                .ShowDialog()
            End With

            Return 98
        End Try


        ' Example with MaxTestWithin 3 and MaxTestNum 2: row 1/3 sends &H68, row 2/3 sends &HA,
        ' &H12 and &HB, and rows 1/1 and 1/2 send neither.
        If CurrTestWithin = m_MaxTestWithin Then
            If CurrTestNum < m_MaxTestNum Then
                Try
                    r = &H68 '104
                    objTTSTalker.TT_Communique(0, 0, 0, 0, 0, _
                                                   r, m_bThreadRunning)
                Catch ex As Exception
                    rex = ex
                    Throw rex
                End Try
            Else
                ' end job
                r = &HA 'rem to stop running test
                Try
                    objTTSTalker.TT_Communique(0, 0, 0, 0, 0, _
                                                   r, m_bThreadRunning)
                Catch ex As Exception
                    rex = ex
                    Throw rex
                End Try
                r = &H12 'rem to end sheave alignment
                Try
                    objTTSTalker.TT_Communique(0, 0, 0, 0, 0, _
                                                   r, m_bThreadRunning)
                Catch ex As Exception
                    rex = ex
                    Throw rex
                End Try
                r = &HB 'rem to go home
                Try
                    objTTSTalker.TT_Communique(0, 0, 0, 0, 0, _
                                                   r, m_bThreadRunning)
                Catch ex As Exception
                    rex = ex
                    Throw rex
                End Try
            End If
        End If

        Return 0
Endme:
        ' Reached only from a stop during a retry, with iStop at 99.
        Return iStop
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' events from clsTensoDatareader
    Private Sub objDataReader_ThreadCompleted(ByVal sender As Object) Handles objDataReader.ThreadCompleted
        ' A finished reader holds MainTask at its next wait; the completion is reported as the
        ' consumer's ThreadCompleted.
        m_ConsumerEvents.Reset()
        RaiseEvent ThreadCompleted(Me)
    End Sub

    Private Sub objDataReader_ThreadError(ByVal sender As Object, ByVal e As System.Exception) Handles objDataReader.ThreadError
        ' A reader error holds MainTask at its next wait and is passed on as ThreadReaderError.
        m_ConsumerEvents.Reset()
        RaiseEvent ThreadReaderError(Me, e)
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub ReadMoreData(ByRef row As DataRow)
        ' Reads the result block from the instrument and fills the measurement columns of row,
        ' using also the curve that ReadDataFromDevice stored in FECurve. If m_bStopJob ends a
        ' retry, it returns with those columns unset and m_AutoExit at 3.
        Dim i As Integer

        Dim Cnt As Integer = 0
        Dim Mtz As Integer = 0
        Dim Elongation As Double = 0
        Dim Este As Double = 0

        objTTSTalker.TT_AnswerCount = -1

        ' Seven reads, at &HC400, &HC40A and so on up to &HC43C, each with the same retry rules as
        ' the test commands. The results below are taken from TT_Answer as it stands after the
        ' last read.
        For i = &HC400 To &HC43C Step 10
            Do
                objTTSTalker.TT_Communique(0, i, 0, 0, 0, 1, m_bThreadRunning)
                If objTTSTalker.TT_ErrorCode <> "" Then

                    RaiseEvent ConsumerEventError(Me, objTTSTalker.TT_ErrorToShow, _
                                                  objTTSTalker.TT_ErrorCode, objTTSTalker.TT_Repeat)

                    If m_bStopJob Then
                        RaiseEvent ThreadStopped(Me, False)
                        m_AutoExit = 3
                        GoTo Endme

                    End If
                Else
                    Exit Do
                End If
                If Not objTTSTalker.TT_Repeat Then Exit Do
                objTTSTalker.WaitForTimeout()
            Loop
        Next


        Dim bBuff() As Byte

        bBuff = row.Item("FECurve")

        Dim iLenCurve As Integer = bBuff.Length - 1
        ' Bytes 1 to 4 of the stored curve, scaled by 0.00125 like Elongation; assigning to an
        ' Integer rounds the product.
        Cnt = ConvertToInt(bBuff(1), bBuff(2), bBuff(3), bBuff(4)) * 0.00125

        objLog.AddItem("TT_Answer.Length (>=65)= " & objTTSTalker.TT_AnswerCount.ToString)

        ' Reply layout used below: 4-byte integers at offsets 0, 4 and 8, then nine 6-byte values
        ' at &HC, &H12 and so on up to &H3C, ending at &H41. The reply must therefore hold 66
        ' bytes, or an index fails and the exception reaches ReadDataFromDevice.
        Try
            ' forza
            Mtz = ConvertToInt(objTTSTalker.TT_Answer(&H0), objTTSTalker.TT_Answer(&H1), _
                               objTTSTalker.TT_Answer(&H2), objTTSTalker.TT_Answer(&H3))

            ' allungamento
            Elongation = 0.00125 * ConvertToInt(objTTSTalker.TT_Answer(&H4), objTTSTalker.TT_Answer(&H5), _
                                                objTTSTalker.TT_Answer(&H6), objTTSTalker.TT_Answer(&H7))

            ' The count converted by CnTitolo is multiplied by the force and divided by 1000,
            ' stored as RKM and converted again to cN/tex.
            Este = CnTitolo(objJob.MCOUNTUNIT, Udm_Title.Nm, CDbl(objJob.NOMINALCOUNT)) _
               * Mtz / 1000.0

            row("BTENACITY_RKM") = Este
            row("BTENACITY_CNTEX") = CnTenacity(Udm_Tenacity.RKM, _
                                        Udm_Tenacity.cNTex, Este)


            row("BFORCE_GF") = Mtz

            ' Example: Cnt 250 and Elongation 10 give (260 / 250 × 100) − 100 = 4 percent.
            row("BELONGATION_PERCENT") = _
                         ((Cnt + Elongation) / (Cnt) * 100.0) - 100.0
            row("BELONGATION_MM") = Elongation

            ' Replacing -1 here is what marks the row measured for MainTask and excludes it from
            ' the next StartThread query.
            row("BTIME_MS") = ConvertToInt(objTTSTalker.TT_Answer(&H8), objTTSTalker.TT_Answer(&H9), _
                                                 objTTSTalker.TT_Answer(&HA), objTTSTalker.TT_Answer(&HB))
            row("BWORKDONE_CNCM") = ConvertToDouble(objTTSTalker.TT_Answer(&HC), objTTSTalker.TT_Answer(&HD), _
                                       objTTSTalker.TT_Answer(&HE), objTTSTalker.TT_Answer(&HF), _
                                       objTTSTalker.TT_Answer(&H10), objTTSTalker.TT_Answer(&H11))
            row("PARTIALWORKDONEFORCE_CNCM") = ConvertToDouble(objTTSTalker.TT_Answer(&H12), objTTSTalker.TT_Answer(&H13), _
                                                objTTSTalker.TT_Answer(&H14), objTTSTalker.TT_Answer(&H15), _
                                                objTTSTalker.TT_Answer(&H16), objTTSTalker.TT_Answer(&H17))

            ' The partial and secant elongation columns are set to 0, not read from the reply.
            row("PARTIALWORKDONEELONGATION_PERCENT") = 0

            row("PARTIALWORKDONEELONGATION_MM") = 0


            row("SECANTMODULUSFORCE_CNTEX") = ConvertToDouble(objTTSTalker.TT_Answer(&H18), objTTSTalker.TT_Answer(&H19), _
                                                objTTSTalker.TT_Answer(&H1A), objTTSTalker.TT_Answer(&H1B), _
                                                objTTSTalker.TT_Answer(&H1C), objTTSTalker.TT_Answer(&H1D))

            row("SECANTMODULUSELONGATION_PERCENT") = 0

            row("SECANTMODULUSELONGATION_MM") = 0

            row("YOUNGMODULUS_CNTEX") = ConvertToDouble(objTTSTalker.TT_Answer(&H1E), objTTSTalker.TT_Answer(&H1F), _
                                                objTTSTalker.TT_Answer(&H20), objTTSTalker.TT_Answer(&H21), _
                                                objTTSTalker.TT_Answer(&H22), objTTSTalker.TT_Answer(&H23))
            row("INITIALMODULUS1_CNTEX") = ConvertToDouble(objTTSTalker.TT_Answer(&H24), objTTSTalker.TT_Answer(&H25), _
                                                objTTSTalker.TT_Answer(&H26), objTTSTalker.TT_Answer(&H27), _
                                                objTTSTalker.TT_Answer(&H28), objTTSTalker.TT_Answer(&H29))
            row("INITIALMODULUS2_CNTEX") = ConvertToDouble(objTTSTalker.TT_Answer(&H2A), objTTSTalker.TT_Answer(&H2B), _
                                                objTTSTalker.TT_Answer(&H2C), objTTSTalker.TT_Answer(&H2D), _
                                                objTTSTalker.TT_Answer(&H2E), objTTSTalker.TT_Answer(&H2F))
            row("ELONGATIONATFORCE_PERCENT") = ConvertToDouble(objTTSTalker.TT_Answer(&H30), objTTSTalker.TT_Answer(&H31), _
                                                objTTSTalker.TT_Answer(&H32), objTTSTalker.TT_Answer(&H33), _
                                                objTTSTalker.TT_Answer(&H34), objTTSTalker.TT_Answer(&H35))
            row("ELONGATIONATFORCE_MM") = ConvertToDouble(objTTSTalker.TT_Answer(&H36), objTTSTalker.TT_Answer(&H37), _
                                                objTTSTalker.TT_Answer(&H38), objTTSTalker.TT_Answer(&H39), _
                                                objTTSTalker.TT_Answer(&H3A), objTTSTalker.TT_Answer(&H3B))

            row("FORCEATELONGATION_GF") = ConvertToDouble(objTTSTalker.TT_Answer(&H3C), objTTSTalker.TT_Answer(&H3D), _
                                                objTTSTalker.TT_Answer(&H3E), objTTSTalker.TT_Answer(&H3F), _
                                                objTTSTalker.TT_Answer(&H40), objTTSTalker.TT_Answer(&H41))
        Catch ex As Exception
            Throw ex
        End Try

Endme:
    End Sub

    ''' <summary>
    ''' Loads the temporary job on its own connection and sends its parameters through TT_Communique
    ''' at addresses &amp;HC200 to &amp;HC254. The local objJob shadows the shared one, so the data
    ''' loaded here serves only these commands. Decimal values go as three numbers: the low and high
    ''' 16 bits of the integer part, then four fraction digits from GetNumPart.
    ''' </summary>
    Public Sub SetMoreData()
        Dim dValue, Teb, Frz, Pre As Double
        Dim intPartView As Integer
        Dim intPartDec As Integer

        Dim objJob As New clsJob

        Try
            Dim Cn As New SqlClient.SqlConnection
            Cn.ConnectionString = ConnectionString
            Cn.Open()


            objJob.ActiveConnection = Cn
            objJob.IsTemporary = True
            objJob.IDJOB = m_IDJob
            objJob.GetData()
            Cn.Close()
            Cn.Dispose()
        Catch ex As Exception
            Throw ex
        End Try


        dValue = 0.0
        Teb = 0.0
        Frz = 0.0
        Pre = 0.0

        Try
            objTTSTalker.TT_Communique(0, &HC200, objJob.MEASUREMENTTYPE, objJob.TESTNUM, _
                                       objJob.TESTWITHIN, 2, m_bThreadRunning)

            dValue = CnTitolo(objJob.MCOUNTUNIT, Udm_Title.Tex, CDbl(objJob.NOMINALCOUNT))

            intPartDec = GetNumPart(CStr(dValue), 0)
            intPartView = GetNumPart(CStr(dValue), 1)
            ' Example: 70000.25 has integer part 70000, sent as 70000 Mod 65536 = 4464 and 70000 \
            ' 65536 = 1, then the fraction 2500.
            objTTSTalker.TT_Communique(0, &HC206, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            dValue = CnMoreValue(objJob.MELONGATIONUNIT, Udm_Elongation.mm, objJob.TESTSPEED)
            Teb = CnMoreValue(objJob.MELONGATIONUNIT, Udm_Elongation.mm, objJob.INITIALLENGTH)

            ' CInt rounds the converted speed and initial length to whole numbers before they are
            ' sent.
            objTTSTalker.TT_Communique(0, &HC20C, objJob.TWISTS, CInt(dValue), CInt(Teb), 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.PRETENSION, 0)
            intPartView = GetNumPart(objJob.PRETENSION, 1)
            objTTSTalker.TT_Communique(0, &HC212, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            objTTSTalker.TT_Communique(0, &HC218, objJob.CLAMPPRESSURE, 0, 0, 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.PARTIALWORKDONEF1, 0)
            intPartView = GetNumPart(objJob.PARTIALWORKDONEF1, 1)
            objTTSTalker.TT_Communique(0, &HC21A, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.PARTIALWORKDONEF2, 0)
            intPartView = GetNumPart(objJob.PARTIALWORKDONEF2, 1)
            objTTSTalker.TT_Communique(0, &HC220, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            If objJob.DISPLAY_PARTIALWORKDONEELONGATION Then
                objTTSTalker.TT_Communique(0, &HC226, 1, 0, 0, 2, m_bThreadRunning)
            Else
                objTTSTalker.TT_Communique(0, &HC226, 0, 0, 0, 2, m_bThreadRunning)
            End If

            intPartDec = GetNumPart(objJob.SECANTMODULUSE1, 0)
            intPartView = GetNumPart(objJob.SECANTMODULUSE1, 1)
            objTTSTalker.TT_Communique(0, &HC228, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.SECANTMODULUSE2, 0)
            intPartView = GetNumPart(objJob.SECANTMODULUSE2, 1)
            objTTSTalker.TT_Communique(0, &HC22E, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            If objJob.DISPLAY_SECANTMODULUSELONGATION Then
                objTTSTalker.TT_Communique(0, &HC234, 1, 0, 0, 2, m_bThreadRunning)
            Else
                objTTSTalker.TT_Communique(0, &HC234, 0, 0, 0, 2, m_bThreadRunning)
            End If

            intPartDec = GetNumPart(objJob.YOUNGMODULUS, 0)
            intPartView = GetNumPart(objJob.YOUNGMODULUS, 1)
            objTTSTalker.TT_Communique(0, &HC236, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.INITIALMODULUS1, 0)
            intPartView = GetNumPart(objJob.INITIALMODULUS1, 1)
            objTTSTalker.TT_Communique(0, &HC23C, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.INITIALMODULUS2, 0)
            intPartView = GetNumPart(objJob.INITIALMODULUS2, 1)
            objTTSTalker.TT_Communique(0, &HC242, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.ELONGATIONATFORCE, 0)
            intPartView = GetNumPart(objJob.ELONGATIONATFORCE, 1)
            objTTSTalker.TT_Communique(0, &HC248, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            intPartDec = GetNumPart(objJob.FORCEATELONGATION, 0)
            intPartView = GetNumPart(objJob.FORCEATELONGATION, 1)
            objTTSTalker.TT_Communique(0, &HC24E, intPartDec Mod &H10000, intPartDec \ &H10000, intPartView, 2, m_bThreadRunning)

            ' This last write takes the clamp delay and elongation from objParam instead of the
            ' job.
            objTTSTalker.TT_Communique(0, &HC254, objParam.ClampDelay, objParam.Elongation, 0, _
                                        2, m_bThreadRunning)
        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Returns the integer part of a decimal string (iNdx 0) or its first four fraction digits,
    ''' padded with zeros (iNdx 1). Examples: "12.5" gives 12 and 5000, "3.14159" gives 3 and 1415,
    ''' and "7" becomes "7,0" and gives 7 and 0. Non-numeric input gives 0.
    ''' </summary>
    Private Function GetNumPart(ByVal s As String, ByVal iNdx As Integer) As Integer

        If Not IsNumeric(s) Then
            Return 0
        End If

        Dim strVals() As String
        If s.IndexOf(",") > 0 Then
            strVals = s.Split(Chr(44))
        ElseIf s.IndexOf(".") > 0 Then
            strVals = s.Split(Chr(46))
        Else
            s += ",0"
            strVals = s.Split(Chr(44))
        End If

        strVals(1) = (strVals(1) & "0000").Substring(0, 4)
        If IsNumeric(strVals(iNdx)) Then
            Return CInt(strVals(iNdx))
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Marks every test of the job pending again, so the next StartThread reloads all of them.
    ''' Exceptions are not caught here.
    ''' </summary>
    Private Sub ResetTestTempTable()
        Dim Cn As New SqlClient.SqlConnection
        Cn.ConnectionString = ConnectionString
        Cn.Open()

        Dim cm As New SqlClient.SqlCommand
        cm.Connection = Cn
        cm.CommandType = CommandType.Text
        cm.CommandText = "UPDATE TestTemp SET BTime_mS = -1 WHERE IDjob=" & m_IDJob.ToString.Trim
        cm.ExecuteNonQuery()
        Cn.Close()
        cm = Nothing
        Cn = Nothing
    End Sub

    ''' <summary>
    ''' Copies the temporary job and its tests into the permanent tables under a new job id, then
    ''' deletes the temporary data. Each step reports its own error. A job that cannot be loaded or
    ''' saved stops there and its temporary data stays; after that the next step still runs.
    ''' </summary>
    Private Sub SaveTempTable()
        Dim Cn As New SqlClient.SqlConnection
        Cn.ConnectionString = ConnectionString
        Cn.Open()
        Dim IdJob As Integer
        Dim objJob As New clsJob


        Try

            objJob.ActiveConnection = Cn
            objJob.IsTemporary = True

            objJob.IDJOB = m_IDJob
            objJob.GetData()


            objJob.IsTemporary = False
            objJob.JOBDATE = Now
            objJob.Insert()
            ' Insert reports its failure in pErrors rather than by throwing.
            If objJob.pErrors Then
                Throw New Exception("Job_ins")
            End If
            ' After GetMaxKey, objJob.IDJOB holds the id the copied tests are saved under, also
            ' exposed as NewJobId. m_IDJob keeps the temporary id for the source query and
            ' ClearJob.
            objJob.GetMaxKey()

            IdJob = objJob.IDJOB
            m_NewJobId = IdJob
            Cn.Close()
        Catch ex As Exception
            RaiseEvent ConsumerError(Me, ex)
            Exit Sub
        End Try

        Try

            ' Test is loaded whole to give the adapter its schema. Those rows stay unchanged, so
            ' Update inserts only the rows added below.
            Dim sqlDatAd As New SqlDataAdapter("SELECT * FROM Test", m_ConnectionString)
            Dim Ds As New DataSet
            sqlDatAd.Fill(Ds)
            Dim Tb As DataTable = Ds.Tables(0)
            Dim cb As New SqlCommandBuilder(sqlDatAd)
            sqlDatAd.InsertCommand = cb.GetInsertCommand()
            Dim tbSource As New DataTable
            Dim dasourceDatAd As New SqlDataAdapter( _
                          "SELECT * FROM TestTemp WHERE IdJob=" & _
                              m_IDJob.ToString.Trim & " ORDER BY TestNum,TestWithin", _
                              m_ConnectionString)
            dasourceDatAd.FillSchema(tbSource, SchemaType.Source)
            dasourceDatAd.Fill(tbSource)
            Dim desRow As DataRow
            Dim sorRow As DataRow

            For Each sorRow In tbSource.Rows
                ' The new id is set only on the in-memory source rows, which are never written
                ' back, so TestTemp keeps the temporary id for ClearJob.
                sorRow("IdJob") = IdJob
                desRow = Tb.NewRow
                CopyRow(sorRow, desRow)
                Tb.Rows.Add(desRow)
            Next
            sqlDatAd.Update(Tb)
        Catch ex As Exception
            RaiseEvent ConsumerError(Me, ex)
        End Try

        Try
            ' ClearJob stops a running consumer before deleting the temporary rows.
            ClearJob()
        Catch ex As Exception
            RaiseEvent ConsumerError(Me, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Copies each column by name, skipping IDtest. The destination must have every other source
    ''' column, or the DataRow indexer throws.
    ''' </summary>
    Private Sub CopyRow(ByVal recSource As DataRow, ByRef recDest As DataRow)
        Dim col As System.Data.DataColumn

        For Each col In recSource.Table.Columns
            If col.ColumnName <> "IDtest" Then
                recDest(col.ColumnName) = recSource(col.ColumnName)
            End If

        Next
    End Sub
End Class
