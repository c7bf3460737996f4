''' <summary>
''' Holds one tensile-testing job as plain fields behind change-tracking properties, and reads or
''' writes it through stored procedures on a connection the caller supplies. Database methods report
''' failure through pErrors and the onError event rather than by throwing. The exception is where a
''' reader is opened before its Try block. IsTemporary chooses, at the moment of each call, between
''' the JobTemp and TestTemp procedures and the Job and Test ones.
''' </summary>
Public Class clsJob
    ''' <summary>
    ''' Raised with the caught exception each time a database call fails. With no handler attached,
    ''' nothing else surfaces the failure, so pErrors is then its only trace.
    ''' </summary>
    Public Event onError(ByVal ex As Exception)
    ''' <summary>
    ''' This class never opens, closes or disposes the connection. It must already be open before
    ''' any database method is called, and the caller keeps ownership of it.
    ''' </summary>
    Private m_ActiveConnection As SqlClient.SqlConnection
    ''' <summary>
    ''' Every method copies this field into its command's Transaction before running it. SqlClient
    ''' requires a command to carry the connection's pending local transaction when there is one,
    ''' and it refuses a transaction that belongs to another connection. So whatever this field
    ''' holds must match the state of m_ActiveConnection at the moment each method runs.
    ''' </summary>
    Private m_Transaction As SqlClient.SqlTransaction
    ''' <summary>
    ''' Set by any property setter whose new value differs from the stored one, and cleared only by
    ''' InitValue. Insert, Update, Delete and GetData leave it untouched, so after a save or a load
    ''' it still shows whatever it held before.
    ''' </summary>
    Public pDirty As Boolean
    ''' <summary>
    ''' Set by GetData and GetMaxKey: True when their procedure returned at least one row, False
    ''' when it returned none. The other methods leave it unchanged.
    ''' </summary>
    Public pFound As Boolean
    ''' <summary>
    ''' Outcome of the most recent database method. Insert, Update and Delete clear it before
    ''' running their command. GetMaxKey and GetData clear it only after the row has been read
    ''' without error.
    ''' </summary>
    Public pErrors As Boolean

    ''' <summary>
    ''' A plain pass-through with no validation, and unlike every other setter it leaves pDirty
    ''' alone. Each database method reads m_ActiveConnection only when it builds its command.
    ''' Swapping the connection between calls therefore redirects the next call and does not affect
    ''' one already running.
    ''' </summary>
    Public Property ActiveConnection() As SqlClient.SqlConnection
        Get
            Return m_ActiveConnection
        End Get
        Set(ByVal value As SqlClient.SqlConnection)
            ' Nothing is accepted here without complaint. The problem shows only at the next
            ' database call, where executing a command without a connection fails. Insert, Update
            ' and Delete catch that failure, but GetMaxKey and GetData throw it to the caller.
            m_ActiveConnection = value
        End Set
    End Property

    ''' <summary>
    ''' Every database method reads this afresh to pick its procedure names, so it can be flipped
    ''' between calls. Set it True and call Insert, and the row goes through JobTemp_ins. Set it
    ''' False, and the very next GetData reads through Job_sel instead.
    ''' </summary>
    Private m_IsTemp As Boolean
    ''' <summary>
    ''' Switches every database method between the temporary-job procedures and the permanent ones.
    ''' Changing it marks the record dirty like any other field.
    ''' </summary>
    Public Property IsTemporary() As Boolean
        Get
            Return (m_IsTemp)
        End Get
        Set(ByVal value As Boolean)
            ' Parsed as (m_IsTemp = value) = False, so pDirty is raised only when the value really
            ' changes and is never lowered here. Every setter below repeats this pattern.
            If m_IsTemp = value = False Then pDirty = True
            ' The comparison above must run before this assignment. If the order were reversed,
            ' the stored value would already equal value and pDirty would never be raised.
            m_IsTemp = value
        End Set
    End Property


    ''' <summary>
    ''' Besides the setter, three paths write this field. InitValue sets 0, GetMaxKey copies the
    ''' IDJOB column of its first row, and GetData overwrites it with the IDJOB column of the row it
    ''' loads. Insert neither reads nor updates it.
    ''' </summary>
    Private m_IDJOB As Int32
    ''' <summary>
    ''' The key that Update, Delete and GetData send to their procedures. Insert does not send it,
    ''' so the key of a newly inserted row is not chosen by this class.
    ''' </summary>
    Public Property IDJOB() As Int32
        Get
            Return m_IDJOB
        End Get
        Set(ByVal value As Int32)
            ' Changing the key marks the record dirty, even though the key only selects which row
            ' to work on. For example, setting IDJOB from 0 to 5 raises pDirty. A following
            ' GetData that loads job 5 leaves pDirty True, because loading does not touch the
            ' flag.
            If m_IDJOB = value = False Then pDirty = True
            m_IDJOB = value
        End Set
    End Property
    ''' <summary>
    ''' Sent as a datetime parameter and read back from the JOBDATE column as a Date. Passing
    ''' through the datetime parameter rounds the time to datetime's steps of about 3.33
    ''' milliseconds, so 10:00:00.001 is sent as 10:00:00.000.
    ''' </summary>
    Private m_JOBDATE As Date
    Public Property JOBDATE() As Date
        Get
            Return m_JOBDATE
        End Get
        Set(ByVal value As Date)
            ' Date equality compares the full value down to ticks. Two values on the same day that
            ' differ by a fraction of a second, such as 10:00:00 and 10:00:00.5, count as a change
            ' and raise pDirty.
            If m_JOBDATE = value = False Then pDirty = True
            m_JOBDATE = value
        End Set
    End Property
    Private m_ARTICLE As String
    Public Property ARTICLE() As String
        Get
            Return m_ARTICLE
        End Get
        Set(ByVal value As String)
            ' For strings, VB's = treats Nothing and "" as equal, so replacing one with the other
            ' does not mark the record dirty.
            If m_ARTICLE = value = False Then pDirty = True
            m_ARTICLE = value
        End Set
    End Property
    ''' <summary>
    ''' Stored exactly as given. No trimming or case folding happens anywhere in this class, so "
    ''' abc" and "abc" are two distinct values, both for pDirty and for the procedures.
    ''' </summary>
    Private m_CUSTOMERNAME As String
    Public Property CUSTOMERNAME() As String
        Get
            Return m_CUSTOMERNAME
        End Get
        Set(ByVal value As String)
            ' Under VB's default binary string comparison, a change of case alone, such as "abc"
            ' to "ABC", counts as a change and raises pDirty.
            If m_CUSTOMERNAME = value = False Then pDirty = True
            m_CUSTOMERNAME = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as a String and handled like the other text fields. Its value is not checked against
    ''' anything in this class, so any text, including the empty string that InitValue leaves, goes
    ''' to the procedures unchanged.
    ''' </summary>
    Private m_IDOPERATOR As String
    Public Property IDOPERATOR() As String
        Get
            Return m_IDOPERATOR
        End Get
        Set(ByVal value As String)
            If m_IDOPERATOR = value = False Then pDirty = True
            m_IDOPERATOR = value
        End Set
    End Property
    ''' <summary>
    ''' COMMENTS1 and COMMENTS2 are independent fields, each with its own parameter and column.
    ''' Nothing here splits a long comment between them or joins them when loading.
    ''' </summary>
    Private m_COMMENTS1 As String
    Public Property COMMENTS1() As String
        Get
            Return m_COMMENTS1
        End Get
        Set(ByVal value As String)
            If m_COMMENTS1 = value = False Then pDirty = True
            m_COMMENTS1 = value
        End Set
    End Property
    Private m_COMMENTS2 As String
    Public Property COMMENTS2() As String
        Get
            Return m_COMMENTS2
        End Get
        Set(ByVal value As String)
            If m_COMMENTS2 = value = False Then pDirty = True
            m_COMMENTS2 = value
        End Set
    End Property
    ''' <summary>
    ''' Any Int32 is accepted and sent as an int parameter. No range is enforced, so the 0 from
    ''' InitValue and negative numbers reach the procedures in the same way.
    ''' </summary>
    Private m_MEASUREMENTTYPE As Int32
    Public Property MEASUREMENTTYPE() As Int32
        Get
            Return m_MEASUREMENTTYPE
        End Get
        Set(ByVal value As Int32)
            If m_MEASUREMENTTYPE = value = False Then pDirty = True
            m_MEASUREMENTTYPE = value
        End Set
    End Property
    Private m_TESTNUM As Int32
    Public Property TESTNUM() As Int32
        Get
            Return m_TESTNUM
        End Get
        Set(ByVal value As Int32)
            If m_TESTNUM = value = False Then pDirty = True
            m_TESTNUM = value
        End Set
    End Property
    Private m_TESTWITHIN As Int32
    Public Property TESTWITHIN() As Int32
        Get
            Return m_TESTWITHIN
        End Get
        Set(ByVal value As Int32)
            If m_TESTWITHIN = value = False Then pDirty = True
            m_TESTWITHIN = value
        End Set
    End Property
    ''' <summary>
    ''' Boolean fields go out as bit, so True is sent as 1 and False as 0. When read back, a bit
    ''' column yields a Boolean directly. A numeric column is converted instead, with any non-zero
    ''' value, such as 2, becoming True.
    ''' </summary>
    Private m_AUTOCHANGER As Boolean
    Public Property AUTOCHANGER() As Boolean
        Get
            Return m_AUTOCHANGER
        End Get
        Set(ByVal value As Boolean)
            If m_AUTOCHANGER = value = False Then pDirty = True
            m_AUTOCHANGER = value
        End Set
    End Property
    ''' <summary>
    ''' Held as text, not as a number, so nothing checks that it parses. "20" and "20.0" are
    ''' different values, both for the setter's comparison, which raises pDirty between them, and
    ''' for the procedures.
    ''' </summary>
    Private m_NOMINALCOUNT As String
    Public Property NOMINALCOUNT() As String
        Get
            Return m_NOMINALCOUNT
        End Get
        Set(ByVal value As String)
            If m_NOMINALCOUNT = value = False Then pDirty = True
            m_NOMINALCOUNT = value
        End Set
    End Property
    ''' <summary>
    ''' GetData converts the TWISTS column to Integer. A value from a wider column that lies outside
    ''' -2147483648 to 2147483647 throws an OverflowException, which the Catch turns into pErrors
    ''' and onError.
    ''' </summary>
    Private m_TWISTS As Int32
    Public Property TWISTS() As Int32
        Get
            Return m_TWISTS
        End Get
        Set(ByVal value As Int32)
            If m_TWISTS = value = False Then pDirty = True
            m_TWISTS = value
        End Set
    End Property
    ''' <summary>
    ''' Carried as given in both directions. This class does no unit conversion or scaling anywhere,
    ''' so the stored integer is exactly what the procedures see.
    ''' </summary>
    Private m_TESTSPEED As Int32
    Public Property TESTSPEED() As Int32
        Get
            Return m_TESTSPEED
        End Get
        Set(ByVal value As Int32)
            If m_TESTSPEED = value = False Then pDirty = True
            m_TESTSPEED = value
        End Set
    End Property
    Private m_INITIALLENGTH As Int32
    Public Property INITIALLENGTH() As Int32
        Get
            Return m_INITIALLENGTH
        End Get
        Set(ByVal value As Int32)
            If m_INITIALLENGTH = value = False Then pDirty = True
            m_INITIALLENGTH = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the integer settings around it, PRETENSION is a String. It is sent as nvarchar rather
    ''' than int, and it can hold text that is not a number at all, such as the empty string after
    ''' InitValue.
    ''' </summary>
    Private m_PRETENSION As String
    Public Property PRETENSION() As String
        Get
            Return m_PRETENSION
        End Get
        Set(ByVal value As String)
            If m_PRETENSION = value = False Then pDirty = True
            m_PRETENSION = value
        End Set
    End Property
    Private m_CLAMPPRESSURE As Int32
    Public Property CLAMPPRESSURE() As Int32
        Get
            Return m_CLAMPPRESSURE
        End Get
        Set(ByVal value As Int32)
            If m_CLAMPPRESSURE = value = False Then pDirty = True
            m_CLAMPPRESSURE = value
        End Set
    End Property
    ''' <summary>
    ''' The only Double field, sent as a float parameter. When loaded from a column of SQL real
    ''' type, the value widens from Single to Double. So 21.1 stored as real comes back as
    ''' 21.100000381469727, and setting 21.1 afterwards counts as a change.
    ''' </summary>
    Private m_TEMPERATURE As Double
    Public Property TEMPERATURE() As Double
        Get
            Return m_TEMPERATURE
        End Get
        Set(ByVal value As Double)
            ' A Double NaN never equals anything, itself included, so assigning NaN always marks
            ' the record dirty, even when the stored value is already NaN.
            If m_TEMPERATURE = value = False Then pDirty = True
            m_TEMPERATURE = value
        End Set
    End Property
    ''' <summary>
    ''' An Int32, not a Double like TEMPERATURE. If the HUMIDITY column holds a fractional decimal,
    ''' the conversion in GetData rounds it with ties going to the even neighbour, so 54.5 becomes
    ''' 54 and 55.5 becomes 56.
    ''' </summary>
    Private m_HUMIDITY As Int32
    Public Property HUMIDITY() As Int32
        Get
            Return m_HUMIDITY
        End Get
        Set(ByVal value As Int32)
            If m_HUMIDITY = value = False Then pDirty = True
            m_HUMIDITY = value
        End Set
    End Property
    ''' <summary>
    ''' MATERIAL and MATERIALTYPE are separate strings, and this class does not tie one to the
    ''' other. Changing MATERIAL leaves MATERIALTYPE as it was, and each raises pDirty on its own.
    ''' </summary>
    Private m_MATERIAL As String
    Public Property MATERIAL() As String
        Get
            Return m_MATERIAL
        End Get
        Set(ByVal value As String)
            If m_MATERIAL = value = False Then pDirty = True
            m_MATERIAL = value
        End Set
    End Property
    Private m_MATERIALTYPE As String
    Public Property MATERIALTYPE() As String
        Get
            Return m_MATERIALTYPE
        End Get
        Set(ByVal value As String)
            If m_MATERIALTYPE = value = False Then pDirty = True
            m_MATERIALTYPE = value
        End Set
    End Property
    Private m_PRINTCOPIES1 As Int32
    Public Property PRINTCOPIES1() As Int32
        Get
            Return m_PRINTCOPIES1
        End Get
        Set(ByVal value As Int32)
            If m_PRINTCOPIES1 = value = False Then pDirty = True
            m_PRINTCOPIES1 = value
        End Set
    End Property
    Private m_PRINTCOPIES2 As Int32
    Public Property PRINTCOPIES2() As Int32
        Get
            Return m_PRINTCOPIES2
        End Get
        Set(ByVal value As Int32)
            If m_PRINTCOPIES2 = value = False Then pDirty = True
            m_PRINTCOPIES2 = value
        End Set
    End Property
    ''' <summary>
    ''' Free text sent as nvarchar. No list of allowed values is checked here, so any string the
    ''' caller stores reaches the procedures.
    ''' </summary>
    Private m_PRINTLANGUAGE1 As String
    Public Property PRINTLANGUAGE1() As String
        Get
            Return m_PRINTLANGUAGE1
        End Get
        Set(ByVal value As String)
            If m_PRINTLANGUAGE1 = value = False Then pDirty = True
            m_PRINTLANGUAGE1 = value
        End Set
    End Property
    Private m_PRINTLANGUAGE2 As String
    Public Property PRINTLANGUAGE2() As String
        Get
            Return m_PRINTLANGUAGE2
        End Get
        Set(ByVal value As String)
            If m_PRINTLANGUAGE2 = value = False Then pDirty = True
            m_PRINTLANGUAGE2 = value
        End Set
    End Property
    ''' <summary>
    ''' The five M...UNIT fields that follow are Int32 values with identical handling. Each is sent
    ''' as int to the parameter of the same name, read back from the column of the same name, and
    ''' compared exactly in its setter. This class maps none of these numbers to a meaning.
    ''' </summary>
    Private m_MCOUNTUNIT As Int32
    Public Property MCOUNTUNIT() As Int32
        Get
            Return m_MCOUNTUNIT
        End Get
        Set(ByVal value As Int32)
            If m_MCOUNTUNIT = value = False Then pDirty = True
            m_MCOUNTUNIT = value
        End Set
    End Property
    Private m_MTENACITYUNIT As Int32
    Public Property MTENACITYUNIT() As Int32
        Get
            Return m_MTENACITYUNIT
        End Get
        Set(ByVal value As Int32)
            If m_MTENACITYUNIT = value = False Then pDirty = True
            m_MTENACITYUNIT = value
        End Set
    End Property
    Private m_MPRETENSIONUNIT As Int32
    Public Property MPRETENSIONUNIT() As Int32
        Get
            Return m_MPRETENSIONUNIT
        End Get
        Set(ByVal value As Int32)
            If m_MPRETENSIONUNIT = value = False Then pDirty = True
            m_MPRETENSIONUNIT = value
        End Set
    End Property
    Private m_MFORCEUNIT As Int32
    Public Property MFORCEUNIT() As Int32
        Get
            Return m_MFORCEUNIT
        End Get
        Set(ByVal value As Int32)
            If m_MFORCEUNIT = value = False Then pDirty = True
            m_MFORCEUNIT = value
        End Set
    End Property
    Private m_MELONGATIONUNIT As Int32
    Public Property MELONGATIONUNIT() As Int32
        Get
            Return m_MELONGATIONUNIT
        End Get
        Set(ByVal value As Int32)
            If m_MELONGATIONUNIT = value = False Then pDirty = True
            m_MELONGATIONUNIT = value
        End Set
    End Property
    ''' <summary>
    ''' A Boolean stored next to two String scale fields. This class does not make the scales depend
    ''' on it, so FECURVEFORCESCALE and FECURVEELONGATIONSCALE are sent whatever FECURVEAUTOSCALE
    ''' holds.
    ''' </summary>
    Private m_FECURVEAUTOSCALE As Boolean
    Public Property FECURVEAUTOSCALE() As Boolean
        Get
            Return m_FECURVEAUTOSCALE
        End Get
        Set(ByVal value As Boolean)
            If m_FECURVEAUTOSCALE = value = False Then pDirty = True
            m_FECURVEAUTOSCALE = value
        End Set
    End Property
    Private m_FECURVEFORCESCALE As String
    Public Property FECURVEFORCESCALE() As String
        Get
            Return m_FECURVEFORCESCALE
        End Get
        Set(ByVal value As String)
            If m_FECURVEFORCESCALE = value = False Then pDirty = True
            m_FECURVEFORCESCALE = value
        End Set
    End Property
    Private m_FECURVEELONGATIONSCALE As String
    Public Property FECURVEELONGATIONSCALE() As String
        Get
            Return m_FECURVEELONGATIONSCALE
        End Get
        Set(ByVal value As String)
            If m_FECURVEELONGATIONSCALE = value = False Then pDirty = True
            m_FECURVEELONGATIONSCALE = value
        End Set
    End Property
    ''' <summary>
    ''' The limits are Strings, and no minimum is compared with its maximum here. FORCELIMITMIN "50"
    ''' with FORCELIMITMAX "10" is stored and sent as given, and the elongation limits below behave
    ''' the same way.
    ''' </summary>
    Private m_FORCELIMITMIN As String
    Public Property FORCELIMITMIN() As String
        Get
            Return m_FORCELIMITMIN
        End Get
        Set(ByVal value As String)
            If m_FORCELIMITMIN = value = False Then pDirty = True
            m_FORCELIMITMIN = value
        End Set
    End Property
    Private m_FORCELIMITMAX As String
    Public Property FORCELIMITMAX() As String
        Get
            Return m_FORCELIMITMAX
        End Get
        Set(ByVal value As String)
            If m_FORCELIMITMAX = value = False Then pDirty = True
            m_FORCELIMITMAX = value
        End Set
    End Property
    Private m_ELONGATIONLIMITMIN As String
    Public Property ELONGATIONLIMITMIN() As String
        Get
            Return m_ELONGATIONLIMITMIN
        End Get
        Set(ByVal value As String)
            If m_ELONGATIONLIMITMIN = value = False Then pDirty = True
            m_ELONGATIONLIMITMIN = value
        End Set
    End Property
    Private m_ELONGATIONLIMITMAX As String
    Public Property ELONGATIONLIMITMAX() As String
        Get
            Return m_ELONGATIONLIMITMAX
        End Get
        Set(ByVal value As String)
            If m_ELONGATIONLIMITMAX = value = False Then pDirty = True
            m_ELONGATIONLIMITMAX = value
        End Set
    End Property
    ''' <summary>
    ''' From here to FORCEATELONGATION, the fields are Strings carried unchanged between the
    ''' setters, the parameters and the columns of the same names. Nothing in this class parses them
    ''' or computes them from the test data.
    ''' </summary>
    Private m_PARTIALWORKDONEF1 As String
    Public Property PARTIALWORKDONEF1() As String
        Get
            Return m_PARTIALWORKDONEF1
        End Get
        Set(ByVal value As String)
            If m_PARTIALWORKDONEF1 = value = False Then pDirty = True
            m_PARTIALWORKDONEF1 = value
        End Set
    End Property
    Private m_PARTIALWORKDONEF2 As String
    Public Property PARTIALWORKDONEF2() As String
        Get
            Return m_PARTIALWORKDONEF2
        End Get
        Set(ByVal value As String)
            If m_PARTIALWORKDONEF2 = value = False Then pDirty = True
            m_PARTIALWORKDONEF2 = value
        End Set
    End Property
    Private m_SECANTMODULUSE1 As String
    Public Property SECANTMODULUSE1() As String
        Get
            Return m_SECANTMODULUSE1
        End Get
        Set(ByVal value As String)
            If m_SECANTMODULUSE1 = value = False Then pDirty = True
            m_SECANTMODULUSE1 = value
        End Set
    End Property
    Private m_SECANTMODULUSE2 As String
    Public Property SECANTMODULUSE2() As String
        Get
            Return m_SECANTMODULUSE2
        End Get
        Set(ByVal value As String)
            If m_SECANTMODULUSE2 = value = False Then pDirty = True
            m_SECANTMODULUSE2 = value
        End Set
    End Property
    Private m_YOUNGMODULUS As String
    Public Property YOUNGMODULUS() As String
        Get
            Return m_YOUNGMODULUS
        End Get
        Set(ByVal value As String)
            If m_YOUNGMODULUS = value = False Then pDirty = True
            m_YOUNGMODULUS = value
        End Set
    End Property
    Private m_INITIALMODULUS1 As String
    Public Property INITIALMODULUS1() As String
        Get
            Return m_INITIALMODULUS1
        End Get
        Set(ByVal value As String)
            If m_INITIALMODULUS1 = value = False Then pDirty = True
            m_INITIALMODULUS1 = value
        End Set
    End Property
    Private m_INITIALMODULUS2 As String
    Public Property INITIALMODULUS2() As String
        Get
            Return m_INITIALMODULUS2
        End Get
        Set(ByVal value As String)
            If m_INITIALMODULUS2 = value = False Then pDirty = True
            m_INITIALMODULUS2 = value
        End Set
    End Property
    Private m_ELONGATIONATFORCE As String
    Public Property ELONGATIONATFORCE() As String
        Get
            Return m_ELONGATIONATFORCE
        End Get
        Set(ByVal value As String)
            If m_ELONGATIONATFORCE = value = False Then pDirty = True
            m_ELONGATIONATFORCE = value
        End Set
    End Property
    Private m_FORCEATELONGATION As String
    Public Property FORCEATELONGATION() As String
        Get
            Return m_FORCEATELONGATION
        End Get
        Set(ByVal value As String)
            If m_FORCEATELONGATION = value = False Then pDirty = True
            m_FORCEATELONGATION = value
        End Set
    End Property
    ''' <summary>
    ''' The DISPLAY_ fields from here on are Booleans handled like AUTOCHANGER. Insert and Update
    ''' each send them as a bit parameter named after the field, and GetData reads each back from
    ''' the matching column. Assigning one the value it already holds, such as False on a fresh
    ''' record, leaves pDirty unchanged.
    ''' </summary>
    Private m_DISPLAY_SHOWGROUPPEDBYBOBIN As Boolean
    Public Property DISPLAY_SHOWGROUPPEDBYBOBIN() As Boolean
        Get
            Return m_DISPLAY_SHOWGROUPPEDBYBOBIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_SHOWGROUPPEDBYBOBIN = value = False Then pDirty = True
            m_DISPLAY_SHOWGROUPPEDBYBOBIN = value
        End Set
    End Property
    ''' <summary>
    ''' The MIN, AVG and MAX flags for each quantity are separate Booleans. Setting the AVG flag
    ''' does not affect its MIN or MAX neighbours, and no rule here requires any of them to be set.
    ''' </summary>
    Private m_DISPLAY_BTENACITYRKMMIN As Boolean
    Public Property DISPLAY_BTENACITYRKMMIN() As Boolean
        Get
            Return m_DISPLAY_BTENACITYRKMMIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTENACITYRKMMIN = value = False Then pDirty = True
            m_DISPLAY_BTENACITYRKMMIN = value
        End Set
    End Property
    Private m_DISPLAY_BTENACITYRKMAVG As Boolean
    Public Property DISPLAY_BTENACITYRKMAVG() As Boolean
        Get
            Return m_DISPLAY_BTENACITYRKMAVG
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTENACITYRKMAVG = value = False Then pDirty = True
            m_DISPLAY_BTENACITYRKMAVG = value
        End Set
    End Property
    Private m_DISPLAY_BTENACITYRKMMAX As Boolean
    Public Property DISPLAY_BTENACITYRKMMAX() As Boolean
        Get
            Return m_DISPLAY_BTENACITYRKMMAX
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTENACITYRKMMAX = value = False Then pDirty = True
            m_DISPLAY_BTENACITYRKMMAX = value
        End Set
    End Property
    Private m_DISPLAY_BTENACITYMIN As Boolean
    Public Property DISPLAY_BTENACITYMIN() As Boolean
        Get
            Return m_DISPLAY_BTENACITYMIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTENACITYMIN = value = False Then pDirty = True
            m_DISPLAY_BTENACITYMIN = value
        End Set
    End Property
    Private m_DISPLAY_BTENACITYAVG As Boolean
    Public Property DISPLAY_BTENACITYAVG() As Boolean
        Get
            Return m_DISPLAY_BTENACITYAVG
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTENACITYAVG = value = False Then pDirty = True
            m_DISPLAY_BTENACITYAVG = value
        End Set
    End Property
    Private m_DISPLAY_BTENACITYMAX As Boolean
    Public Property DISPLAY_BTENACITYMAX() As Boolean
        Get
            Return m_DISPLAY_BTENACITYMAX
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTENACITYMAX = value = False Then pDirty = True
            m_DISPLAY_BTENACITYMAX = value
        End Set
    End Property
    Private m_DISPLAY_BFORCEMIN As Boolean
    Public Property DISPLAY_BFORCEMIN() As Boolean
        Get
            Return m_DISPLAY_BFORCEMIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BFORCEMIN = value = False Then pDirty = True
            m_DISPLAY_BFORCEMIN = value
        End Set
    End Property
    Private m_DISPLAY_BFORCEAVG As Boolean
    Public Property DISPLAY_BFORCEAVG() As Boolean
        Get
            Return m_DISPLAY_BFORCEAVG
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BFORCEAVG = value = False Then pDirty = True
            m_DISPLAY_BFORCEAVG = value
        End Set
    End Property
    Private m_DISPLAY_BFORCEMAX As Boolean
    Public Property DISPLAY_BFORCEMAX() As Boolean
        Get
            Return m_DISPLAY_BFORCEMAX
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BFORCEMAX = value = False Then pDirty = True
            m_DISPLAY_BFORCEMAX = value
        End Set
    End Property
    Private m_DISPLAY_BELONGATIONMIN As Boolean
    Public Property DISPLAY_BELONGATIONMIN() As Boolean
        Get
            Return m_DISPLAY_BELONGATIONMIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BELONGATIONMIN = value = False Then pDirty = True
            m_DISPLAY_BELONGATIONMIN = value
        End Set
    End Property
    Private m_DISPLAY_BELONGATIONAVG As Boolean
    Public Property DISPLAY_BELONGATIONAVG() As Boolean
        Get
            Return m_DISPLAY_BELONGATIONAVG
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BELONGATIONAVG = value = False Then pDirty = True
            m_DISPLAY_BELONGATIONAVG = value
        End Set
    End Property
    Private m_DISPLAY_BELONGATIONMAX As Boolean
    Public Property DISPLAY_BELONGATIONMAX() As Boolean
        Get
            Return m_DISPLAY_BELONGATIONMAX
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BELONGATIONMAX = value = False Then pDirty = True
            m_DISPLAY_BELONGATIONMAX = value
        End Set
    End Property
    Private m_DISPLAY_BWORKDONEMIN As Boolean
    Public Property DISPLAY_BWORKDONEMIN() As Boolean
        Get
            Return m_DISPLAY_BWORKDONEMIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BWORKDONEMIN = value = False Then pDirty = True
            m_DISPLAY_BWORKDONEMIN = value
        End Set
    End Property
    Private m_DISPLAY_BWORKDONEAVG As Boolean
    Public Property DISPLAY_BWORKDONEAVG() As Boolean
        Get
            Return m_DISPLAY_BWORKDONEAVG
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BWORKDONEAVG = value = False Then pDirty = True
            m_DISPLAY_BWORKDONEAVG = value
        End Set
    End Property
    Private m_DISPLAY_BWORKDONEMAX As Boolean
    Public Property DISPLAY_BWORKDONEMAX() As Boolean
        Get
            Return m_DISPLAY_BWORKDONEMAX
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BWORKDONEMAX = value = False Then pDirty = True
            m_DISPLAY_BWORKDONEMAX = value
        End Set
    End Property
    Private m_DISPLAY_BTIMEMIN As Boolean
    Public Property DISPLAY_BTIMEMIN() As Boolean
        Get
            Return m_DISPLAY_BTIMEMIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTIMEMIN = value = False Then pDirty = True
            m_DISPLAY_BTIMEMIN = value
        End Set
    End Property
    Private m_DISPLAY_BTIMEAVG As Boolean
    Public Property DISPLAY_BTIMEAVG() As Boolean
        Get
            Return m_DISPLAY_BTIMEAVG
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTIMEAVG = value = False Then pDirty = True
            m_DISPLAY_BTIMEAVG = value
        End Set
    End Property
    Private m_DISPLAY_BTIMEMAX As Boolean
    Public Property DISPLAY_BTIMEMAX() As Boolean
        Get
            Return m_DISPLAY_BTIMEMAX
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_BTIMEMAX = value = False Then pDirty = True
            m_DISPLAY_BTIMEMAX = value
        End Set
    End Property
    ''' <summary>
    ''' The STATISTICALBLOCK flags, including CV, Q95 and Q99, are plain Booleans like the rest.
    ''' This class computes no statistics and only stores and transports whether each flag is set.
    ''' </summary>
    Private m_DISPLAY_STATISTICALBLOCKMIN As Boolean
    Public Property DISPLAY_STATISTICALBLOCKMIN() As Boolean
        Get
            Return m_DISPLAY_STATISTICALBLOCKMIN
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_STATISTICALBLOCKMIN = value = False Then pDirty = True
            m_DISPLAY_STATISTICALBLOCKMIN = value
        End Set
    End Property
    Private m_DISPLAY_STATISTICALBLOCKAVG As Boolean
    Public Property DISPLAY_STATISTICALBLOCKAVG() As Boolean
        Get
            Return m_DISPLAY_STATISTICALBLOCKAVG
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_STATISTICALBLOCKAVG = value = False Then pDirty = True
            m_DISPLAY_STATISTICALBLOCKAVG = value
        End Set
    End Property
    Private m_DISPLAY_STATISTICALBLOCKMAX As Boolean
    Public Property DISPLAY_STATISTICALBLOCKMAX() As Boolean
        Get
            Return m_DISPLAY_STATISTICALBLOCKMAX
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_STATISTICALBLOCKMAX = value = False Then pDirty = True
            m_DISPLAY_STATISTICALBLOCKMAX = value
        End Set
    End Property
    Private m_DISPLAY_STATISTICALBLOCKCV As Boolean
    Public Property DISPLAY_STATISTICALBLOCKCV() As Boolean
        Get
            Return m_DISPLAY_STATISTICALBLOCKCV
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_STATISTICALBLOCKCV = value = False Then pDirty = True
            m_DISPLAY_STATISTICALBLOCKCV = value
        End Set
    End Property
    Private m_DISPLAY_STATISTICALBLOCKQ95 As Boolean
    Public Property DISPLAY_STATISTICALBLOCKQ95() As Boolean
        Get
            Return m_DISPLAY_STATISTICALBLOCKQ95
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_STATISTICALBLOCKQ95 = value = False Then pDirty = True
            m_DISPLAY_STATISTICALBLOCKQ95 = value
        End Set
    End Property
    Private m_DISPLAY_STATISTICALBLOCKQ99 As Boolean
    Public Property DISPLAY_STATISTICALBLOCKQ99() As Boolean
        Get
            Return m_DISPLAY_STATISTICALBLOCKQ99
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_STATISTICALBLOCKQ99 = value = False Then pDirty = True
            m_DISPLAY_STATISTICALBLOCKQ99 = value
        End Set
    End Property
    ''' <summary>
    ''' The LIMITVALUES flags are separate from the limit strings such as FORCELIMITMIN. Turning one
    ''' on does not check that the limit strings hold anything, and an empty limit is sent all the
    ''' same.
    ''' </summary>
    Private m_DISPLAY_LIMITVALUESFORCE As Boolean
    Public Property DISPLAY_LIMITVALUESFORCE() As Boolean
        Get
            Return m_DISPLAY_LIMITVALUESFORCE
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_LIMITVALUESFORCE = value = False Then pDirty = True
            m_DISPLAY_LIMITVALUESFORCE = value
        End Set
    End Property
    Private m_DISPLAY_LIMITVALUESELONGATION As Boolean
    Public Property DISPLAY_LIMITVALUESELONGATION() As Boolean
        Get
            Return m_DISPLAY_LIMITVALUESELONGATION
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_LIMITVALUESELONGATION = value = False Then pDirty = True
            m_DISPLAY_LIMITVALUESELONGATION = value
        End Set
    End Property
    Private m_DISPLAY_PARTIALWORKDONEFORCE As Boolean
    Public Property DISPLAY_PARTIALWORKDONEFORCE() As Boolean
        Get
            Return m_DISPLAY_PARTIALWORKDONEFORCE
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_PARTIALWORKDONEFORCE = value = False Then pDirty = True
            m_DISPLAY_PARTIALWORKDONEFORCE = value
        End Set
    End Property
    Private m_DISPLAY_PARTIALWORKDONEELONGATION As Boolean
    Public Property DISPLAY_PARTIALWORKDONEELONGATION() As Boolean
        Get
            Return m_DISPLAY_PARTIALWORKDONEELONGATION
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_PARTIALWORKDONEELONGATION = value = False Then pDirty = True
            m_DISPLAY_PARTIALWORKDONEELONGATION = value
        End Set
    End Property
    Private m_DISPLAY_SECANTMODULUSFORCE As Boolean
    Public Property DISPLAY_SECANTMODULUSFORCE() As Boolean
        Get
            Return m_DISPLAY_SECANTMODULUSFORCE
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_SECANTMODULUSFORCE = value = False Then pDirty = True
            m_DISPLAY_SECANTMODULUSFORCE = value
        End Set
    End Property
    Private m_DISPLAY_SECANTMODULUSELONGATION As Boolean
    Public Property DISPLAY_SECANTMODULUSELONGATION() As Boolean
        Get
            Return m_DISPLAY_SECANTMODULUSELONGATION
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_SECANTMODULUSELONGATION = value = False Then pDirty = True
            m_DISPLAY_SECANTMODULUSELONGATION = value
        End Set
    End Property
    Private m_DISPLAY_YOUNGMODULUS As Boolean
    Public Property DISPLAY_YOUNGMODULUS() As Boolean
        Get
            Return m_DISPLAY_YOUNGMODULUS
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_YOUNGMODULUS = value = False Then pDirty = True
            m_DISPLAY_YOUNGMODULUS = value
        End Set
    End Property
    Private m_DISPLAY_INITIALMODULUS1 As Boolean
    Public Property DISPLAY_INITIALMODULUS1() As Boolean
        Get
            Return m_DISPLAY_INITIALMODULUS1
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_INITIALMODULUS1 = value = False Then pDirty = True
            m_DISPLAY_INITIALMODULUS1 = value
        End Set
    End Property
    Private m_DISPLAY_INITIALMODULUS2 As Boolean
    Public Property DISPLAY_INITIALMODULUS2() As Boolean
        Get
            Return m_DISPLAY_INITIALMODULUS2
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_INITIALMODULUS2 = value = False Then pDirty = True
            m_DISPLAY_INITIALMODULUS2 = value
        End Set
    End Property
    Private m_DISPLAY_ELONGATIONATFORCE As Boolean
    Public Property DISPLAY_ELONGATIONATFORCE() As Boolean
        Get
            Return m_DISPLAY_ELONGATIONATFORCE
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_ELONGATIONATFORCE = value = False Then pDirty = True
            m_DISPLAY_ELONGATIONATFORCE = value
        End Set
    End Property
    Private m_DISPLAY_FORCEATELONGATION As Boolean
    Public Property DISPLAY_FORCEATELONGATION() As Boolean
        Get
            Return m_DISPLAY_FORCEATELONGATION
        End Get
        Set(ByVal value As Boolean)
            If m_DISPLAY_FORCEATELONGATION = value = False Then pDirty = True
            m_DISPLAY_FORCEATELONGATION = value
        End Set
    End Property
    ''' <summary>
    ''' The PRTN_ flags are independent Booleans, like the DISPLAY_ ones. None of them is made
    ''' mutually exclusive with another here, so PRTN_PRINTGROUPPEDBYBOBIN and PRTN_PRINTSINGLE may
    ''' both be True and are sent that way.
    ''' </summary>
    Private m_PRTN_PRINTGROUPPEDBYBOBIN As Boolean
    Public Property PRTN_PRINTGROUPPEDBYBOBIN() As Boolean
        Get
            Return m_PRTN_PRINTGROUPPEDBYBOBIN
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_PRINTGROUPPEDBYBOBIN = value = False Then pDirty = True
            m_PRTN_PRINTGROUPPEDBYBOBIN = value
        End Set
    End Property
    Private m_PRTN_PRINTSINGLE As Boolean
    Public Property PRTN_PRINTSINGLE() As Boolean
        Get
            Return m_PRTN_PRINTSINGLE
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_PRINTSINGLE = value = False Then pDirty = True
            m_PRTN_PRINTSINGLE = value
        End Set
    End Property
    Private m_PRTN_BTENACITYRKM As Boolean
    Public Property PRTN_BTENACITYRKM() As Boolean
        Get
            Return m_PRTN_BTENACITYRKM
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_BTENACITYRKM = value = False Then pDirty = True
            m_PRTN_BTENACITYRKM = value
        End Set
    End Property
    Private m_PRTN_BTENACITY As Boolean
    Public Property PRTN_BTENACITY() As Boolean
        Get
            Return m_PRTN_BTENACITY
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_BTENACITY = value = False Then pDirty = True
            m_PRTN_BTENACITY = value
        End Set
    End Property
    Private m_PRTN_BFORCE As Boolean
    Public Property PRTN_BFORCE() As Boolean
        Get
            Return m_PRTN_BFORCE
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_BFORCE = value = False Then pDirty = True
            m_PRTN_BFORCE = value
        End Set
    End Property
    Private m_PRTN_BELONGATION As Boolean
    Public Property PRTN_BELONGATION() As Boolean
        Get
            Return m_PRTN_BELONGATION
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_BELONGATION = value = False Then pDirty = True
            m_PRTN_BELONGATION = value
        End Set
    End Property
    Private m_PRTN_BWORKDONE As Boolean
    Public Property PRTN_BWORKDONE() As Boolean
        Get
            Return m_PRTN_BWORKDONE
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_BWORKDONE = value = False Then pDirty = True
            m_PRTN_BWORKDONE = value
        End Set
    End Property
    Private m_PRTN_BPARTIALWORKDONE As Boolean
    Public Property PRTN_BPARTIALWORKDONE() As Boolean
        Get
            Return m_PRTN_BPARTIALWORKDONE
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_BPARTIALWORKDONE = value = False Then pDirty = True
            m_PRTN_BPARTIALWORKDONE = value
        End Set
    End Property
    Private m_PRTN_SECANTMODULUS As Boolean
    Public Property PRTN_SECANTMODULUS() As Boolean
        Get
            Return m_PRTN_SECANTMODULUS
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_SECANTMODULUS = value = False Then pDirty = True
            m_PRTN_SECANTMODULUS = value
        End Set
    End Property
    Private m_PRTN_INITIALMODULUS1 As Boolean
    Public Property PRTN_INITIALMODULUS1() As Boolean
        Get
            Return m_PRTN_INITIALMODULUS1
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_INITIALMODULUS1 = value = False Then pDirty = True
            m_PRTN_INITIALMODULUS1 = value
        End Set
    End Property
    Private m_PRTN_INITIALMODULUS2 As Boolean
    Public Property PRTN_INITIALMODULUS2() As Boolean
        Get
            Return m_PRTN_INITIALMODULUS2
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_INITIALMODULUS2 = value = False Then pDirty = True
            m_PRTN_INITIALMODULUS2 = value
        End Set
    End Property
    Private m_PRTN_ELONGATIONATFORCE As Boolean
    Public Property PRTN_ELONGATIONATFORCE() As Boolean
        Get
            Return m_PRTN_ELONGATIONATFORCE
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_ELONGATIONATFORCE = value = False Then pDirty = True
            m_PRTN_ELONGATIONATFORCE = value
        End Set
    End Property
    Private m_PRTN_FORCEATELONGATION As Boolean
    Public Property PRTN_FORCEATELONGATION() As Boolean
        Get
            Return m_PRTN_FORCEATELONGATION
        End Get
        Set(ByVal value As Boolean)
            If m_PRTN_FORCEATELONGATION = value = False Then pDirty = True
            m_PRTN_FORCEATELONGATION = value
        End Set
    End Property
    ''' <summary>
    ''' The PRTG_ flags close the field list and come last in Insert, Update and GetData. If GetData
    ''' fails on any earlier column, none of these flags is reloaded.
    ''' </summary>
    Private m_PRTG_FEALLTESTS As Boolean
    Public Property PRTG_FEALLTESTS() As Boolean
        Get
            Return m_PRTG_FEALLTESTS
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_FEALLTESTS = value = False Then pDirty = True
            m_PRTG_FEALLTESTS = value
        End Set
    End Property
    Private m_PRTG_FEALLTESTSAVG As Boolean
    Public Property PRTG_FEALLTESTSAVG() As Boolean
        Get
            Return m_PRTG_FEALLTESTSAVG
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_FEALLTESTSAVG = value = False Then pDirty = True
            m_PRTG_FEALLTESTSAVG = value
        End Set
    End Property
    Private m_PRTG_FEEACHBOBIN As Boolean
    Public Property PRTG_FEEACHBOBIN() As Boolean
        Get
            Return m_PRTG_FEEACHBOBIN
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_FEEACHBOBIN = value = False Then pDirty = True
            m_PRTG_FEEACHBOBIN = value
        End Set
    End Property
    Private m_PRTG_FEEACHBOBINAVG As Boolean
    Public Property PRTG_FEEACHBOBINAVG() As Boolean
        Get
            Return m_PRTG_FEEACHBOBINAVG
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_FEEACHBOBINAVG = value = False Then pDirty = True
            m_PRTG_FEEACHBOBINAVG = value
        End Set
    End Property
    Private m_PRTG_FESPOTALLTESTS As Boolean
    Public Property PRTG_FESPOTALLTESTS() As Boolean
        Get
            Return m_PRTG_FESPOTALLTESTS
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_FESPOTALLTESTS = value = False Then pDirty = True
            m_PRTG_FESPOTALLTESTS = value
        End Set
    End Property
    Private m_PRTG_FESPOTEACHBOBIN As Boolean
    Public Property PRTG_FESPOTEACHBOBIN() As Boolean
        Get
            Return m_PRTG_FESPOTEACHBOBIN
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_FESPOTEACHBOBIN = value = False Then pDirty = True
            m_PRTG_FESPOTEACHBOBIN = value
        End Set
    End Property
    Private m_PRTG_STROKEALLTESTS As Boolean
    Public Property PRTG_STROKEALLTESTS() As Boolean
        Get
            Return m_PRTG_STROKEALLTESTS
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_STROKEALLTESTS = value = False Then pDirty = True
            m_PRTG_STROKEALLTESTS = value
        End Set
    End Property
    Private m_PRTG_STROKEEACHBOBIN As Boolean
    Public Property PRTG_STROKEEACHBOBIN() As Boolean
        Get
            Return m_PRTG_STROKEEACHBOBIN
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_STROKEEACHBOBIN = value = False Then pDirty = True
            m_PRTG_STROKEEACHBOBIN = value
        End Set
    End Property
    Private m_PRTG_HISTOGRAMALLTESTS As Boolean
    Public Property PRTG_HISTOGRAMALLTESTS() As Boolean
        Get
            Return m_PRTG_HISTOGRAMALLTESTS
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_HISTOGRAMALLTESTS = value = False Then pDirty = True
            m_PRTG_HISTOGRAMALLTESTS = value
        End Set
    End Property
    Private m_PRTG_HISTOGRAMEACHBOBIN As Boolean
    Public Property PRTG_HISTOGRAMEACHBOBIN() As Boolean
        Get
            Return m_PRTG_HISTOGRAMEACHBOBIN
        End Get
        Set(ByVal value As Boolean)
            If m_PRTG_HISTOGRAMEACHBOBIN = value = False Then pDirty = True
            m_PRTG_HISTOGRAMEACHBOBIN = value
        End Set
    End Property


    ''' <summary>
    ''' Resets every field to its empty value and clears pDirty, pErrors and pFound. The fields are
    ''' written directly rather than through the setters, so the reset itself never marks the record
    ''' dirty. The connection is left as it is.
    ''' </summary>
    Public Sub InitValue()
        pDirty = False
        pErrors = False
        pFound = False
        ' IsTemporary also returns to False, so after a reset the permanent Job procedures are
        ' used until it is set again.
        m_IsTemp = False

        m_IDJOB = 0
        ' SqlDateTime.MinValue is the lowest value SQL Server's datetime type holds. The default
        ' Date lies below that range, and passing it as a datetime parameter fails with an
        ' overflow. Starting here lets an untouched job still be sent to the procedures.
        m_JOBDATE = SqlTypes.SqlDateTime.MinValue
        ' Strings start as "" rather than Nothing. A parameter whose value is Nothing is treated
        ' as not supplied when the command runs, and a stored procedure rejects that unless it
        ' declares a default for the parameter.
        m_ARTICLE = ""
        m_CUSTOMERNAME = ""
        m_IDOPERATOR = ""
        m_COMMENTS1 = ""
        m_COMMENTS2 = ""
        ' Integers and Booleans already hold 0 and False in a new instance. InitValue also clears
        ' an object that GetData or the setters have filled, though, so each field must be written
        ' back explicitly.
        m_MEASUREMENTTYPE = 0
        m_TESTNUM = 0
        m_TESTWITHIN = 0
        m_AUTOCHANGER = False
        m_NOMINALCOUNT = ""
        m_TWISTS = 0
        m_TESTSPEED = 0
        m_INITIALLENGTH = 0
        m_PRETENSION = ""
        m_CLAMPPRESSURE = 0
        ' The Integer literal 0 widens here to the Double 0.0.
        m_TEMPERATURE = 0
        m_HUMIDITY = 0
        m_MATERIAL = ""
        m_MATERIALTYPE = ""
        m_PRINTCOPIES1 = 0
        m_PRINTCOPIES2 = 0
        m_PRINTLANGUAGE1 = ""
        m_PRINTLANGUAGE2 = ""
        m_MCOUNTUNIT = 0
        m_MTENACITYUNIT = 0
        m_MPRETENSIONUNIT = 0
        m_MFORCEUNIT = 0
        m_MELONGATIONUNIT = 0
        m_FECURVEAUTOSCALE = False
        m_FECURVEFORCESCALE = ""
        m_FECURVEELONGATIONSCALE = ""
        m_FORCELIMITMIN = ""
        m_FORCELIMITMAX = ""
        m_ELONGATIONLIMITMIN = ""
        m_ELONGATIONLIMITMAX = ""
        m_PARTIALWORKDONEF1 = ""
        m_PARTIALWORKDONEF2 = ""
        m_SECANTMODULUSE1 = ""
        m_SECANTMODULUSE2 = ""
        m_YOUNGMODULUS = ""
        m_INITIALMODULUS1 = ""
        m_INITIALMODULUS2 = ""
        m_ELONGATIONATFORCE = ""
        m_FORCEATELONGATION = ""
        ' Every display, print and graph flag is switched off, so an Insert straight after
        ' InitValue sends 0 for each of their bit parameters.
        m_DISPLAY_SHOWGROUPPEDBYBOBIN = False
        m_DISPLAY_BTENACITYRKMMIN = False
        m_DISPLAY_BTENACITYRKMAVG = False
        m_DISPLAY_BTENACITYRKMMAX = False
        m_DISPLAY_BTENACITYMIN = False
        m_DISPLAY_BTENACITYAVG = False
        m_DISPLAY_BTENACITYMAX = False
        m_DISPLAY_BFORCEMIN = False
        m_DISPLAY_BFORCEAVG = False
        m_DISPLAY_BFORCEMAX = False
        m_DISPLAY_BELONGATIONMIN = False
        m_DISPLAY_BELONGATIONAVG = False
        m_DISPLAY_BELONGATIONMAX = False
        m_DISPLAY_BWORKDONEMIN = False
        m_DISPLAY_BWORKDONEAVG = False
        m_DISPLAY_BWORKDONEMAX = False
        m_DISPLAY_BTIMEMIN = False
        m_DISPLAY_BTIMEAVG = False
        m_DISPLAY_BTIMEMAX = False
        m_DISPLAY_STATISTICALBLOCKMIN = False
        m_DISPLAY_STATISTICALBLOCKAVG = False
        m_DISPLAY_STATISTICALBLOCKMAX = False
        m_DISPLAY_STATISTICALBLOCKCV = False
        m_DISPLAY_STATISTICALBLOCKQ95 = False
        m_DISPLAY_STATISTICALBLOCKQ99 = False
        m_DISPLAY_LIMITVALUESFORCE = False
        m_DISPLAY_LIMITVALUESELONGATION = False
        m_DISPLAY_PARTIALWORKDONEFORCE = False
        m_DISPLAY_PARTIALWORKDONEELONGATION = False
        m_DISPLAY_SECANTMODULUSFORCE = False
        m_DISPLAY_SECANTMODULUSELONGATION = False
        m_DISPLAY_YOUNGMODULUS = False
        m_DISPLAY_INITIALMODULUS1 = False
        m_DISPLAY_INITIALMODULUS2 = False
        m_DISPLAY_ELONGATIONATFORCE = False
        m_DISPLAY_FORCEATELONGATION = False
        m_PRTN_PRINTGROUPPEDBYBOBIN = False
        m_PRTN_PRINTSINGLE = False
        m_PRTN_BTENACITYRKM = False
        m_PRTN_BTENACITY = False
        m_PRTN_BFORCE = False
        m_PRTN_BELONGATION = False
        m_PRTN_BWORKDONE = False
        m_PRTN_BPARTIALWORKDONE = False
        m_PRTN_SECANTMODULUS = False
        m_PRTN_INITIALMODULUS1 = False
        m_PRTN_INITIALMODULUS2 = False
        m_PRTN_ELONGATIONATFORCE = False
        m_PRTN_FORCEATELONGATION = False
        m_PRTG_FEALLTESTS = False
        m_PRTG_FEALLTESTSAVG = False
        m_PRTG_FEEACHBOBIN = False
        m_PRTG_FEEACHBOBINAVG = False
        m_PRTG_FESPOTALLTESTS = False
        m_PRTG_FESPOTEACHBOBIN = False
        m_PRTG_STROKEALLTESTS = False
        m_PRTG_STROKEEACHBOBIN = False
        m_PRTG_HISTOGRAMALLTESTS = False
        m_PRTG_HISTOGRAMEACHBOBIN = False

    End Sub

    ''' <summary>
    ''' Inserts the job with every field except IDJOB, through Job_ins or, when IsTemporary is set,
    ''' JobTemp_ins. The affected-row count is ignored and the new key is not read back, so m_IDJOB
    ''' keeps its previous value. pDirty is not cleared.
    ''' </summary>
    Public Sub Insert()
        ' A fresh command is built and disposed on every call, so nothing from one call,
        ' parameters included, carries over to the next.
        Dim Cmd As New SqlClient.SqlCommand
        With Cmd
            .Connection = m_ActiveConnection
            ' With CommandType.StoredProcedure, the CommandText below is taken as a procedure
            ' name. The parameters are passed to that procedure by name and are not spliced into
            ' SQL text.
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp Then
                .CommandText = "JobTemp_ins"
            Else
                .CommandText = "Job_ins"
            End If
            ' 600 seconds, that is ten minutes, instead of SqlCommand's 30-second default. The
            ' same limit is used by every command in this class.
            .CommandTimeout = 600
            ' SqlClient rejects a command whose Transaction does not match the connection's
            ' pending local transaction. It throws an InvalidOperationException, which the Catch
            ' below turns into pErrors and onError.
            .Transaction = m_Transaction
            ' AddWithValue infers each SQL type from the field: Boolean as bit, Int32 as int,
            ' Double as float, Date as datetime and String as nvarchar. For a stored procedure the
            ' parameters are matched by name, not by their order here, so each name must equal the
            ' procedure's own parameter name exactly.
            .Parameters.AddWithValue("@JOBDATE", m_JOBDATE)
            ' AddWithValue takes a string parameter's size from the value's length, so "" and a
            ' long article are sent with different sizes. The type the procedure declares for the
            ' parameter then decides what it receives.
            .Parameters.AddWithValue("@ARTICLE", m_ARTICLE)
            .Parameters.AddWithValue("@CUSTOMERNAME", m_CUSTOMERNAME)
            .Parameters.AddWithValue("@IDOPERATOR", m_IDOPERATOR)
            .Parameters.AddWithValue("@COMMENTS1", m_COMMENTS1)
            .Parameters.AddWithValue("@COMMENTS2", m_COMMENTS2)
            .Parameters.AddWithValue("@MEASUREMENTTYPE", m_MEASUREMENTTYPE)
            .Parameters.AddWithValue("@TESTNUM", m_TESTNUM)
            .Parameters.AddWithValue("@TESTWITHIN", m_TESTWITHIN)
            .Parameters.AddWithValue("@AUTOCHANGER", m_AUTOCHANGER)
            .Parameters.AddWithValue("@NOMINALCOUNT", m_NOMINALCOUNT)
            .Parameters.AddWithValue("@TWISTS", m_TWISTS)
            .Parameters.AddWithValue("@TESTSPEED", m_TESTSPEED)
            .Parameters.AddWithValue("@INITIALLENGTH", m_INITIALLENGTH)
            .Parameters.AddWithValue("@PRETENSION", m_PRETENSION)
            .Parameters.AddWithValue("@CLAMPPRESSURE", m_CLAMPPRESSURE)
            ' TEMPERATURE is the only float parameter. Every other numeric parameter in this list
            ' is an int.
            .Parameters.AddWithValue("@TEMPERATURE", m_TEMPERATURE)
            .Parameters.AddWithValue("@HUMIDITY", m_HUMIDITY)
            .Parameters.AddWithValue("@MATERIAL", m_MATERIAL)
            .Parameters.AddWithValue("@MATERIALTYPE", m_MATERIALTYPE)
            .Parameters.AddWithValue("@PRINTCOPIES1", m_PRINTCOPIES1)
            .Parameters.AddWithValue("@PRINTCOPIES2", m_PRINTCOPIES2)
            .Parameters.AddWithValue("@PRINTLANGUAGE1", m_PRINTLANGUAGE1)
            .Parameters.AddWithValue("@PRINTLANGUAGE2", m_PRINTLANGUAGE2)
            .Parameters.AddWithValue("@MCOUNTUNIT", m_MCOUNTUNIT)
            .Parameters.AddWithValue("@MTENACITYUNIT", m_MTENACITYUNIT)
            .Parameters.AddWithValue("@MPRETENSIONUNIT", m_MPRETENSIONUNIT)
            .Parameters.AddWithValue("@MFORCEUNIT", m_MFORCEUNIT)
            .Parameters.AddWithValue("@MELONGATIONUNIT", m_MELONGATIONUNIT)
            .Parameters.AddWithValue("@FECURVEAUTOSCALE", m_FECURVEAUTOSCALE)
            .Parameters.AddWithValue("@FECURVEFORCESCALE", m_FECURVEFORCESCALE)
            .Parameters.AddWithValue("@FECURVEELONGATIONSCALE", m_FECURVEELONGATIONSCALE)
            .Parameters.AddWithValue("@FORCELIMITMIN", m_FORCELIMITMIN)
            .Parameters.AddWithValue("@FORCELIMITMAX", m_FORCELIMITMAX)
            .Parameters.AddWithValue("@ELONGATIONLIMITMIN", m_ELONGATIONLIMITMIN)
            .Parameters.AddWithValue("@ELONGATIONLIMITMAX", m_ELONGATIONLIMITMAX)
            .Parameters.AddWithValue("@PARTIALWORKDONEF1", m_PARTIALWORKDONEF1)
            .Parameters.AddWithValue("@PARTIALWORKDONEF2", m_PARTIALWORKDONEF2)
            .Parameters.AddWithValue("@SECANTMODULUSE1", m_SECANTMODULUSE1)
            .Parameters.AddWithValue("@SECANTMODULUSE2", m_SECANTMODULUSE2)
            .Parameters.AddWithValue("@YOUNGMODULUS", m_YOUNGMODULUS)
            .Parameters.AddWithValue("@INITIALMODULUS1", m_INITIALMODULUS1)
            .Parameters.AddWithValue("@INITIALMODULUS2", m_INITIALMODULUS2)
            .Parameters.AddWithValue("@ELONGATIONATFORCE", m_ELONGATIONATFORCE)
            .Parameters.AddWithValue("@FORCEATELONGATION", m_FORCEATELONGATION)
            ' The Boolean flags from here to the end of the list each become a bit parameter
            ' holding 0 or 1.
            .Parameters.AddWithValue("@DISPLAY_SHOWGROUPPEDBYBOBIN", m_DISPLAY_SHOWGROUPPEDBYBOBIN)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYRKMMIN", m_DISPLAY_BTENACITYRKMMIN)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYRKMAVG", m_DISPLAY_BTENACITYRKMAVG)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYRKMMAX", m_DISPLAY_BTENACITYRKMMAX)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYMIN", m_DISPLAY_BTENACITYMIN)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYAVG", m_DISPLAY_BTENACITYAVG)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYMAX", m_DISPLAY_BTENACITYMAX)
            .Parameters.AddWithValue("@DISPLAY_BFORCEMIN", m_DISPLAY_BFORCEMIN)
            .Parameters.AddWithValue("@DISPLAY_BFORCEAVG", m_DISPLAY_BFORCEAVG)
            .Parameters.AddWithValue("@DISPLAY_BFORCEMAX", m_DISPLAY_BFORCEMAX)
            .Parameters.AddWithValue("@DISPLAY_BELONGATIONMIN", m_DISPLAY_BELONGATIONMIN)
            .Parameters.AddWithValue("@DISPLAY_BELONGATIONAVG", m_DISPLAY_BELONGATIONAVG)
            .Parameters.AddWithValue("@DISPLAY_BELONGATIONMAX", m_DISPLAY_BELONGATIONMAX)
            .Parameters.AddWithValue("@DISPLAY_BWORKDONEMIN", m_DISPLAY_BWORKDONEMIN)
            .Parameters.AddWithValue("@DISPLAY_BWORKDONEAVG", m_DISPLAY_BWORKDONEAVG)
            .Parameters.AddWithValue("@DISPLAY_BWORKDONEMAX", m_DISPLAY_BWORKDONEMAX)
            .Parameters.AddWithValue("@DISPLAY_BTIMEMIN", m_DISPLAY_BTIMEMIN)
            .Parameters.AddWithValue("@DISPLAY_BTIMEAVG", m_DISPLAY_BTIMEAVG)
            .Parameters.AddWithValue("@DISPLAY_BTIMEMAX", m_DISPLAY_BTIMEMAX)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKMIN", m_DISPLAY_STATISTICALBLOCKMIN)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKAVG", m_DISPLAY_STATISTICALBLOCKAVG)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKMAX", m_DISPLAY_STATISTICALBLOCKMAX)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKCV", m_DISPLAY_STATISTICALBLOCKCV)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKQ95", m_DISPLAY_STATISTICALBLOCKQ95)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKQ99", m_DISPLAY_STATISTICALBLOCKQ99)
            .Parameters.AddWithValue("@DISPLAY_LIMITVALUESFORCE", m_DISPLAY_LIMITVALUESFORCE)
            .Parameters.AddWithValue("@DISPLAY_LIMITVALUESELONGATION", m_DISPLAY_LIMITVALUESELONGATION)
            .Parameters.AddWithValue("@DISPLAY_PARTIALWORKDONEFORCE", m_DISPLAY_PARTIALWORKDONEFORCE)
            .Parameters.AddWithValue("@DISPLAY_PARTIALWORKDONEELONGATION", m_DISPLAY_PARTIALWORKDONEELONGATION)
            .Parameters.AddWithValue("@DISPLAY_SECANTMODULUSFORCE", m_DISPLAY_SECANTMODULUSFORCE)
            .Parameters.AddWithValue("@DISPLAY_SECANTMODULUSELONGATION", m_DISPLAY_SECANTMODULUSELONGATION)
            .Parameters.AddWithValue("@DISPLAY_YOUNGMODULUS", m_DISPLAY_YOUNGMODULUS)
            .Parameters.AddWithValue("@DISPLAY_INITIALMODULUS1", m_DISPLAY_INITIALMODULUS1)
            .Parameters.AddWithValue("@DISPLAY_INITIALMODULUS2", m_DISPLAY_INITIALMODULUS2)
            .Parameters.AddWithValue("@DISPLAY_ELONGATIONATFORCE", m_DISPLAY_ELONGATIONATFORCE)
            .Parameters.AddWithValue("@DISPLAY_FORCEATELONGATION", m_DISPLAY_FORCEATELONGATION)
            .Parameters.AddWithValue("@PRTN_PRINTGROUPPEDBYBOBIN", m_PRTN_PRINTGROUPPEDBYBOBIN)
            .Parameters.AddWithValue("@PRTN_PRINTSINGLE", m_PRTN_PRINTSINGLE)
            .Parameters.AddWithValue("@PRTN_BTENACITYRKM", m_PRTN_BTENACITYRKM)
            .Parameters.AddWithValue("@PRTN_BTENACITY", m_PRTN_BTENACITY)
            .Parameters.AddWithValue("@PRTN_BFORCE", m_PRTN_BFORCE)
            .Parameters.AddWithValue("@PRTN_BELONGATION", m_PRTN_BELONGATION)
            .Parameters.AddWithValue("@PRTN_BWORKDONE", m_PRTN_BWORKDONE)
            .Parameters.AddWithValue("@PRTN_BPARTIALWORKDONE", m_PRTN_BPARTIALWORKDONE)
            .Parameters.AddWithValue("@PRTN_SECANTMODULUS", m_PRTN_SECANTMODULUS)
            .Parameters.AddWithValue("@PRTN_INITIALMODULUS1", m_PRTN_INITIALMODULUS1)
            .Parameters.AddWithValue("@PRTN_INITIALMODULUS2", m_PRTN_INITIALMODULUS2)
            .Parameters.AddWithValue("@PRTN_ELONGATIONATFORCE", m_PRTN_ELONGATIONATFORCE)
            .Parameters.AddWithValue("@PRTN_FORCEATELONGATION", m_PRTN_FORCEATELONGATION)
            .Parameters.AddWithValue("@PRTG_FEALLTESTS", m_PRTG_FEALLTESTS)
            .Parameters.AddWithValue("@PRTG_FEALLTESTSAVG", m_PRTG_FEALLTESTSAVG)
            .Parameters.AddWithValue("@PRTG_FEEACHBOBIN", m_PRTG_FEEACHBOBIN)
            .Parameters.AddWithValue("@PRTG_FEEACHBOBINAVG", m_PRTG_FEEACHBOBINAVG)
            .Parameters.AddWithValue("@PRTG_FESPOTALLTESTS", m_PRTG_FESPOTALLTESTS)
            .Parameters.AddWithValue("@PRTG_FESPOTEACHBOBIN", m_PRTG_FESPOTEACHBOBIN)
            .Parameters.AddWithValue("@PRTG_STROKEALLTESTS", m_PRTG_STROKEALLTESTS)
            .Parameters.AddWithValue("@PRTG_STROKEEACHBOBIN", m_PRTG_STROKEEACHBOBIN)
            .Parameters.AddWithValue("@PRTG_HISTOGRAMALLTESTS", m_PRTG_HISTOGRAMALLTESTS)
            .Parameters.AddWithValue("@PRTG_HISTOGRAMEACHBOBIN", m_PRTG_HISTOGRAMEACHBOBIN)
        End With
        ' Cleared just before execution so that the flag describes only this call.
        pErrors = False
        Try
            ' Any exception is caught here and turned into pErrors plus the onError event, and it
            ' is not rethrown. That covers anything from a closed connection to an error raised
            ' inside the procedure.
            Cmd.ExecuteNonQuery()
        Catch Ex As Exception
            ' pErrors is set before HandErrors, so an onError handler that reads pErrors already
            ' sees True.
            pErrors = True
            HandErrors(Ex)
        End Try
        ' Reached after a caught failure as well, once the onError handlers have returned.
        Cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Rewrites the job identified by IDJOB through Job_upd or JobTemp_upd. It sends the same
    ''' fields as Insert plus the key. Unlike Insert, success is also judged by the value the
    ''' procedure returns, not only by the absence of an exception.
    ''' </summary>
    Public Sub Update()
        ' As in Insert, the command is local to this call and is disposed before the method
        ' returns.
        Dim Cmd As New SqlClient.SqlCommand
        ' Holds the procedure's scalar result. The conversion to Integer happens on the assignment
        ' inside the Try, so a failed conversion is caught just like a failed execution.
        Dim Returned As Integer
        With Cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp Then
                .CommandText = "JobTemp_upd"
            Else
                .CommandText = "Job_upd"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction
            ' Update and Delete act on whatever m_IDJOB currently holds. With the InitValue
            ' default, they target key 0.
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
            .Parameters.AddWithValue("@JOBDATE", m_JOBDATE)
            .Parameters.AddWithValue("@ARTICLE", m_ARTICLE)
            .Parameters.AddWithValue("@CUSTOMERNAME", m_CUSTOMERNAME)
            .Parameters.AddWithValue("@IDOPERATOR", m_IDOPERATOR)
            .Parameters.AddWithValue("@COMMENTS1", m_COMMENTS1)
            .Parameters.AddWithValue("@COMMENTS2", m_COMMENTS2)
            .Parameters.AddWithValue("@MEASUREMENTTYPE", m_MEASUREMENTTYPE)
            .Parameters.AddWithValue("@TESTNUM", m_TESTNUM)
            .Parameters.AddWithValue("@TESTWITHIN", m_TESTWITHIN)
            .Parameters.AddWithValue("@AUTOCHANGER", m_AUTOCHANGER)
            .Parameters.AddWithValue("@NOMINALCOUNT", m_NOMINALCOUNT)
            .Parameters.AddWithValue("@TWISTS", m_TWISTS)
            .Parameters.AddWithValue("@TESTSPEED", m_TESTSPEED)
            .Parameters.AddWithValue("@INITIALLENGTH", m_INITIALLENGTH)
            .Parameters.AddWithValue("@PRETENSION", m_PRETENSION)
            .Parameters.AddWithValue("@CLAMPPRESSURE", m_CLAMPPRESSURE)
            .Parameters.AddWithValue("@TEMPERATURE", m_TEMPERATURE)
            .Parameters.AddWithValue("@HUMIDITY", m_HUMIDITY)
            .Parameters.AddWithValue("@MATERIAL", m_MATERIAL)
            .Parameters.AddWithValue("@MATERIALTYPE", m_MATERIALTYPE)
            .Parameters.AddWithValue("@PRINTCOPIES1", m_PRINTCOPIES1)
            .Parameters.AddWithValue("@PRINTCOPIES2", m_PRINTCOPIES2)
            .Parameters.AddWithValue("@PRINTLANGUAGE1", m_PRINTLANGUAGE1)
            .Parameters.AddWithValue("@PRINTLANGUAGE2", m_PRINTLANGUAGE2)
            .Parameters.AddWithValue("@MCOUNTUNIT", m_MCOUNTUNIT)
            .Parameters.AddWithValue("@MTENACITYUNIT", m_MTENACITYUNIT)
            .Parameters.AddWithValue("@MPRETENSIONUNIT", m_MPRETENSIONUNIT)
            .Parameters.AddWithValue("@MFORCEUNIT", m_MFORCEUNIT)
            .Parameters.AddWithValue("@MELONGATIONUNIT", m_MELONGATIONUNIT)
            .Parameters.AddWithValue("@FECURVEAUTOSCALE", m_FECURVEAUTOSCALE)
            .Parameters.AddWithValue("@FECURVEFORCESCALE", m_FECURVEFORCESCALE)
            .Parameters.AddWithValue("@FECURVEELONGATIONSCALE", m_FECURVEELONGATIONSCALE)
            .Parameters.AddWithValue("@FORCELIMITMIN", m_FORCELIMITMIN)
            .Parameters.AddWithValue("@FORCELIMITMAX", m_FORCELIMITMAX)
            .Parameters.AddWithValue("@ELONGATIONLIMITMIN", m_ELONGATIONLIMITMIN)
            .Parameters.AddWithValue("@ELONGATIONLIMITMAX", m_ELONGATIONLIMITMAX)
            .Parameters.AddWithValue("@PARTIALWORKDONEF1", m_PARTIALWORKDONEF1)
            .Parameters.AddWithValue("@PARTIALWORKDONEF2", m_PARTIALWORKDONEF2)
            .Parameters.AddWithValue("@SECANTMODULUSE1", m_SECANTMODULUSE1)
            .Parameters.AddWithValue("@SECANTMODULUSE2", m_SECANTMODULUSE2)
            .Parameters.AddWithValue("@YOUNGMODULUS", m_YOUNGMODULUS)
            .Parameters.AddWithValue("@INITIALMODULUS1", m_INITIALMODULUS1)
            .Parameters.AddWithValue("@INITIALMODULUS2", m_INITIALMODULUS2)
            .Parameters.AddWithValue("@ELONGATIONATFORCE", m_ELONGATIONATFORCE)
            .Parameters.AddWithValue("@FORCEATELONGATION", m_FORCEATELONGATION)
            .Parameters.AddWithValue("@DISPLAY_SHOWGROUPPEDBYBOBIN", m_DISPLAY_SHOWGROUPPEDBYBOBIN)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYRKMMIN", m_DISPLAY_BTENACITYRKMMIN)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYRKMAVG", m_DISPLAY_BTENACITYRKMAVG)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYRKMMAX", m_DISPLAY_BTENACITYRKMMAX)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYMIN", m_DISPLAY_BTENACITYMIN)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYAVG", m_DISPLAY_BTENACITYAVG)
            .Parameters.AddWithValue("@DISPLAY_BTENACITYMAX", m_DISPLAY_BTENACITYMAX)
            .Parameters.AddWithValue("@DISPLAY_BFORCEMIN", m_DISPLAY_BFORCEMIN)
            .Parameters.AddWithValue("@DISPLAY_BFORCEAVG", m_DISPLAY_BFORCEAVG)
            .Parameters.AddWithValue("@DISPLAY_BFORCEMAX", m_DISPLAY_BFORCEMAX)
            .Parameters.AddWithValue("@DISPLAY_BELONGATIONMIN", m_DISPLAY_BELONGATIONMIN)
            .Parameters.AddWithValue("@DISPLAY_BELONGATIONAVG", m_DISPLAY_BELONGATIONAVG)
            .Parameters.AddWithValue("@DISPLAY_BELONGATIONMAX", m_DISPLAY_BELONGATIONMAX)
            .Parameters.AddWithValue("@DISPLAY_BWORKDONEMIN", m_DISPLAY_BWORKDONEMIN)
            .Parameters.AddWithValue("@DISPLAY_BWORKDONEAVG", m_DISPLAY_BWORKDONEAVG)
            .Parameters.AddWithValue("@DISPLAY_BWORKDONEMAX", m_DISPLAY_BWORKDONEMAX)
            .Parameters.AddWithValue("@DISPLAY_BTIMEMIN", m_DISPLAY_BTIMEMIN)
            .Parameters.AddWithValue("@DISPLAY_BTIMEAVG", m_DISPLAY_BTIMEAVG)
            .Parameters.AddWithValue("@DISPLAY_BTIMEMAX", m_DISPLAY_BTIMEMAX)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKMIN", m_DISPLAY_STATISTICALBLOCKMIN)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKAVG", m_DISPLAY_STATISTICALBLOCKAVG)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKMAX", m_DISPLAY_STATISTICALBLOCKMAX)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKCV", m_DISPLAY_STATISTICALBLOCKCV)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKQ95", m_DISPLAY_STATISTICALBLOCKQ95)
            .Parameters.AddWithValue("@DISPLAY_STATISTICALBLOCKQ99", m_DISPLAY_STATISTICALBLOCKQ99)
            .Parameters.AddWithValue("@DISPLAY_LIMITVALUESFORCE", m_DISPLAY_LIMITVALUESFORCE)
            .Parameters.AddWithValue("@DISPLAY_LIMITVALUESELONGATION", m_DISPLAY_LIMITVALUESELONGATION)
            .Parameters.AddWithValue("@DISPLAY_PARTIALWORKDONEFORCE", m_DISPLAY_PARTIALWORKDONEFORCE)
            .Parameters.AddWithValue("@DISPLAY_PARTIALWORKDONEELONGATION", m_DISPLAY_PARTIALWORKDONEELONGATION)
            .Parameters.AddWithValue("@DISPLAY_SECANTMODULUSFORCE", m_DISPLAY_SECANTMODULUSFORCE)
            .Parameters.AddWithValue("@DISPLAY_SECANTMODULUSELONGATION", m_DISPLAY_SECANTMODULUSELONGATION)
            .Parameters.AddWithValue("@DISPLAY_YOUNGMODULUS", m_DISPLAY_YOUNGMODULUS)
            .Parameters.AddWithValue("@DISPLAY_INITIALMODULUS1", m_DISPLAY_INITIALMODULUS1)
            .Parameters.AddWithValue("@DISPLAY_INITIALMODULUS2", m_DISPLAY_INITIALMODULUS2)
            .Parameters.AddWithValue("@DISPLAY_ELONGATIONATFORCE", m_DISPLAY_ELONGATIONATFORCE)
            .Parameters.AddWithValue("@DISPLAY_FORCEATELONGATION", m_DISPLAY_FORCEATELONGATION)
            .Parameters.AddWithValue("@PRTN_PRINTGROUPPEDBYBOBIN", m_PRTN_PRINTGROUPPEDBYBOBIN)
            .Parameters.AddWithValue("@PRTN_PRINTSINGLE", m_PRTN_PRINTSINGLE)
            .Parameters.AddWithValue("@PRTN_BTENACITYRKM", m_PRTN_BTENACITYRKM)
            .Parameters.AddWithValue("@PRTN_BTENACITY", m_PRTN_BTENACITY)
            .Parameters.AddWithValue("@PRTN_BFORCE", m_PRTN_BFORCE)
            .Parameters.AddWithValue("@PRTN_BELONGATION", m_PRTN_BELONGATION)
            .Parameters.AddWithValue("@PRTN_BWORKDONE", m_PRTN_BWORKDONE)
            .Parameters.AddWithValue("@PRTN_BPARTIALWORKDONE", m_PRTN_BPARTIALWORKDONE)
            .Parameters.AddWithValue("@PRTN_SECANTMODULUS", m_PRTN_SECANTMODULUS)
            .Parameters.AddWithValue("@PRTN_INITIALMODULUS1", m_PRTN_INITIALMODULUS1)
            .Parameters.AddWithValue("@PRTN_INITIALMODULUS2", m_PRTN_INITIALMODULUS2)
            .Parameters.AddWithValue("@PRTN_ELONGATIONATFORCE", m_PRTN_ELONGATIONATFORCE)
            .Parameters.AddWithValue("@PRTN_FORCEATELONGATION", m_PRTN_FORCEATELONGATION)
            .Parameters.AddWithValue("@PRTG_FEALLTESTS", m_PRTG_FEALLTESTS)
            .Parameters.AddWithValue("@PRTG_FEALLTESTSAVG", m_PRTG_FEALLTESTSAVG)
            .Parameters.AddWithValue("@PRTG_FEEACHBOBIN", m_PRTG_FEEACHBOBIN)
            .Parameters.AddWithValue("@PRTG_FEEACHBOBINAVG", m_PRTG_FEEACHBOBINAVG)
            .Parameters.AddWithValue("@PRTG_FESPOTALLTESTS", m_PRTG_FESPOTALLTESTS)
            .Parameters.AddWithValue("@PRTG_FESPOTEACHBOBIN", m_PRTG_FESPOTEACHBOBIN)
            .Parameters.AddWithValue("@PRTG_STROKEALLTESTS", m_PRTG_STROKEALLTESTS)
            .Parameters.AddWithValue("@PRTG_STROKEEACHBOBIN", m_PRTG_STROKEEACHBOBIN)
            .Parameters.AddWithValue("@PRTG_HISTOGRAMALLTESTS", m_PRTG_HISTOGRAMALLTESTS)
            .Parameters.AddWithValue("@PRTG_HISTOGRAMEACHBOBIN", m_PRTG_HISTOGRAMEACHBOBIN)
        End With
        ' Cleared at the start of the call. It is then raised either by a non-zero result or by an
        ' exception, and it stays False only when the procedure ran and returned 0 or nothing.
        pErrors = False
        Try
            ' ExecuteScalar yields the first column of the first row, which is converted
            ' implicitly to Integer. If the procedure returns no result set, Nothing converts to 0
            ' and counts as success. A DBNull cannot be converted, so it throws and lands in the
            ' Catch.
            Returned = Cmd.ExecuteScalar
            ' Read as (Returned = 0) = False. Any non-zero value, for example 1 or -1, marks the
            ' update as failed without raising onError, so only pErrors shows it.
            If Returned = 0 = False Then pErrors = True
        Catch Ex As Exception
            pErrors = True
            HandErrors(Ex)
        End Try
        ' Disposed on every path, including after a non-zero result that set pErrors without
        ' raising onError.
        Cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Removes the job row first and then its tests, both keyed by the same IDJOB. It uses Job_del
    ''' and Test_jobdel, or their temporary counterparts when IsTemporary is set. The two procedures
    ''' run as separate commands, and the second runs whether or not the first failed.
    ''' </summary>
    Public Sub Delete()
        ' One command serves both procedures in turn and is disposed once, at the end.
        Dim Cmd As New SqlClient.SqlCommand
        Dim Returned As Integer
        With Cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp Then
                .CommandText = "JobTemp_del"
            Else
                .CommandText = "Job_del"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction
            ' Only the key is sent. The other fields loaded into this object play no part in the
            ' delete.
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
        End With
        ' Cleared only once, before the first procedure; the second Try never clears it. If
        ' Job_del throws and Test_jobdel then succeeds, pErrors stays True from the first failure.
        pErrors = False
        Try
            Returned = Cmd.ExecuteNonQuery
        Catch Ex As Exception
            pErrors = True
            HandErrors(Ex)
        End Try

        With Cmd
            ' The command object is reused for the second call. Clearing the collection first
            ' means the second call carries @IDJOB once rather than twice.
            .Parameters.Clear()
            ' Connection, command type, timeout and transaction are set to the same values as for
            ' the first procedure, so both run on the same connection and transaction. Only the
            ' procedure name and the fresh parameter really change.
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            ' m_IsTemp is read again here. An onError handler raised by a failed first call runs
            ' before this line. If that handler changes IsTemporary or ActiveConnection, the
            ' second procedure follows the new value.
            If m_IsTemp Then
                .CommandText = "TestTemp_jobdel"
            Else
                .CommandText = "Test_jobdel"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
        End With
        ' Runs whether or not the first procedure failed, and sends the same key either way. Each
        ' failure raises onError separately, so a Delete in which both calls fail raises it twice.
        Try
            Returned = Cmd.ExecuteNonQuery
        Catch Ex As Exception
            pErrors = True
            HandErrors(Ex)
        End Try

        ' The shared command is disposed only after both procedures have run.
        Cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the IDJOB column of the first row returned by Job_selmax or JobTemp_selmax into
    ''' m_IDJOB, and reads nothing else. With no row, pFound becomes False and m_IDJOB keeps its
    ''' previous value.
    ''' </summary>
    Public Sub GetMaxKey()
        ' Unlike GetData, this sends no parameters, so the procedure alone decides which row comes
        ' back.
        Dim Cmd As New SqlClient.SqlCommand
        With Cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp Then
                .CommandText = "JobTemp_selmax"
            Else
                .CommandText = "Job_selmax"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction
        End With
        Dim Reader As SqlClient.SqlDataReader
        ' ExecuteReader runs before the Try block. A failure here, such as a closed connection or
        ' a missing procedure, is thrown to the caller instead of raising onError, and pErrors
        ' keeps its earlier value.
        Reader = Cmd.ExecuteReader
        Try
            ' HasRows is tested, and the result of Read is ignored. With rows present, Read moves
            ' to the first one. Any further rows are never read and are discarded when the reader
            ' is disposed.
            If Reader.HasRows Then
                Reader.Read()
                ' pFound is set before the column is converted. A NULL or unconvertible IDJOB
                ' therefore leaves pFound True while pErrors becomes True.
                pFound = True
                ' The column value arrives as Object and is converted implicitly to Integer. A
                ' value outside the Int32 range throws an OverflowException, which is caught
                ' below.
                m_IDJOB = Reader.Item("IDJOB")
            Else
                pFound = False
            End If
            pErrors = False
        Catch Ex As Exception
            pErrors = True
            HandErrors(Ex)
        End Try
        ' Disposing the reader closes it. A connection cannot run another command while a reader
        ' is open on it, unless multiple active result sets are enabled.
        Reader.Dispose()
        ' The command is disposed after its reader, once the reader no longer needs it.
        Cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Loads every field of the job with the current IDJOB through Job_sel or JobTemp_sel, reading
    ''' only the first row. Values go straight into the fields and bypass the setters, so the load
    ''' neither raises nor clears pDirty.
    ''' </summary>
    Public Sub GetData()
        Dim Cmd As New SqlClient.SqlCommand
        With Cmd
            .Connection = m_ActiveConnection
            .CommandType = CommandType.StoredProcedure
            If m_IsTemp Then
                .CommandText = "JobTemp_sel"
            Else
                .CommandText = "Job_sel"
            End If
            .CommandTimeout = 600
            .Transaction = m_Transaction
            ' The key is the only input. Every other field is overwritten from the returned row
            ' and is never sent.
            .Parameters.AddWithValue("@IDJOB", m_IDJOB)
        End With
        Dim Reader As SqlClient.SqlDataReader
        ' As in GetMaxKey, this call sits outside the Try. Its failures reach the caller rather
        ' than onError.
        Reader = Cmd.ExecuteReader
        Try
            ' The same HasRows-then-Read pattern as GetMaxKey, so only the first returned row is
            ' loaded and any later rows are dropped.
            If Reader.HasRows Then
                Reader.Read()
                ' Each column below is converted implicitly into its field, so every one must be
                ' non-NULL and convertible to the field's type. The first that is not throws.
                ' Fields read before it are already overwritten, later ones keep their previous
                ' values, and pFound stays True while pErrors becomes True.
                pFound = True
                ' Columns are looked up by name, so their order in the result set does not matter.
                ' A name the result lacks throws an IndexOutOfRangeException, which the Catch
                ' below handles like a conversion failure.
                m_IDJOB = Reader.Item("IDJOB")
                ' A datetime or date column arrives as a DateTime and is stored as is. A string
                ' column is parsed as a date, and text that does not parse throws.
                m_JOBDATE = Reader.Item("JOBDATE")
                ' A string column is stored as is. A column of another type is converted to its
                ' text form, so an int column holding 7 would load as "7".
                m_ARTICLE = Reader.Item("ARTICLE")
                m_CUSTOMERNAME = Reader.Item("CUSTOMERNAME")
                m_IDOPERATOR = Reader.Item("IDOPERATOR")
                m_COMMENTS1 = Reader.Item("COMMENTS1")
                m_COMMENTS2 = Reader.Item("COMMENTS2")
                m_MEASUREMENTTYPE = Reader.Item("MEASUREMENTTYPE")
                m_TESTNUM = Reader.Item("TESTNUM")
                m_TESTWITHIN = Reader.Item("TESTWITHIN")
                m_AUTOCHANGER = Reader.Item("AUTOCHANGER")
                m_NOMINALCOUNT = Reader.Item("NOMINALCOUNT")
                m_TWISTS = Reader.Item("TWISTS")
                m_TESTSPEED = Reader.Item("TESTSPEED")
                m_INITIALLENGTH = Reader.Item("INITIALLENGTH")
                m_PRETENSION = Reader.Item("PRETENSION")
                m_CLAMPPRESSURE = Reader.Item("CLAMPPRESSURE")
                ' A float column converts directly. A decimal column such as 21.5 becomes the
                ' Double 21.5, though decimals without an exact binary form are rounded to the
                ' nearest Double.
                m_TEMPERATURE = Reader.Item("TEMPERATURE")
                m_HUMIDITY = Reader.Item("HUMIDITY")
                m_MATERIAL = Reader.Item("MATERIAL")
                m_MATERIALTYPE = Reader.Item("MATERIALTYPE")
                m_PRINTCOPIES1 = Reader.Item("PRINTCOPIES1")
                m_PRINTCOPIES2 = Reader.Item("PRINTCOPIES2")
                m_PRINTLANGUAGE1 = Reader.Item("PRINTLANGUAGE1")
                m_PRINTLANGUAGE2 = Reader.Item("PRINTLANGUAGE2")
                m_MCOUNTUNIT = Reader.Item("MCOUNTUNIT")
                m_MTENACITYUNIT = Reader.Item("MTENACITYUNIT")
                m_MPRETENSIONUNIT = Reader.Item("MPRETENSIONUNIT")
                m_MFORCEUNIT = Reader.Item("MFORCEUNIT")
                m_MELONGATIONUNIT = Reader.Item("MELONGATIONUNIT")
                m_FECURVEAUTOSCALE = Reader.Item("FECURVEAUTOSCALE")
                m_FECURVEFORCESCALE = Reader.Item("FECURVEFORCESCALE")
                m_FECURVEELONGATIONSCALE = Reader.Item("FECURVEELONGATIONSCALE")
                m_FORCELIMITMIN = Reader.Item("FORCELIMITMIN")
                m_FORCELIMITMAX = Reader.Item("FORCELIMITMAX")
                m_ELONGATIONLIMITMIN = Reader.Item("ELONGATIONLIMITMIN")
                m_ELONGATIONLIMITMAX = Reader.Item("ELONGATIONLIMITMAX")
                m_PARTIALWORKDONEF1 = Reader.Item("PARTIALWORKDONEF1")
                m_PARTIALWORKDONEF2 = Reader.Item("PARTIALWORKDONEF2")
                m_SECANTMODULUSE1 = Reader.Item("SECANTMODULUSE1")
                m_SECANTMODULUSE2 = Reader.Item("SECANTMODULUSE2")
                m_YOUNGMODULUS = Reader.Item("YOUNGMODULUS")
                m_INITIALMODULUS1 = Reader.Item("INITIALMODULUS1")
                m_INITIALMODULUS2 = Reader.Item("INITIALMODULUS2")
                m_ELONGATIONATFORCE = Reader.Item("ELONGATIONATFORCE")
                m_FORCEATELONGATION = Reader.Item("FORCEATELONGATION")
                ' The flags that follow load from bit columns as Booleans, with the same
                ' conversion rules as AUTOCHANGER when a column is numeric instead.
                m_DISPLAY_SHOWGROUPPEDBYBOBIN = Reader.Item("DISPLAY_SHOWGROUPPEDBYBOBIN")
                m_DISPLAY_BTENACITYRKMMIN = Reader.Item("DISPLAY_BTENACITYRKMMIN")
                m_DISPLAY_BTENACITYRKMAVG = Reader.Item("DISPLAY_BTENACITYRKMAVG")
                m_DISPLAY_BTENACITYRKMMAX = Reader.Item("DISPLAY_BTENACITYRKMMAX")
                m_DISPLAY_BTENACITYMIN = Reader.Item("DISPLAY_BTENACITYMIN")
                m_DISPLAY_BTENACITYAVG = Reader.Item("DISPLAY_BTENACITYAVG")
                m_DISPLAY_BTENACITYMAX = Reader.Item("DISPLAY_BTENACITYMAX")
                m_DISPLAY_BFORCEMIN = Reader.Item("DISPLAY_BFORCEMIN")
                m_DISPLAY_BFORCEAVG = Reader.Item("DISPLAY_BFORCEAVG")
                m_DISPLAY_BFORCEMAX = Reader.Item("DISPLAY_BFORCEMAX")
                m_DISPLAY_BELONGATIONMIN = Reader.Item("DISPLAY_BELONGATIONMIN")
                m_DISPLAY_BELONGATIONAVG = Reader.Item("DISPLAY_BELONGATIONAVG")
                m_DISPLAY_BELONGATIONMAX = Reader.Item("DISPLAY_BELONGATIONMAX")
                m_DISPLAY_BWORKDONEMIN = Reader.Item("DISPLAY_BWORKDONEMIN")
                m_DISPLAY_BWORKDONEAVG = Reader.Item("DISPLAY_BWORKDONEAVG")
                m_DISPLAY_BWORKDONEMAX = Reader.Item("DISPLAY_BWORKDONEMAX")
                m_DISPLAY_BTIMEMIN = Reader.Item("DISPLAY_BTIMEMIN")
                m_DISPLAY_BTIMEAVG = Reader.Item("DISPLAY_BTIMEAVG")
                m_DISPLAY_BTIMEMAX = Reader.Item("DISPLAY_BTIMEMAX")
                m_DISPLAY_STATISTICALBLOCKMIN = Reader.Item("DISPLAY_STATISTICALBLOCKMIN")
                m_DISPLAY_STATISTICALBLOCKAVG = Reader.Item("DISPLAY_STATISTICALBLOCKAVG")
                m_DISPLAY_STATISTICALBLOCKMAX = Reader.Item("DISPLAY_STATISTICALBLOCKMAX")
                m_DISPLAY_STATISTICALBLOCKCV = Reader.Item("DISPLAY_STATISTICALBLOCKCV")
                m_DISPLAY_STATISTICALBLOCKQ95 = Reader.Item("DISPLAY_STATISTICALBLOCKQ95")
                m_DISPLAY_STATISTICALBLOCKQ99 = Reader.Item("DISPLAY_STATISTICALBLOCKQ99")
                m_DISPLAY_LIMITVALUESFORCE = Reader.Item("DISPLAY_LIMITVALUESFORCE")
                m_DISPLAY_LIMITVALUESELONGATION = Reader.Item("DISPLAY_LIMITVALUESELONGATION")
                m_DISPLAY_PARTIALWORKDONEFORCE = Reader.Item("DISPLAY_PARTIALWORKDONEFORCE")
                m_DISPLAY_PARTIALWORKDONEELONGATION = Reader.Item("DISPLAY_PARTIALWORKDONEELONGATION")
                m_DISPLAY_SECANTMODULUSFORCE = Reader.Item("DISPLAY_SECANTMODULUSFORCE")
                m_DISPLAY_SECANTMODULUSELONGATION = Reader.Item("DISPLAY_SECANTMODULUSELONGATION")
                m_DISPLAY_YOUNGMODULUS = Reader.Item("DISPLAY_YOUNGMODULUS")
                m_DISPLAY_INITIALMODULUS1 = Reader.Item("DISPLAY_INITIALMODULUS1")
                m_DISPLAY_INITIALMODULUS2 = Reader.Item("DISPLAY_INITIALMODULUS2")
                m_DISPLAY_ELONGATIONATFORCE = Reader.Item("DISPLAY_ELONGATIONATFORCE")
                m_DISPLAY_FORCEATELONGATION = Reader.Item("DISPLAY_FORCEATELONGATION")
                m_PRTN_PRINTGROUPPEDBYBOBIN = Reader.Item("PRTN_PRINTGROUPPEDBYBOBIN")
                m_PRTN_PRINTSINGLE = Reader.Item("PRTN_PRINTSINGLE")
                m_PRTN_BTENACITYRKM = Reader.Item("PRTN_BTENACITYRKM")
                m_PRTN_BTENACITY = Reader.Item("PRTN_BTENACITY")
                m_PRTN_BFORCE = Reader.Item("PRTN_BFORCE")
                m_PRTN_BELONGATION = Reader.Item("PRTN_BELONGATION")
                m_PRTN_BWORKDONE = Reader.Item("PRTN_BWORKDONE")
                m_PRTN_BPARTIALWORKDONE = Reader.Item("PRTN_BPARTIALWORKDONE")
                m_PRTN_SECANTMODULUS = Reader.Item("PRTN_SECANTMODULUS")
                m_PRTN_INITIALMODULUS1 = Reader.Item("PRTN_INITIALMODULUS1")
                m_PRTN_INITIALMODULUS2 = Reader.Item("PRTN_INITIALMODULUS2")
                m_PRTN_ELONGATIONATFORCE = Reader.Item("PRTN_ELONGATIONATFORCE")
                m_PRTN_FORCEATELONGATION = Reader.Item("PRTN_FORCEATELONGATION")
                m_PRTG_FEALLTESTS = Reader.Item("PRTG_FEALLTESTS")
                m_PRTG_FEALLTESTSAVG = Reader.Item("PRTG_FEALLTESTSAVG")
                m_PRTG_FEEACHBOBIN = Reader.Item("PRTG_FEEACHBOBIN")
                m_PRTG_FEEACHBOBINAVG = Reader.Item("PRTG_FEEACHBOBINAVG")
                m_PRTG_FESPOTALLTESTS = Reader.Item("PRTG_FESPOTALLTESTS")
                m_PRTG_FESPOTEACHBOBIN = Reader.Item("PRTG_FESPOTEACHBOBIN")
                m_PRTG_STROKEALLTESTS = Reader.Item("PRTG_STROKEALLTESTS")
                m_PRTG_STROKEEACHBOBIN = Reader.Item("PRTG_STROKEEACHBOBIN")
                m_PRTG_HISTOGRAMALLTESTS = Reader.Item("PRTG_HISTOGRAMALLTESTS")
                m_PRTG_HISTOGRAMEACHBOBIN = Reader.Item("PRTG_HISTOGRAMEACHBOBIN")
            Else
                ' With no matching row, every field keeps the value it had before the call.
                ' Nothing is reset to defaults, so a caller wanting a clean record must call
                ' InitValue itself.
                pFound = False
            End If
            ' Reached only when every column was read and converted without error.
            pErrors = False
        Catch Ex As Exception
            pErrors = True
            HandErrors(Ex)
        End Try
        ' Reached on every path, because the Catch handles any exception. The reader is therefore
        ' always closed before the command is disposed, and the connection is free for the next
        ' call.
        Reader.Dispose()
        Cmd.Dispose()
    End Sub
    ''' <summary>
    ''' Turns a caught exception into the onError event. With no handler subscribed, the exception
    ''' goes no further than this.
    ''' </summary>
    Private Sub HandErrors(ByVal ex As Exception)
        ' Handlers run synchronously on the calling thread, before the calling method disposes its
        ' command and reader. A handler therefore already sees pErrors True and the database
        ' objects still alive.
        RaiseEvent onError(ex)
    End Sub
    ''' <summary>
    ''' Every new instance starts from the InitValue defaults, with pDirty, pFound and pErrors all
    ''' False and IsTemporary off.
    ''' </summary>
    Public Sub New()
        ' Running InitValue here means the string fields hold "" and JOBDATE holds the datetime
        ' minimum from the start. Without it, they would be Nothing and the default Date.
        Call InitValue()
    End Sub
End Class
