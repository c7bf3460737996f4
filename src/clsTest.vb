''' <summary>
''' Holds one test record in memory and moves it to and from a SQL Server database through stored
''' procedures, choosing the Test_ or TestTemp_ procedure family by IsTemporary. A caller assigns an
''' open ActiveConnection and sets either the key or the search fields. It then calls GetData,
''' GetByTestNum, Insert, Update, Delete or Refurbish. Each of these builds a command from the
''' private fields, runs it and copies any results back into those fields. Failures caught inside
''' each method's Try block are reported through flags rather than exceptions: pFound says whether a
''' lookup returned a row, pErrors says whether the last call failed, and onError hands the caught
''' exception to listeners. Property setters raise pDirty when a value changes, and within this
''' class only InitValue clears it.
''' </summary>
Public Class clsTest
    ''' <summary>
    ''' Set True by any property setter that receives a different value and cleared within this
    ''' class only by InitValue, so a successful Insert or Update leaves it True until the caller
    ''' resets it.
    ''' </summary>
    Public pDirty As Boolean
    ''' <summary>
    ''' Result of the last GetData or GetByTestNum: True when the procedure returned at least one
    ''' row. Insert, Update, Delete and Refurbish leave it unchanged.
    ''' </summary>
    Public pFound As Boolean
    ''' <summary>
    ''' Reset to False by each data call (before executing in the write methods, after copying in
    ''' the two lookups) and set True on a caught exception or, in Update, on a nonzero return code;
    ''' Refurbish on a non-temporary record returns before touching it.
    ''' </summary>
    Public pErrors As Boolean

    ''' <summary>
    ''' Raised through HandErrors with the exception caught inside a data method; with no handler
    ''' attached, the failure is visible only through pErrors.
    ''' </summary>
    Public Event onError(ByVal ex As Exception)
    ''' <summary>
    ''' Connection used by every command; the class never opens or closes it and InitValue leaves it
    ''' alone, so it must already be open when a data method runs.
    ''' </summary>
    Private m_ActiveConnection As SqlClient.SqlConnection
    ''' <summary>
    ''' Passed as the Transaction of every command this class builds, alongside m_ActiveConnection;
    ''' InitValue does not reset it.
    ''' </summary>
    Private m_Transaction As SqlClient.SqlTransaction

    'structure definition
    Private m_IDTEST As Integer
    ''' <summary>
    ''' m_IDJOB, m_TESTNUM and m_TESTWITHIN together are the search key of GetByTestNum, and m_IDJOB
    ''' alone is the only value Refurbish sends.
    ''' </summary>
    Private m_IDJOB As Integer
    Private m_TESTNUM As Integer
    Private m_TESTWITHIN As Integer
    Private m_MACHINENAME As String
    ''' <summary>
    ''' Binary column held as a byte array; it is Nothing after InitValue, and a database NULL
    ''' cannot be loaded into it (see GetData).
    ''' </summary>
    Private m_FECURVE() As Byte
    Private m_BTIME_MS As Integer
    Private m_BTENACITY_RKM As Double
    Private m_BTENACITY_CNTEX As Double
    Private m_BFORCE_GF As Double
    Private m_BELONGATION_PERCENT As Double
    Private m_BELONGATION_MM As Double
    Private m_BWORKDONE_CNCM As Double
    Private m_PARTIALWORKDONEFORCE_CNCM As Double
    Private m_PARTIALWORKDONEELONGATION_PERCENT As Double
    Private m_PARTIALWORKDONEELONGATION_MM As Double
    Private m_SECANTMODULUSFORCE_CNTEX As Double
    Private m_SECANTMODULUSELONGATION_PERCENT As Double
    Private m_SECANTMODULUSELONGATION_MM As Double
    Private m_YOUNGMODULUS_CNTEX As Double
    Private m_INITIALMODULUS1_CNTEX As Double
    Private m_INITIALMODULUS2_CNTEX As Double
    Private m_ELONGATIONATFORCE_PERCENT As Double
    Private m_ELONGATIONATFORCE_MM As Double
    Private m_FORCEATELONGATION_GF As Double

    ''' <summary>
    ''' Chooses between the TestTemp_ and Test_ stored procedures in every data method, and gates
    ''' Refurbish, which runs only for temporary records.
    ''' </summary>
    Private m_IsTemp As Boolean

#Region " Structure Propierties definition"
    ''' <summary>
    ''' Plain pass-through: changing the connection does not mark the record dirty.
    ''' </summary>
    Public Property ActiveConnection() As SqlClient.SqlConnection
        Get
            Return m_ActiveConnection
        End Get
        Set(ByVal Value As SqlClient.SqlConnection)
            m_ActiveConnection = Value
        End Set
    End Property

    Public Property IsTemporary() As Boolean
        Get
            Return m_IsTemp
        End Get
        Set(ByVal Value As Boolean)
            ' Switching between temporary and permanent counts as a change and raises pDirty; the
            ' setter only records the flag, and no data moves until the next data call.
            If m_IsTemp <> Value Then pDirty = True
            m_IsTemp = Value
        End Set
    End Property

    Public Property IDTEST() As Integer
        Get
            Return m_IDTEST
        End Get
        Set(ByVal Value As Integer)
            If m_IDTEST <> Value Then
                pDirty = True
            End If
            m_IDTEST = Value
        End Set
    End Property
    Public Property IDJOB() As Integer
        Get
            Return m_IDJOB
        End Get
        Set(ByVal Value As Integer)
            If m_IDJOB <> Value Then
                pDirty = True
            End If
            m_IDJOB = Value
        End Set
    End Property
    Public Property TESTNUM() As Integer
        Get
            Return m_TESTNUM
        End Get
        Set(ByVal Value As Integer)
            If m_TESTNUM <> Value Then
                pDirty = True
            End If
            m_TESTNUM = Value
        End Set
    End Property
    Public Property TESTWITHIN() As Integer
        Get
            Return m_TESTWITHIN
        End Get
        Set(ByVal Value As Integer)
            If m_TESTWITHIN <> Value Then
                pDirty = True
            End If
            m_TESTWITHIN = Value
        End Set
    End Property
    Public Property MACHINENAME() As String
        Get
            Return m_MACHINENAME
        End Get
        Set(ByVal Value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so replacing ""
            ' with Nothing, or the reverse, leaves pDirty unchanged while the field still takes
            ' the new value.
            If m_MACHINENAME <> Value Then
                pDirty = True
            End If
            m_MACHINENAME = Value
        End Set
    End Property
    Public Property FECURVE() As Byte()
        Get
            Return m_FECURVE
        End Get
        Set(ByVal Value As Byte())
            ' Arrays are compared by reference, not content: assigning a new array with identical
            ' bytes still raises pDirty, and editing the bytes of the current array in place does
            ' not.
            If m_FECURVE IsNot Value Then
                pDirty = True
            End If
            m_FECURVE = Value
        End Set
    End Property
    Public Property BTIME_MS() As Integer
        Get
            Return m_BTIME_MS
        End Get
        Set(ByVal Value As Integer)
            If m_BTIME_MS <> Value Then
                pDirty = True
            End If
            m_BTIME_MS = Value
        End Set
    End Property
    Public Property BTENACITY_RKM() As Double
        Get
            Return m_BTENACITY_RKM
        End Get
        Set(ByVal Value As Double)
            ' Doubles are compared exactly, so any difference however small counts as a change,
            ' and assigning NaN always raises pDirty because NaN never equals itself.
            If m_BTENACITY_RKM <> Value Then
                pDirty = True
            End If
            m_BTENACITY_RKM = Value
        End Set
    End Property
    Public Property BTENACITY_CNTEX() As Double
        Get
            Return m_BTENACITY_CNTEX
        End Get
        Set(ByVal Value As Double)
            If m_BTENACITY_CNTEX <> Value Then
                pDirty = True
            End If
            m_BTENACITY_CNTEX = Value
        End Set
    End Property
    Public Property BFORCE_GF() As Double
        Get
            Return m_BFORCE_GF
        End Get
        Set(ByVal Value As Double)
            If m_BFORCE_GF <> Value Then
                pDirty = True
            End If
            m_BFORCE_GF = Value
        End Set
    End Property
    Public Property BELONGATION_PERCENT() As Double
        Get
            Return m_BELONGATION_PERCENT
        End Get
        Set(ByVal Value As Double)
            If m_BELONGATION_PERCENT <> Value Then
                pDirty = True
            End If
            m_BELONGATION_PERCENT = Value
        End Set
    End Property
    Public Property BELONGATION_MM() As Double
        Get
            Return m_BELONGATION_MM
        End Get
        Set(ByVal Value As Double)
            If m_BELONGATION_MM <> Value Then
                pDirty = True
            End If
            m_BELONGATION_MM = Value
        End Set
    End Property
    Public Property BWORKDONE_CNCM() As Double
        Get
            Return m_BWORKDONE_CNCM
        End Get
        Set(ByVal Value As Double)
            If m_BWORKDONE_CNCM <> Value Then
                pDirty = True
            End If
            m_BWORKDONE_CNCM = Value
        End Set
    End Property
    Public Property PARTIALWORKDONEFORCE_CNCM() As Double
        Get
            Return m_PARTIALWORKDONEFORCE_CNCM
        End Get
        Set(ByVal Value As Double)
            If m_PARTIALWORKDONEFORCE_CNCM <> Value Then
                pDirty = True
            End If
            m_PARTIALWORKDONEFORCE_CNCM = Value
        End Set
    End Property
    Public Property PARTIALWORKDONEELONGATION_PERCENT() As Double
        Get
            Return m_PARTIALWORKDONEELONGATION_PERCENT
        End Get
        Set(ByVal Value As Double)
            If m_PARTIALWORKDONEELONGATION_PERCENT <> Value Then
                pDirty = True
            End If
            m_PARTIALWORKDONEELONGATION_PERCENT = Value
        End Set
    End Property
    Public Property PARTIALWORKDONEELONGATION_MM() As Double
        Get
            Return m_PARTIALWORKDONEELONGATION_MM
        End Get
        Set(ByVal Value As Double)
            If m_PARTIALWORKDONEELONGATION_MM <> Value Then
                pDirty = True
            End If
            m_PARTIALWORKDONEELONGATION_MM = Value
        End Set
    End Property
    Public Property SECANTMODULUSFORCE_CNTEX() As Double
        Get
            Return m_SECANTMODULUSFORCE_CNTEX
        End Get
        Set(ByVal Value As Double)
            If m_SECANTMODULUSFORCE_CNTEX <> Value Then
                pDirty = True
            End If
            m_SECANTMODULUSFORCE_CNTEX = Value
        End Set
    End Property
    Public Property SECANTMODULUSELONGATION_PERCENT() As Double
        Get
            Return m_SECANTMODULUSELONGATION_PERCENT
        End Get
        Set(ByVal Value As Double)
            If m_SECANTMODULUSELONGATION_PERCENT <> Value Then
                pDirty = True
            End If
            m_SECANTMODULUSELONGATION_PERCENT = Value
        End Set
    End Property
    Public Property SECANTMODULUSELONGATION_MM() As Double
        Get
            Return m_SECANTMODULUSELONGATION_MM
        End Get
        Set(ByVal Value As Double)
            If m_SECANTMODULUSELONGATION_MM <> Value Then
                pDirty = True
            End If
            m_SECANTMODULUSELONGATION_MM = Value
        End Set
    End Property
    Public Property YOUNGMODULUS_CNTEX() As Double
        Get
            Return m_YOUNGMODULUS_CNTEX
        End Get
        Set(ByVal Value As Double)
            If m_YOUNGMODULUS_CNTEX <> Value Then
                pDirty = True
            End If
            m_YOUNGMODULUS_CNTEX = Value
        End Set
    End Property
    Public Property INITIALMODULUS1_CNTEX() As Double
        Get
            Return m_INITIALMODULUS1_CNTEX
        End Get
        Set(ByVal Value As Double)
            If m_INITIALMODULUS1_CNTEX <> Value Then
                pDirty = True
            End If
            m_INITIALMODULUS1_CNTEX = Value
        End Set
    End Property
    Public Property INITIALMODULUS2_CNTEX() As Double
        Get
            Return m_INITIALMODULUS2_CNTEX
        End Get
        Set(ByVal Value As Double)
            If m_INITIALMODULUS2_CNTEX <> Value Then
                pDirty = True
            End If
            m_INITIALMODULUS2_CNTEX = Value
        End Set
    End Property
    Public Property ELONGATIONATFORCE_PERCENT() As Double
        Get
            Return m_ELONGATIONATFORCE_PERCENT
        End Get
        Set(ByVal Value As Double)
            If m_ELONGATIONATFORCE_PERCENT <> Value Then
                pDirty = True
            End If
            m_ELONGATIONATFORCE_PERCENT = Value
        End Set
    End Property
    Public Property ELONGATIONATFORCE_MM() As Double
        Get
            Return m_ELONGATIONATFORCE_MM
        End Get
        Set(ByVal Value As Double)
            If m_ELONGATIONATFORCE_MM <> Value Then
                pDirty = True
            End If
            m_ELONGATIONATFORCE_MM = Value
        End Set
    End Property
    Public Property FORCEATELONGATION_GF() As Double
        Get
            Return m_FORCEATELONGATION_GF
        End Get
        Set(ByVal Value As Double)
            If m_FORCEATELONGATION_GF <> Value Then
                pDirty = True
            End If
            m_FORCEATELONGATION_GF = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Writes the backing fields directly rather than through the properties, so pDirty ends False;
    ''' the connection and transaction are kept, letting one instance be reused for another record
    ''' on the same connection.
    ''' </summary>
    Public Sub InitValue()
        pDirty = False
        pErrors = False
        pFound = False
        m_IsTemp = False

        m_IDTEST = 0
        m_IDJOB = 0
        m_TESTNUM = 0
        m_TESTWITHIN = 0
        m_MACHINENAME = ""
        ' Nothing rather than an empty array, so callers must check FECURVE for Nothing before
        ' reading its length.
        m_FECURVE = Nothing
        m_BTIME_MS = 0
        m_BTENACITY_RKM = 0
        m_BTENACITY_CNTEX = 0
        m_BFORCE_GF = 0
        m_BELONGATION_PERCENT = 0
        m_BELONGATION_MM = 0
        m_BWORKDONE_CNCM = 0
        m_PARTIALWORKDONEFORCE_CNCM = 0
        m_PARTIALWORKDONEELONGATION_PERCENT = 0
        m_PARTIALWORKDONEELONGATION_MM = 0
        m_SECANTMODULUSFORCE_CNTEX = 0
        m_SECANTMODULUSELONGATION_PERCENT = 0
        m_SECANTMODULUSELONGATION_MM = 0
        m_YOUNGMODULUS_CNTEX = 0
        m_INITIALMODULUS1_CNTEX = 0
        m_INITIALMODULUS2_CNTEX = 0
        m_ELONGATIONATFORCE_PERCENT = 0
        m_ELONGATIONATFORCE_MM = 0
        m_FORCEATELONGATION_GF = 0
    End Sub

    ''' <summary>
    ''' Sends every field except the key to the insert procedure and takes the first column of the
    ''' first returned row as the new key; failures set pErrors and raise onError instead of
    ''' throwing.
    ''' </summary>
    Public Sub Insert()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp = True Then
                .CommandText = "TestTemp_ins"
            Else
                .CommandText = "Test_ins"
            End If
            ' Timeout in seconds: 600 allows each call up to ten minutes before SqlClient gives up
            ' with an exception, which the Try below catches.
            .CommandTimeout = 600
            .Transaction = m_Transaction

            ' Parameter types are inferred from the .NET values, so Integer fields go as int,
            ' Double fields as float, the string as nvarchar and the byte array as varbinary;
            ' changing a field's type changes what the procedure receives.
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
            .Parameters.AddWithValue("@TESTNUM", m_TESTNUM)
            .Parameters.AddWithValue("@TESTWITHIN", m_TESTWITHIN)
            .Parameters.AddWithValue("@MACHINENAME", m_MACHINENAME)
            ' When m_FECURVE is Nothing, as after InitValue, SqlClient treats the parameter as not
            ' supplied rather than as NULL, so the procedure's own default for @FECURVE decides
            ' the outcome.
            .Parameters.AddWithValue("@FECURVE", m_FECURVE)
            .Parameters.AddWithValue("@BTIME_MS", m_BTIME_MS)
            .Parameters.AddWithValue("@BTENACITY_RKM", m_BTENACITY_RKM)
            .Parameters.AddWithValue("@BTENACITY_CNTEX", m_BTENACITY_CNTEX)
            .Parameters.AddWithValue("@BFORCE_GF", m_BFORCE_GF)
            .Parameters.AddWithValue("@BELONGATION_PERCENT", m_BELONGATION_PERCENT)
            .Parameters.AddWithValue("@BELONGATION_MM", m_BELONGATION_MM)
            .Parameters.AddWithValue("@BWORKDONE_CNCM", m_BWORKDONE_CNCM)
            .Parameters.AddWithValue("@PARTIALWORKDONEFORCE_CNCM", m_PARTIALWORKDONEFORCE_CNCM)
            .Parameters.AddWithValue("@PARTIALWORKDONEELONGATION_PERCENT", m_PARTIALWORKDONEELONGATION_PERCENT)
            .Parameters.AddWithValue("@PARTIALWORKDONEELONGATION_MM", m_PARTIALWORKDONEELONGATION_MM)
            .Parameters.AddWithValue("@SECANTMODULUSFORCE_CNTEX", m_SECANTMODULUSFORCE_CNTEX)
            .Parameters.AddWithValue("@SECANTMODULUSELONGATION_PERCENT", m_SECANTMODULUSELONGATION_PERCENT)
            .Parameters.AddWithValue("@SECANTMODULUSELONGATION_MM", m_SECANTMODULUSELONGATION_MM)
            .Parameters.AddWithValue("@YOUNGMODULUS_CNTEX", m_YOUNGMODULUS_CNTEX)
            .Parameters.AddWithValue("@INITIALMODULUS1_CNTEX", m_INITIALMODULUS1_CNTEX)
            .Parameters.AddWithValue("@INITIALMODULUS2_CNTEX", m_INITIALMODULUS2_CNTEX)
            .Parameters.AddWithValue("@ELONGATIONATFORCE_PERCENT", m_ELONGATIONATFORCE_PERCENT)
            .Parameters.AddWithValue("@ELONGATIONATFORCE_MM", m_ELONGATIONATFORCE_MM)
            .Parameters.AddWithValue("@FORCEATELONGATION_GF", m_FORCEATELONGATION_GF)

        End With
        ' Cleared before the call so a failure from a previous method does not linger.
        pErrors = False
        ' The scalar is converted implicitly to Integer: an empty result set (Nothing) leaves
        ' m_IDTEST at 0 without an error, while a NULL value (DBNull) fails the conversion and
        ' lands in the Catch.
        Try
            ' The key of the new row, returned by the command, is stored as the record key, and
            ' later Update, Delete and GetData calls use that key.
            m_IDTEST = cmd.ExecuteScalar
        Catch ex As Exception
            pErrors = True
            Call HandErrors(ex)
        End Try
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Sends the key plus every field to the update procedure and reads a status code from the
    ''' first value it returns.
    ''' </summary>
    Public Sub Update()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp = True Then
                .CommandText = "TestTemp_upd"
            Else
                .CommandText = "Test_upd"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction

            ' @IDTEST must hold a key obtained from Insert or a lookup; with the 0 left by
            ' InitValue the procedure receives key 0.
            .Parameters.AddWithValue("@IDTEST", m_IDTEST)
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
            .Parameters.AddWithValue("@TESTNUM", m_TESTNUM)
            .Parameters.AddWithValue("@TESTWITHIN", m_TESTWITHIN)
            .Parameters.AddWithValue("@MACHINENAME", m_MACHINENAME)
            .Parameters.AddWithValue("@FECURVE", m_FECURVE)
            .Parameters.AddWithValue("@BTIME_MS", m_BTIME_MS)
            .Parameters.AddWithValue("@BTENACITY_RKM", m_BTENACITY_RKM)
            .Parameters.AddWithValue("@BTENACITY_CNTEX", m_BTENACITY_CNTEX)
            .Parameters.AddWithValue("@BFORCE_GF", m_BFORCE_GF)
            .Parameters.AddWithValue("@BELONGATION_PERCENT", m_BELONGATION_PERCENT)
            .Parameters.AddWithValue("@BELONGATION_MM", m_BELONGATION_MM)
            .Parameters.AddWithValue("@BWORKDONE_CNCM", m_BWORKDONE_CNCM)
            .Parameters.AddWithValue("@PARTIALWORKDONEFORCE_CNCM", m_PARTIALWORKDONEFORCE_CNCM)
            .Parameters.AddWithValue("@PARTIALWORKDONEELONGATION_PERCENT", m_PARTIALWORKDONEELONGATION_PERCENT)
            .Parameters.AddWithValue("@PARTIALWORKDONEELONGATION_MM", m_PARTIALWORKDONEELONGATION_MM)
            .Parameters.AddWithValue("@SECANTMODULUSFORCE_CNTEX", m_SECANTMODULUSFORCE_CNTEX)
            .Parameters.AddWithValue("@SECANTMODULUSELONGATION_PERCENT", m_SECANTMODULUSELONGATION_PERCENT)
            .Parameters.AddWithValue("@SECANTMODULUSELONGATION_MM", m_SECANTMODULUSELONGATION_MM)
            .Parameters.AddWithValue("@YOUNGMODULUS_CNTEX", m_YOUNGMODULUS_CNTEX)
            .Parameters.AddWithValue("@INITIALMODULUS1_CNTEX", m_INITIALMODULUS1_CNTEX)
            .Parameters.AddWithValue("@INITIALMODULUS2_CNTEX", m_INITIALMODULUS2_CNTEX)
            .Parameters.AddWithValue("@ELONGATIONATFORCE_PERCENT", m_ELONGATIONATFORCE_PERCENT)
            .Parameters.AddWithValue("@ELONGATIONATFORCE_MM", m_ELONGATIONATFORCE_MM)
            .Parameters.AddWithValue("@FORCEATELONGATION_GF", m_FORCEATELONGATION_GF)

        End With
        pErrors = False
        Try
            ' CInt turns an empty result (Nothing) into 0, so a procedure that returns no row
            ' counts as success, and a NULL value fails the cast and is caught below. Example: a
            ' returned 1 sets pErrors but, unlike an exception, does not raise onError.
            Dim Result As Integer = CInt(cmd.ExecuteScalar)
            If Result <> 0 Then pErrors = True
        Catch ex As Exception
            pErrors = True
            Call HandErrors(ex)
        End Try
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Removes the row identified by m_IDTEST; the in-memory fields are left as they were, so the
    ''' object still describes the deleted record.
    ''' </summary>
    Public Sub Delete()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp = True Then
                .CommandText = "TestTemp_del"
            Else
                .CommandText = "Test_del"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction

            .Parameters.AddWithValue("@IDTEST", m_IDTEST)
        End With
        pErrors = False
        Try
            ' The affected-row count is not examined, so deleting a key that has no row still ends
            ' with pErrors False.
            Dim Result As Integer = cmd.ExecuteNonQuery
        Catch ex As Exception
            pErrors = True
            Call HandErrors(ex)
        End Try
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the row whose key is m_IDTEST into the fields, reading only the first row if several
    ''' come back.
    ''' </summary>
    Public Sub GetData()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp = True Then
                .CommandText = "TestTemp_sel"
            Else
                .CommandText = "Test_sel"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction

            .Parameters.AddWithValue("@IDTEST", m_IDTEST)
        End With
        Dim dr As SqlClient.SqlDataReader
        ' ExecuteReader runs before the Try, so a closed connection or a failing procedure throws
        ' to the caller here without setting pErrors or raising onError, and the disposals below
        ' are skipped.
        dr = cmd.ExecuteReader()

        Try
            ' HasRows is checked before Read, so an empty result sets pFound False and leaves
            ' every field untouched, including m_IDTEST.
            If dr.HasRows = True Then
                dr.Read()
                ' pFound is set before the columns are copied: if a column holds NULL, its
                ' conversion throws partway through, leaving pFound True, pErrors True and only
                ' the earlier fields refreshed. Example: a NULL FECURVE leaves IDTEST through
                ' MACHINENAME updated and BTIME_MS onward at their old values.
                pFound = True
                ' Values are assigned straight from the reader's Object and converted implicitly
                ' to the field types, bypassing the setters, so loading a record never raises
                ' pDirty.
                m_IDTEST = dr("IDTEST")
                m_IDJOB = dr("IDJOB")
                m_TESTNUM = dr("TESTNUM")
                m_TESTWITHIN = dr("TESTWITHIN")
                m_MACHINENAME = dr("MACHINENAME")
                m_FECURVE = dr("FECURVE")
                m_BTIME_MS = dr("BTIME_MS")
                m_BTENACITY_RKM = dr("BTENACITY_RKM")
                m_BTENACITY_CNTEX = dr("BTENACITY_CNTEX")
                m_BFORCE_GF = dr("BFORCE_GF")
                m_BELONGATION_PERCENT = dr("BELONGATION_PERCENT")
                m_BELONGATION_MM = dr("BELONGATION_MM")
                m_BWORKDONE_CNCM = dr("BWORKDONE_CNCM")
                m_PARTIALWORKDONEFORCE_CNCM = dr("PARTIALWORKDONEFORCE_CNCM")
                m_PARTIALWORKDONEELONGATION_PERCENT = dr("PARTIALWORKDONEELONGATION_PERCENT")
                m_PARTIALWORKDONEELONGATION_MM = dr("PARTIALWORKDONEELONGATION_MM")
                m_SECANTMODULUSFORCE_CNTEX = dr("SECANTMODULUSFORCE_CNTEX")
                m_SECANTMODULUSELONGATION_PERCENT = dr("SECANTMODULUSELONGATION_PERCENT")
                m_SECANTMODULUSELONGATION_MM = dr("SECANTMODULUSELONGATION_MM")
                m_YOUNGMODULUS_CNTEX = dr("YOUNGMODULUS_CNTEX")
                m_INITIALMODULUS1_CNTEX = dr("INITIALMODULUS1_CNTEX")
                m_INITIALMODULUS2_CNTEX = dr("INITIALMODULUS2_CNTEX")
                m_ELONGATIONATFORCE_PERCENT = dr("ELONGATIONATFORCE_PERCENT")
                m_ELONGATIONATFORCE_MM = dr("ELONGATIONATFORCE_MM")
                m_FORCEATELONGATION_GF = dr("FORCEATELONGATION_GF")

            Else
                pFound = False
            End If
            ' Cleared only after the copy succeeds, unlike the write methods, which clear it
            ' before executing.
            pErrors = False
        Catch ex As Exception
            pErrors = True
            Call HandErrors(ex)
        End Try
        dr.Dispose()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Finds a record by the combination of IDJOB, TESTNUM and TESTWITHIN instead of by key, then
    ''' fills every field, including m_IDTEST, the same way GetData does; only the first returned
    ''' row is used.
    ''' </summary>
    Public Sub GetByTestNum()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp = True Then
                .CommandText = "TestTemp_selbynum"
            Else
                .CommandText = "Test_selbynum"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction

            ' Only these three fields are sent, so they must be set before calling; m_IDTEST plays
            ' no part in the search.
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
            .Parameters.AddWithValue("@TESTNUM", m_TESTNUM)
            .Parameters.AddWithValue("@TESTWITHIN", m_TESTWITHIN)
        End With
        Dim dr As SqlClient.SqlDataReader
        ' As in GetData, a failure of ExecuteReader propagates to the caller instead of being
        ' flagged.
        dr = cmd.ExecuteReader()

        Try
            If dr.HasRows = True Then
                dr.Read()
                pFound = True
                m_IDTEST = dr("IDTEST")
                m_IDJOB = dr("IDJOB")
                m_TESTNUM = dr("TESTNUM")
                m_TESTWITHIN = dr("TESTWITHIN")
                m_MACHINENAME = dr("MACHINENAME")
                m_FECURVE = dr("FECURVE")
                m_BTIME_MS = dr("BTIME_MS")
                m_BTENACITY_RKM = dr("BTENACITY_RKM")
                m_BTENACITY_CNTEX = dr("BTENACITY_CNTEX")
                m_BFORCE_GF = dr("BFORCE_GF")
                m_BELONGATION_PERCENT = dr("BELONGATION_PERCENT")
                m_BELONGATION_MM = dr("BELONGATION_MM")
                m_BWORKDONE_CNCM = dr("BWORKDONE_CNCM")
                m_PARTIALWORKDONEFORCE_CNCM = dr("PARTIALWORKDONEFORCE_CNCM")
                m_PARTIALWORKDONEELONGATION_PERCENT = dr("PARTIALWORKDONEELONGATION_PERCENT")
                m_PARTIALWORKDONEELONGATION_MM = dr("PARTIALWORKDONEELONGATION_MM")
                m_SECANTMODULUSFORCE_CNTEX = dr("SECANTMODULUSFORCE_CNTEX")
                m_SECANTMODULUSELONGATION_PERCENT = dr("SECANTMODULUSELONGATION_PERCENT")
                m_SECANTMODULUSELONGATION_MM = dr("SECANTMODULUSELONGATION_MM")
                m_YOUNGMODULUS_CNTEX = dr("YOUNGMODULUS_CNTEX")
                m_INITIALMODULUS1_CNTEX = dr("INITIALMODULUS1_CNTEX")
                m_INITIALMODULUS2_CNTEX = dr("INITIALMODULUS2_CNTEX")
                m_ELONGATIONATFORCE_PERCENT = dr("ELONGATIONATFORCE_PERCENT")
                m_ELONGATIONATFORCE_MM = dr("ELONGATIONATFORCE_MM")
                m_FORCEATELONGATION_GF = dr("FORCEATELONGATION_GF")

            Else
                ' On a miss, the three search fields keep the values just sent and m_IDTEST keeps
                ' whatever it held before the call.
                pFound = False
            End If
            pErrors = False
        Catch ex As Exception
            pErrors = True
            Call HandErrors(ex)
        End Try
        dr.Dispose()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the temporary-table refurbish procedure, passing only m_IDJOB; what it changes is
    ''' decided by the procedure, and no fields here are refreshed afterwards.
    ''' </summary>
    Public Sub Refurbish()
        Dim cmd As New SqlClient.SqlCommand
        ' For a non-temporary record the method returns at once, leaving pErrors and pFound as the
        ' previous call set them; the command object created above is simply dropped.
        If Not m_IsTemp Then Exit Sub
        With cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            .CommandText = "TestTemp_refurbish"
            .CommandTimeout = 600
            .Transaction = m_Transaction

            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
        End With
        pErrors = False
        Try
            Dim Result As Integer = cmd.ExecuteNonQuery
        Catch ex As Exception
            pErrors = True
            Call HandErrors(ex)
        End Try
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Every Catch in the class routes its exception through here; RaiseEvent with no subscribers
    ''' does nothing, and handlers run synchronously before the failing method disposes its command.
    ''' </summary>
    Private Sub HandErrors(ByVal ex As Exception)
        'Notificamos a la clase padre del error ocurrido
        RaiseEvent onError(ex)
    End Sub

    ''' <summary>
    ''' A new instance starts in the same state InitValue produces, with no connection assigned.
    ''' </summary>
    Public Sub New()
        InitValue()
    End Sub
End Class
