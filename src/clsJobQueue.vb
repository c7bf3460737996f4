''' <summary>
''' Maps one row of the JobQueue table to three fields and moves it to and from SQL Server through
''' stored procedures, with a list query and a status reset in addition. Callers set
''' ActiveConnection, fill IDJOB and the other fields, then call Insert, Update, Delete or GetData,
''' and GetData uses IDJOB as the key and overwrites the fields with the stored row. After a call,
''' pErrors reports failure, pFound tells whether GetData hit a row, and caught exceptions surface
''' through onError. Property setters flag pDirty on change, while InitValue puts every field back
''' to its start state.
''' </summary>
Public Class clsJobQueue
    ''' <summary>
    ''' Set by a property setter only when the new value differs from the stored one; only InitValue
    ''' clears it, and none of the database methods touch it.
    ''' </summary>
    Public pDirty As Boolean
    ''' <summary>
    ''' True after GetData finds a row for IDJOB and False when the procedure returns none; no other
    ''' method changes it except InitValue.
    ''' </summary>
    Public pFound As Boolean
    ''' <summary>
    ''' Insert, Update, Delete, GetData and GetJobList reset it at their start and set it on
    ''' failure, so it reflects only the latest of those calls; CleanUp leaves it untouched.
    ''' </summary>
    Public pErrors As Boolean

#Region " -- Events --"
    ''' <summary>
    ''' Raised with each exception caught by Insert, Update, Delete and GetData; GetJobList and
    ''' CleanUp never raise it.
    ''' </summary>
    Public Event onError(ByVal ex As System.Exception)
#End Region

#Region " --   Properties  --"

    Private m_ActiveConnection As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Must be open before Insert, Update, Delete, GetData or CleanUp run, since ExecuteNonQuery,
    ''' ExecuteScalar and ExecuteReader need an open connection.
    ''' </summary>
    Public Property ActiveConnection() As System.Data.SqlClient.SqlConnection
        Set(ByVal value As System.Data.SqlClient.SqlConnection)
            m_ActiveConnection = value
        End Set
        Get
            Return (m_ActiveConnection)
        End Get
    End Property

    ''' <summary>
    ''' Attached to every command built here, so when it is set all of them join the same
    ''' transaction; while it is Nothing they run outside one.
    ''' </summary>
    Private m_Transaction As System.Data.SqlClient.SqlTransaction

    Private m_IDJOB As Int32
    Public Property IDJOB() As Int32
        Get
            Return (m_IDJOB)
        End Get
        Set(ByVal Value As Int32)
            If m_IDJOB <> Value Then pDirty = True
            m_IDJOB = Value
        End Set
    End Property


    Private m_JOBDATE As Date
    Public Property JOBDATE() As Date
        Get
            Return (m_JOBDATE)
        End Get
        Set(ByVal Value As Date)
            If m_JOBDATE <> Value Then pDirty = True
            m_JOBDATE = Value
        End Set
    End Property


    Private m_JOBSTATUS As Int32
    Public Property JOBSTATUS() As Int32
        Get
            Return (m_JOBSTATUS)
        End Get
        Set(ByVal Value As Int32)
            If m_JOBSTATUS <> Value Then pDirty = True
            m_JOBSTATUS = Value
        End Set
    End Property

#End Region

#Region " --  Metodi   --"

    ''' <summary>
    ''' Writes the private fields directly instead of going through the setters, so resetting does
    ''' not itself mark the object dirty.
    ''' </summary>
    Public Sub InitValue()
        ' Imposta le variabili come undirty
        pDirty = False
        pErrors = False
        pFound = False
        m_IDJOB = 0
        ' SqlDateTime.MinValue keeps the default inside the range a SQL datetime parameter
        ' accepts, which Date.MinValue falls below.
        m_JOBDATE = CDate(SqlTypes.SqlDateTime.MinValue.Value)
        m_JOBSTATUS = 0
    End Sub
    Public Sub Insert()
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim rows As Integer

        With myCmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            .CommandText = "JobQueue_ins"
            .CommandTimeout = 600
            'Collegamento alla transazione 
            .Transaction = m_Transaction
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
            .Parameters.AddWithValue("@JOBDATE", m_JOBDATE)
            .Parameters.AddWithValue("@JOBSTATUS", m_JOBSTATUS)
        End With

        pErrors = False

        Try
            ' The affected row count is read but not checked; only an exception marks the insert
            ' as failed.
            rows = myCmd.ExecuteNonQuery()
        Catch ex As Exception
            pErrors = True
            HandErrors(ex)
            Exit Try
        End Try

        myCmd.Dispose()
    End Sub

    Public Sub Update()
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim rows As Integer

        With myCmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            .CommandText = "JobQueue_upd"
            .CommandTimeout = 600
            'Collegamento alla transazione 
            .Transaction = m_Transaction
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
            .Parameters.AddWithValue("@JOBDATE", m_JOBDATE)
            .Parameters.AddWithValue("@JOBSTATUS", m_JOBSTATUS)
        End With

        pErrors = False

        Try
            ' The scalar result is taken as a status code: any nonzero value, such as a returned
            ' 1, sets pErrors without an exception, while an empty result converts to 0 and counts
            ' as success.
            rows = myCmd.ExecuteScalar
            If rows <> 0 Then pErrors = True
        Catch ex As Exception
            pErrors = True
            HandErrors(ex)
            Exit Try
        End Try

        myCmd.Dispose()
    End Sub

    Public Sub Delete()
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim rows As Integer

        With myCmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            .CommandText = "JobQueue_del"
            .CommandTimeout = 600
            'Collegamento alla transazione 
            .Transaction = m_Transaction
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
        End With

        pErrors = False

        Try
            rows = myCmd.ExecuteNonQuery()
        Catch ex As Exception
            pErrors = True
            HandErrors(ex)
            Exit Try
        End Try

        myCmd.Dispose()
    End Sub

    Public Sub GetData()
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader

        With myCmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            .CommandText = "JobQueue_sel"
            .CommandTimeout = 600
            'Collegamento alla transazione 
            .Transaction = m_Transaction
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
        End With

        ' Runs outside the Try, so an exception while executing the procedure reaches the caller
        ' instead of onError; only reading the row is guarded.
        myReader = myCmd.ExecuteReader

        Try
            If myReader.HasRows Then
                ' Only the first row is read; any further rows are ignored.
                myReader.Read()

                pFound = True

                ' Fields are assigned directly, so loading a record leaves pDirty as it was; a
                ' DBNull column makes the conversion throw and sets pErrors.
                m_IDJOB = CInt(myReader.Item("IDJOB"))
                m_JOBDATE = CDate(myReader.Item("JOBDATE"))
                m_JOBSTATUS = CInt(myReader.Item("JOBSTATUS"))
            Else
                pFound = False
            End If
            pErrors = False
        Catch ex As Exception
            pErrors = True
            HandErrors(ex)
            Exit Try
        End Try

        myReader.Dispose()
        myCmd.Dispose()
    End Sub

    Public Function GetJobList() As System.Data.DataTable
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader

        With myCmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            .CommandText = "JobQueue_selall"
            .CommandTimeout = 600
            'Collegamento alla transazione 
            .Transaction = m_Transaction
        End With

        Dim mySet As New DataSet()
        ' Fill opens the connection itself if it is closed and closes it again afterwards, and
        ' puts the procedure's first result set into table 0.
        Dim myDta As New SqlClient.SqlDataAdapter(myCmd)
        Try
            myDta.Fill(mySet)
            pErrors = False
            Return mySet.Tables.Item(0)
        Catch ex As Exception
            pErrors = True
            ' Failure shows only through pErrors and the Nothing result; onError is not raised
            ' here.
            Return Nothing
        End Try

    End Function

    Public Function CleanUp() As Boolean
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        With myCmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.Text
            ' Plain SQL rather than a procedure: every job whose status is not 1, 2 or 3 becomes
            ' 1, so statuses 0 and 7 both end as 1.
            .CommandText = "UPDATE JobQueue SET JOBSTATUS = 1 WHERE JOBSTATUS NOT IN (1,2,3)"
            .CommandTimeout = 600
            .Transaction = m_Transaction
            .ExecuteNonQuery()
        End With

        ' Returns True whenever the statement has run; an exception from ExecuteNonQuery
        ' propagates to the caller with pErrors unchanged.
        Return True
    End Function

    Private Sub HandErrors(ByVal ex As System.Exception)
        RaiseEvent onError(ex)
    End Sub

#End Region

#Region " --  Costruttore/distruttore   --"

    Public Sub New()
        Me.InitValue() ' porta le variabili allo stato iniziale
    End Sub

#End Region

End Class
