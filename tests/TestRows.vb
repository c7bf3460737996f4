Imports System.Data.SqlClient

''' <summary>
''' Rows the tests start from, made through the program's own classes as frmNewJob makes them, on
''' MainConnection, and a query with its values as parameters.
''' </summary>
Friend Module TestRows

    ''' <summary>The first cell of sql, whose values stand as @p0, @p1, ... in the order given.</summary>
    Friend Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Dim cmd As New SqlCommand(sql, MainConnection)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd.ExecuteScalar()
    End Function

    ''' <summary>A job of today saved on Job, or on JobTemp when temporary, with its key read back.</summary>
    Friend Function NewJob(ByVal temporary As Boolean, ByVal article As String, ByVal testWithin As Integer) As clsJob
        Dim job As New clsJob
        With job
            .ActiveConnection = MainConnection
            .IsTemporary = temporary
            .ARTICLE = article
            .JOBDATE = Today
            .TESTNUM = 1
            .TESTWITHIN = testWithin
            .TESTSPEED = 5000
            .INITIALLENGTH = 500
            .NOMINALCOUNT = "20"
            .MFORCEUNIT = Udm_Force.gf
            .TEMPERATURE = 21.5
            .AUTOCHANGER = True
            .Insert()
            Assert.False(.pErrors)
            .GetMaxKey()
        End With
        Return job
    End Function

    ''' <summary>A test of a job, not yet inserted, on Test or on TestTemp when temporary.</summary>
    Friend Function NewTest(ByVal temporary As Boolean, ByVal idJob As Integer, ByVal testWithin As Integer, ByVal timeMs As Integer) As clsTest
        Dim test As New clsTest
        With test
            .ActiveConnection = MainConnection
            .IsTemporary = temporary
            .IDJOB = idJob
            .TESTNUM = 1
            .TESTWITHIN = testWithin
            .MACHINENAME = ""
            .FECURVE = New Byte() {0, 0}
            .BTIME_MS = timeMs
        End With
        Return test
    End Function

    ''' <summary>A job's entry in JobQueue with the given status.</summary>
    Friend Function NewQueueEntry(ByVal idJob As Integer, ByVal status As Integer) As clsJobQueue
        Dim queue As New clsJobQueue
        With queue
            .ActiveConnection = MainConnection
            .IDJOB = idJob
            .JOBDATE = Now
            .JOBSTATUS = status
            .Insert()
        End With
        Return queue
    End Function

End Module
