''' <summary>
''' Typed view over one DataRow of the program table. Every property reads or writes one column
''' by name and does nothing else, and this class never loads or saves the row. TableRow must be
''' assigned before any other member is used, because every getter, setter and method goes
''' through ProgramRow and throws NullReferenceException while it is Nothing. Each column name
''' used here has to exist in the row's table, or the DataRow indexer throws ArgumentException.
''' </summary>
Public Class clsProgram

    ''' <summary>
    ''' Only TableRow assigns this field, so it stays Nothing until TableRow is set.
    ''' </summary>
    Private ProgramRow As DataRow
    ''' <summary>
    ''' Read this back to check setup: it returns Nothing until a row is assigned, and every other
    ''' member fails in that state. Assigning a different row later sends all following reads and
    ''' writes to that row, and nothing is copied between the old row and the new one.
    ''' </summary>
    Public Property TableRow() As DataRow
        Get
            ' Hands back the same DataRow object that was assigned, so changes made through it and
            ' changes made through this class's properties show up in each other at once.
            Return Me.ProgramRow
        End Get
        Set(ByVal Value As DataRow)
            ' This keeps the reference, not a copy, so every later write through this object
            ' changes the caller's row. An Unchanged row becomes Modified on the first write.
            Me.ProgramRow = Value
        End Set
    End Property

    ''' <summary>
    ''' Only this property's own setter changes IDJOB; the three presets skip it just as ClassInit
    ''' does.
    ''' </summary>
    Public Property IDJOB() As Integer
        Get
            ' Every getter converts the stored Object to the declared type. A DBNull value
            ' makes that conversion throw InvalidCastException, for String properties too, so
            ' a column must hold a value before it is read. ClassInit never writes IDJOB, so
            ' this column keeps whatever the row already holds, including DBNull.
            Return ProgramRow("IDJOB")
        End Get
        Set(ByVal Value As Integer)
            ' Every setter relies on the DataRow to convert the value to the column's
            ' DataType, and the DataRow throws ArgumentException when it cannot. Each write
            ' also raises the table's ColumnChanging and ColumnChanged events.
            ProgramRow("IDJOB") = Value
        End Set
    End Property

    ''' <summary>
    ''' After ClassInit this reads back as midnight of the first day of year one, and no preset
    ''' writes it, so a real job date must come from a caller.
    ''' </summary>
    Public Property JOBDATE() As Date
        Get
            ' If the column holds text instead of a DateTime, the VB conversion parses it with the
            ' current culture, so the same text can give different dates under different regional
            ' settings.
            Return ProgramRow("JOBDATE")
        End Get
        Set(ByVal Value As Date)
            ' Date is a value type, so passing Nothing here arrives as DateTime.MinValue and is
            ' stored as that date; it does not clear the column.
            ProgramRow("JOBDATE") = Value
        End Set
    End Property

    ''' <summary>
    ''' ARTICLE is one of the job details that no preset writes, so after a preset alone it still
    ''' holds whatever the row had before.
    ''' </summary>
    Public Property ARTICLE() As String
        Get
            ' After ClassInit this returns "" rather than Nothing, so callers can compare or
            ' concatenate it without a null check.
            Return ProgramRow("ARTICLE")
        End Get
        Set(ByVal Value As String)
            ' Empty text is stored as "", the same value ClassInit writes, so a field cleared by a
            ' caller and a field reset by ClassInit look the same afterwards.
            ProgramRow("ARTICLE") = Value
        End Set
    End Property

    ''' <summary>
    ''' Like ARTICLE, this column is left untouched by all three presets.
    ''' </summary>
    Public Property CUSTOMERNAME() As String
        Get
            ' Returns "" after ClassInit. The text is neither trimmed nor checked, so leading or
            ' trailing spaces a caller wrote come back unchanged.
            Return ProgramRow("CUSTOMERNAME")
        End Get
        Set(ByVal Value As String)
            ' This class checks no length. If the column has a MaxLength, the DataRow enforces it
            ' and throws ArgumentException when the text is too long.
            ProgramRow("CUSTOMERNAME") = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed as String, so an operator identifier that looks numeric, such as "007", keeps its
    ''' leading zeros as long as the column is also a string column.
    ''' </summary>
    Public Property IDOPERATOR() As String
        Get
            ' Returns "" after ClassInit; no preset writes this column.
            Return ProgramRow("IDOPERATOR")
        End Get
        Set(ByVal Value As String)
            ProgramRow("IDOPERATOR") = Value
        End Set
    End Property

    ''' <summary>
    ''' COMMENTS1 and COMMENTS2 are separate free-text columns, and nothing here joins or splits
    ''' them.
    ''' </summary>
    Public Property COMMENTS1() As String
        Get
            ' Both comment getters return "" after ClassInit and keep their text through any
            ' preset.
            Return ProgramRow("COMMENTS1")
        End Get
        Set(ByVal Value As String)
            ProgramRow("COMMENTS1") = Value
        End Set
    End Property

    Public Property COMMENTS2() As String
        Get
            Return ProgramRow("COMMENTS2")
        End Get
        Set(ByVal Value As String)
            ProgramRow("COMMENTS2") = Value
        End Set
    End Property

    ''' <summary>
    ''' ClassInit writes 0 here, the same value as Set_YARN. Set_LEA writes 1 and Set_FABRIC
    ''' writes 2.
    ''' </summary>
    Public Property MEASUREMENTTYPE() As Integer
        Get
            ' No range check happens here, so a code outside the three preset values, such as 5,
            ' is stored and returned unchanged.
            Return ProgramRow("MEASUREMENTTYPE")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("MEASUREMENTTYPE") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets also use this value to size MACHINE_NAME, with one entry per test. Changing
    ''' it afterwards does not rebuild MACHINE_NAME.
    ''' </summary>
    Public Property TESTNUM() As Integer
        Get
            ' Returns 10 after Set_YARN or Set_FABRIC, 20 after Set_LEA and 0 after ClassInit.
            Return ProgramRow("TESTNUM")
        End Get
        Set(ByVal Value As Integer)
            ' Writing, say, 12 after a preset leaves MACHINE_NAME with the preset's 10 or 20
            ' entries, so a caller who wants one entry per test must rewrite MACHINE_NAME as well.
            ProgramRow("TESTNUM") = Value
        End Set
    End Property

    ''' <summary>
    ''' Set_YARN writes 100 here and Set_LEA and Set_FABRIC write 1; ClassInit makes it 0.
    ''' </summary>
    Public Property TESTWITHIN() As Integer
        Get
            Return ProgramRow("TESTWITHIN")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("TESTWITHIN") = Value
        End Set
    End Property

    ''' <summary>
    ''' Of the presets, only Set_YARN turns this on. Set_LEA and Set_FABRIC turn it off, and
    ''' ClassInit clears it.
    ''' </summary>
    Public Property AUTOCHANGER() As Boolean
        Get
            ' If the column holds a number rather than a Boolean, the VB conversion gives False
            ' for 0 and True for any other value, such as 1 or -1.
            Return ProgramRow("AUTOCHANGER")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("AUTOCHANGER") = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text: "60" after Set_YARN, "100" after the lea and fabric presets, and "" after
    ''' ClassInit. An empty string does not parse as a number, so a reader that parses it must
    ''' handle the ClassInit case.
    ''' </summary>
    Public Property NOMINALCOUNT() As String
        Get
            Return ProgramRow("NOMINALCOUNT")
        End Get
        Set(ByVal Value As String)
            ProgramRow("NOMINALCOUNT") = Value
        End Set
    End Property

    ''' <summary>
    ''' All three presets write 1, and ClassInit writes 0.
    ''' </summary>
    Public Property TWISTS() As Integer
        Get
            Return ProgramRow("TWISTS")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("TWISTS") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets write 5000 for yarn and 500 for lea and fabric, a factor of ten between them.
    ''' </summary>
    Public Property TESTSPEED() As Integer
        Get
            Return ProgramRow("TESTSPEED")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("TESTSPEED") = Value
        End Set
    End Property

    ''' <summary>
    ''' The preset values are 500 for yarn, 686 for lea and 200 for fabric; ClassInit writes 0.
    ''' </summary>
    Public Property INITIALLENGTH() As Integer
        Get
            ' If the column stores a floating type, the conversion to Integer rounds half to even,
            ' so 500.5 reads back as 500 and 501.5 as 502.
            Return ProgramRow("INITIALLENGTH")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("INITIALLENGTH") = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as text. The presets use a comma as the decimal mark ("0,5", "2,0"), so reading
    ''' it as a number needs a culture whose decimal separator is a comma.
    ''' </summary>
    Public Property PRETENSION() As String
        Get
            ' Returns the text exactly as stored: "0,5" or "2,0" after a preset, or "" after
            ' ClassInit. No numeric parse accepts the empty string.
            Return ProgramRow("PRETENSION")
        End Get
        Set(ByVal Value As String)
            ' No format check happens here, so "0.5" and "0,5" are each stored as written, and a
            ' reader may meet either form.
            ProgramRow("PRETENSION") = Value
        End Set
    End Property

    ''' <summary>
    ''' All three presets write 100, and ClassInit writes 0.
    ''' </summary>
    Public Property CLAMPPRESSURE() As Integer
        Get
            Return ProgramRow("CLAMPPRESSURE")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("CLAMPPRESSURE") = Value
        End Set
    End Property

    ''' <summary>
    ''' TEMPERATURE is the only Double property. No preset writes it, so after ClassInit and any
    ''' preset it reads 0.
    ''' </summary>
    Public Property TEMPERATURE() As Double
        Get
            ' A whole number stored in the column reads back as the same value in Double form, for
            ' example 21 becomes 21.0.
            Return ProgramRow("TEMPERATURE")
        End Get
        Set(ByVal Value As Double)
            ProgramRow("TEMPERATURE") = Value
        End Set
    End Property

    ''' <summary>
    ''' This is an Integer, unlike TEMPERATURE. A Double handed to the setter is converted on the
    ''' way in with VB rounding, so 55.5 becomes 56 and 54.5 becomes 54.
    ''' </summary>
    Public Property HUMIDITY() As Integer
        Get
            Return ProgramRow("HUMIDITY")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("HUMIDITY") = Value
        End Set
    End Property

    ''' <summary>
    ''' Free text with no preset value; it keeps what the row holds through any preset.
    ''' </summary>
    Public Property MATERIAL() As String
        Get
            Return ProgramRow("MATERIAL")
        End Get
        Set(ByVal Value As String)
            ProgramRow("MATERIAL") = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of MEASUREMENTTYPE: the presets change the measurement type but leave this text
    ''' alone.
    ''' </summary>
    Public Property MATERIALTYPE() As String
        Get
            Return ProgramRow("MATERIALTYPE")
        End Get
        Set(ByVal Value As String)
            ProgramRow("MATERIALTYPE") = Value
        End Set
    End Property

    ''' <summary>
    ''' Every preset writes 1 here and 0 to PRINTCOPIES2.
    ''' </summary>
    Public Property PRINTCOPIES1() As Integer
        Get
            Return ProgramRow("PRINTCOPIES1")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("PRINTCOPIES1") = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero after ClassInit and after every preset, so it is nonzero only when a caller sets it.
    ''' </summary>
    Public Property PRINTCOPIES2() As Integer
        Get
            Return ProgramRow("PRINTCOPIES2")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("PRINTCOPIES2") = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed as String, but ClassInit and the presets assign integers here. The column's
    ''' DataType decides what is stored, and this getter returns the text form, for example "2"
    ''' after a preset.
    ''' </summary>
    Public Property PRINTLANGUAGE1() As String
        Get
            Return ProgramRow("PRINTLANGUAGE1")
        End Get
        Set(ByVal Value As String)
            ProgramRow("PRINTLANGUAGE1") = Value
        End Set
    End Property

    ''' <summary>
    ''' Each preset writes the integer 9 here, which this getter returns as "9". ClassInit writes 0,
    ''' which comes back as "0".
    ''' </summary>
    Public Property PRINTLANGUAGE2() As String
        Get
            Return ProgramRow("PRINTLANGUAGE2")
        End Get
        Set(ByVal Value As String)
            ProgramRow("PRINTLANGUAGE2") = Value
        End Set
    End Property

    ''' <summary>
    ''' Unit choices are stored as integer codes. All three presets write MCOUNTUNIT 4,
    ''' MTENACITYUNIT 2, MPRETENSIONUNIT 0 and MELONGATIONUNIT 0. Only MFORCEUNIT differs: 0 for
    ''' yarn, 1 for lea and fabric.
    ''' </summary>
    Public Property MCOUNTUNIT() As Integer
        Get
            Return ProgramRow("MCOUNTUNIT")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("MCOUNTUNIT") = Value
        End Set
    End Property

    Public Property MTENACITYUNIT() As Integer
        Get
            Return ProgramRow("MTENACITYUNIT")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("MTENACITYUNIT") = Value
        End Set
    End Property

    Public Property MPRETENSIONUNIT() As Integer
        Get
            Return ProgramRow("MPRETENSIONUNIT")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("MPRETENSIONUNIT") = Value
        End Set
    End Property

    Public Property MFORCEUNIT() As Integer
        Get
            ' A 1 here after a preset means Set_LEA or Set_FABRIC ran last; Set_YARN and ClassInit
            ' both leave 0.
            Return ProgramRow("MFORCEUNIT")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("MFORCEUNIT") = Value
        End Set
    End Property

    Public Property MELONGATIONUNIT() As Integer
        Get
            Return ProgramRow("MELONGATIONUNIT")
        End Get
        Set(ByVal Value As Integer)
            ProgramRow("MELONGATIONUNIT") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets turn this on and leave FECURVEFORCESCALE and FECURVEELONGATIONSCALE as they
    ''' were. After ClassInit both scale texts are empty.
    ''' </summary>
    Public Property FECURVEAUTOSCALE() As Boolean
        Get
            Return ProgramRow("FECURVEAUTOSCALE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("FECURVEAUTOSCALE") = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as text, not a number. ClassInit leaves it "" and no preset fills it, so it stays
    ''' empty while the presets have autoscale on.
    ''' </summary>
    Public Property FECURVEFORCESCALE() As String
        Get
            Return ProgramRow("FECURVEFORCESCALE")
        End Get
        Set(ByVal Value As String)
            ProgramRow("FECURVEFORCESCALE") = Value
        End Set
    End Property

    Public Property FECURVEELONGATIONSCALE() As String
        Get
            Return ProgramRow("FECURVEELONGATIONSCALE")
        End Get
        Set(ByVal Value As String)
            ProgramRow("FECURVEELONGATIONSCALE") = Value
        End Set
    End Property

    ''' <summary>
    ''' The limits and the analysis settings down to FORCEATELONGATION are free text. This class
    ''' does no parsing or range check on them. ClassInit empties them and no preset writes
    ''' them.
    ''' </summary>
    Public Property FORCELIMITMIN() As String
        Get
            ' Min and max are separate texts, and nothing here checks that FORCELIMITMIN is below
            ' FORCELIMITMAX, so "50" and "20" are stored exactly as given.
            Return ProgramRow("FORCELIMITMIN")
        End Get
        Set(ByVal Value As String)
            ProgramRow("FORCELIMITMIN") = Value
        End Set
    End Property

    Public Property FORCELIMITMAX() As String
        Get
            Return ProgramRow("FORCELIMITMAX")
        End Get
        Set(ByVal Value As String)
            ProgramRow("FORCELIMITMAX") = Value
        End Set
    End Property

    ''' <summary>
    ''' Same rules as the force limits: two independent texts, "" after ClassInit and untouched by
    ''' the presets.
    ''' </summary>
    Public Property ELONGATIONLIMITMIN() As String
        Get
            Return ProgramRow("ELONGATIONLIMITMIN")
        End Get
        Set(ByVal Value As String)
            ProgramRow("ELONGATIONLIMITMIN") = Value
        End Set
    End Property

    Public Property ELONGATIONLIMITMAX() As String
        Get
            Return ProgramRow("ELONGATIONLIMITMAX")
        End Get
        Set(ByVal Value As String)
            ProgramRow("ELONGATIONLIMITMAX") = Value
        End Set
    End Property

    ''' <summary>
    ''' F1 and F2 are independent text settings; no code here pairs them or requires both to be
    ''' filled.
    ''' </summary>
    Public Property PARTIALWORKDONEF1() As String
        Get
            Return ProgramRow("PARTIALWORKDONEF1")
        End Get
        Set(ByVal Value As String)
            ProgramRow("PARTIALWORKDONEF1") = Value
        End Set
    End Property

    Public Property PARTIALWORKDONEF2() As String
        Get
            Return ProgramRow("PARTIALWORKDONEF2")
        End Get
        Set(ByVal Value As String)
            ProgramRow("PARTIALWORKDONEF2") = Value
        End Set
    End Property

    ''' <summary>
    ''' E1 and E2 follow the same pattern as the F1 and F2 settings above: separate texts, each
    ''' emptied by ClassInit.
    ''' </summary>
    Public Property SECANTMODULUSE1() As String
        Get
            Return ProgramRow("SECANTMODULUSE1")
        End Get
        Set(ByVal Value As String)
            ProgramRow("SECANTMODULUSE1") = Value
        End Set
    End Property

    Public Property SECANTMODULUSE2() As String
        Get
            Return ProgramRow("SECANTMODULUSE2")
        End Get
        Set(ByVal Value As String)
            ProgramRow("SECANTMODULUSE2") = Value
        End Set
    End Property

    ''' <summary>
    ''' A single text setting, unlike the paired moduli around it.
    ''' </summary>
    Public Property YOUNGMODULUS() As String
        Get
            Return ProgramRow("YOUNGMODULUS")
        End Get
        Set(ByVal Value As String)
            ProgramRow("YOUNGMODULUS") = Value
        End Set
    End Property

    Public Property INITIALMODULUS1() As String
        Get
            Return ProgramRow("INITIALMODULUS1")
        End Get
        Set(ByVal Value As String)
            ProgramRow("INITIALMODULUS1") = Value
        End Set
    End Property

    Public Property INITIALMODULUS2() As String
        Get
            Return ProgramRow("INITIALMODULUS2")
        End Get
        Set(ByVal Value As String)
            ProgramRow("INITIALMODULUS2") = Value
        End Set
    End Property

    Public Property ELONGATIONATFORCE() As String
        Get
            Return ProgramRow("ELONGATIONATFORCE")
        End Get
        Set(ByVal Value As String)
            ProgramRow("ELONGATIONATFORCE") = Value
        End Set
    End Property

    ''' <summary>
    ''' FORCEATELONGATION is the last of the free-text analysis settings that ClassInit empties.
    ''' </summary>
    Public Property FORCEATELONGATION() As String
        Get
            Return ProgramRow("FORCEATELONGATION")
        End Get
        Set(ByVal Value As String)
            ProgramRow("FORCEATELONGATION") = Value
        End Set
    End Property

    ''' <summary>
    ''' ClassInit clears every display flag. The presets turn on the grouping flag, RKM
    ''' min/avg/max, the averages of tenacity, force, elongation and work done, and the
    ''' statistical block min/avg/max/CV/Q95. They leave every other display flag (time, Q99,
    ''' limit values, moduli and the rest) with its current value.
    ''' </summary>
    Public Property DISPLAY_SHOWGROUPPEDBYBOBIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_SHOWGROUPPEDBYBOBIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_SHOWGROUPPEDBYBOBIN") = Value
        End Set
    End Property

    Public Property DISPLAY_BTENACITYRKMMIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTENACITYRKMMIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTENACITYRKMMIN") = Value
        End Set
    End Property

    Public Property DISPLAY_BTENACITYRKMAVG() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTENACITYRKMAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTENACITYRKMAVG") = Value
        End Set
    End Property

    Public Property DISPLAY_BTENACITYRKMMAX() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTENACITYRKMMAX")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTENACITYRKMMAX") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets leave this flag alone but turn on DISPLAY_BTENACITYAVG. So after ClassInit and a
    ''' preset, this group shows only its average, while the RKM group shows min, avg and max.
    ''' </summary>
    Public Property DISPLAY_BTENACITYMIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTENACITYMIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTENACITYMIN") = Value
        End Set
    End Property

    Public Property DISPLAY_BTENACITYAVG() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTENACITYAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTENACITYAVG") = Value
        End Set
    End Property

    Public Property DISPLAY_BTENACITYMAX() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTENACITYMAX")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTENACITYMAX") = Value
        End Set
    End Property

    ''' <summary>
    ''' Not written by the presets. After ClassInit and a preset, force, elongation and work done
    ''' therefore each show only their average.
    ''' </summary>
    Public Property DISPLAY_BFORCEMIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_BFORCEMIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BFORCEMIN") = Value
        End Set
    End Property

    Public Property DISPLAY_BFORCEAVG() As Boolean
        Get
            Return ProgramRow("DISPLAY_BFORCEAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BFORCEAVG") = Value
        End Set
    End Property

    Public Property DISPLAY_BFORCEMAX() As Boolean
        Get
            Return ProgramRow("DISPLAY_BFORCEMAX")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BFORCEMAX") = Value
        End Set
    End Property

    Public Property DISPLAY_BELONGATIONMIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_BELONGATIONMIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BELONGATIONMIN") = Value
        End Set
    End Property

    Public Property DISPLAY_BELONGATIONAVG() As Boolean
        Get
            Return ProgramRow("DISPLAY_BELONGATIONAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BELONGATIONAVG") = Value
        End Set
    End Property

    Public Property DISPLAY_BELONGATIONMAX() As Boolean
        Get
            Return ProgramRow("DISPLAY_BELONGATIONMAX")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BELONGATIONMAX") = Value
        End Set
    End Property

    Public Property DISPLAY_BWORKDONEMIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_BWORKDONEMIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BWORKDONEMIN") = Value
        End Set
    End Property

    Public Property DISPLAY_BWORKDONEAVG() As Boolean
        Get
            Return ProgramRow("DISPLAY_BWORKDONEAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BWORKDONEAVG") = Value
        End Set
    End Property

    Public Property DISPLAY_BWORKDONEMAX() As Boolean
        Get
            Return ProgramRow("DISPLAY_BWORKDONEMAX")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BWORKDONEMAX") = Value
        End Set
    End Property

    ''' <summary>
    ''' No method here writes True to any of the three time flags; they change only through their
    ''' setters.
    ''' </summary>
    Public Property DISPLAY_BTIMEMIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTIMEMIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTIMEMIN") = Value
        End Set
    End Property

    Public Property DISPLAY_BTIMEAVG() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTIMEAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTIMEAVG") = Value
        End Set
    End Property

    Public Property DISPLAY_BTIMEMAX() As Boolean
        Get
            Return ProgramRow("DISPLAY_BTIMEMAX")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_BTIMEMAX") = Value
        End Set
    End Property

    Public Property DISPLAY_STATISTICALBLOCKMIN() As Boolean
        Get
            Return ProgramRow("DISPLAY_STATISTICALBLOCKMIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_STATISTICALBLOCKMIN") = Value
        End Set
    End Property

    Public Property DISPLAY_STATISTICALBLOCKAVG() As Boolean
        Get
            Return ProgramRow("DISPLAY_STATISTICALBLOCKAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_STATISTICALBLOCKAVG") = Value
        End Set
    End Property

    Public Property DISPLAY_STATISTICALBLOCKMAX() As Boolean
        Get
            Return ProgramRow("DISPLAY_STATISTICALBLOCKMAX")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_STATISTICALBLOCKMAX") = Value
        End Set
    End Property

    Public Property DISPLAY_STATISTICALBLOCKCV() As Boolean
        Get
            Return ProgramRow("DISPLAY_STATISTICALBLOCKCV")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_STATISTICALBLOCKCV") = Value
        End Set
    End Property

    Public Property DISPLAY_STATISTICALBLOCKQ95() As Boolean
        Get
            Return ProgramRow("DISPLAY_STATISTICALBLOCKQ95")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_STATISTICALBLOCKQ95") = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the one statistical-block flag the presets leave out. After ClassInit and a preset,
    ''' min, avg, max, CV and Q95 are on and Q99 is off.
    ''' </summary>
    Public Property DISPLAY_STATISTICALBLOCKQ99() As Boolean
        Get
            Return ProgramRow("DISPLAY_STATISTICALBLOCKQ99")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_STATISTICALBLOCKQ99") = Value
        End Set
    End Property

    ''' <summary>
    ''' This display flag is separate from the limit texts; turning it on does not fill
    ''' FORCELIMITMIN or FORCELIMITMAX.
    ''' </summary>
    Public Property DISPLAY_LIMITVALUESFORCE() As Boolean
        Get
            Return ProgramRow("DISPLAY_LIMITVALUESFORCE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_LIMITVALUESFORCE") = Value
        End Set
    End Property

    Public Property DISPLAY_LIMITVALUESELONGATION() As Boolean
        Get
            Return ProgramRow("DISPLAY_LIMITVALUESELONGATION")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_LIMITVALUESELONGATION") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets leave this off but switch on PRTN_BPartialWorkDone. After ClassInit and a
    ''' preset, partial work done is printed but not displayed.
    ''' </summary>
    Public Property DISPLAY_PARTIALWORKDONEFORCE() As Boolean
        Get
            Return ProgramRow("DISPLAY_PARTIALWORKDONEFORCE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_PARTIALWORKDONEFORCE") = Value
        End Set
    End Property

    Public Property DISPLAY_PARTIALWORKDONEELONGATION() As Boolean
        Get
            Return ProgramRow("DISPLAY_PARTIALWORKDONEELONGATION")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_PARTIALWORKDONEELONGATION") = Value
        End Set
    End Property

    ''' <summary>
    ''' In the same way, PRTN_SECANTMODULUS is turned on by the presets while both secant display
    ''' flags keep their previous values.
    ''' </summary>
    Public Property DISPLAY_SECANTMODULUSFORCE() As Boolean
        Get
            Return ProgramRow("DISPLAY_SECANTMODULUSFORCE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_SECANTMODULUSFORCE") = Value
        End Set
    End Property

    Public Property DISPLAY_SECANTMODULUSELONGATION() As Boolean
        Get
            Return ProgramRow("DISPLAY_SECANTMODULUSELONGATION")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_SECANTMODULUSELONGATION") = Value
        End Set
    End Property

    Public Property DISPLAY_YOUNGMODULUS() As Boolean
        Get
            Return ProgramRow("DISPLAY_YOUNGMODULUS")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_YOUNGMODULUS") = Value
        End Set
    End Property

    Public Property DISPLAY_INITIALMODULUS1() As Boolean
        Get
            Return ProgramRow("DISPLAY_INITIALMODULUS1")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_INITIALMODULUS1") = Value
        End Set
    End Property

    Public Property DISPLAY_INITIALMODULUS2() As Boolean
        Get
            Return ProgramRow("DISPLAY_INITIALMODULUS2")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_INITIALMODULUS2") = Value
        End Set
    End Property

    Public Property DISPLAY_ELONGATIONATFORCE() As Boolean
        Get
            Return ProgramRow("DISPLAY_ELONGATIONATFORCE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_ELONGATIONATFORCE") = Value
        End Set
    End Property

    Public Property DISPLAY_FORCEATELONGATION() As Boolean
        Get
            Return ProgramRow("DISPLAY_FORCEATELONGATION")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("DISPLAY_FORCEATELONGATION") = Value
        End Set
    End Property

    ''' <summary>
    ''' ClassInit clears these flags. The presets turn on grouping, BTENACITYRKM, BFORCE,
    ''' BELONGATION, BWORKDONE, BPartialWorkDone and SECANTMODULUS. PRINTSINGLE, BTENACITY, both
    ''' INITIALMODULUS flags, ELONGATIONATFORCE and FORCEATELONGATION are left as they were.
    ''' </summary>
    Public Property PRTN_PRINTGROUPPEDBYBOBIN() As Boolean
        Get
            Return ProgramRow("PRTN_PRINTGROUPPEDBYBOBIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_PRINTGROUPPEDBYBOBIN") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets do not touch this flag. After ClassInit and a preset, PRTN_PRINTGROUPPEDBYBOBIN
    ''' is on and this one is off.
    ''' </summary>
    Public Property PRTN_PRINTSINGLE() As Boolean
        Get
            Return ProgramRow("PRTN_PRINTSINGLE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_PRINTSINGLE") = Value
        End Set
    End Property

    Public Property PRTN_BTENACITYRKM() As Boolean
        Get
            Return ProgramRow("PRTN_BTENACITYRKM")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_BTENACITYRKM") = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike PRTN_BTENACITYRKM, which every preset turns on, this flag keeps its value through a
    ''' preset.
    ''' </summary>
    Public Property PRTN_BTENACITY() As Boolean
        Get
            Return ProgramRow("PRTN_BTENACITY")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_BTENACITY") = Value
        End Set
    End Property

    Public Property PRTN_BFORCE() As Boolean
        Get
            Return ProgramRow("PRTN_BFORCE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_BFORCE") = Value
        End Set
    End Property

    Public Property PRTN_BELONGATION() As Boolean
        Get
            Return ProgramRow("PRTN_BELONGATION")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_BELONGATION") = Value
        End Set
    End Property

    Public Property PRTN_BWORKDONE() As Boolean
        Get
            Return ProgramRow("PRTN_BWORKDONE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_BWORKDONE") = Value
        End Set
    End Property

    ''' <summary>
    ''' Spelled in mixed case, unlike the neighbouring columns. ClassInit and the presets use the
    ''' same spelling, so a rename must update every place that writes it.
    ''' </summary>
    Public Property PRTN_BPartialWorkDone() As Boolean
        Get
            Return ProgramRow("PRTN_BPartialWorkDone")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_BPartialWorkDone") = Value
        End Set
    End Property

    Public Property PRTN_SECANTMODULUS() As Boolean
        Get
            Return ProgramRow("PRTN_SECANTMODULUS")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_SECANTMODULUS") = Value
        End Set
    End Property

    Public Property PRTN_INITIALMODULUS1() As Boolean
        Get
            Return ProgramRow("PRTN_INITIALMODULUS1")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_INITIALMODULUS1") = Value
        End Set
    End Property

    Public Property PRTN_INITIALMODULUS2() As Boolean
        Get
            Return ProgramRow("PRTN_INITIALMODULUS2")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_INITIALMODULUS2") = Value
        End Set
    End Property

    Public Property PRTN_ELONGATIONATFORCE() As Boolean
        Get
            Return ProgramRow("PRTN_ELONGATIONATFORCE")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_ELONGATIONATFORCE") = Value
        End Set
    End Property

    Public Property PRTN_FORCEATELONGATION() As Boolean
        Get
            Return ProgramRow("PRTN_FORCEATELONGATION")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTN_FORCEATELONGATION") = Value
        End Set
    End Property

    ''' <summary>
    ''' ClassInit clears these flags. The presets turn on only FESPOTALLTESTS, FESPOTEACHBOBIN,
    ''' STROKEEACHBOBIN and HISTOGRAMEACHBOBIN.
    ''' </summary>
    Public Property PRTG_FEALLTESTS() As Boolean
        Get
            ' Not written by the presets. Among the FE graphs, the presets turn on only the two
            ' spot variants.
            Return ProgramRow("PRTG_FEALLTESTS")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_FEALLTESTS") = Value
        End Set
    End Property

    Public Property PRTG_FEALLTESTSAVG() As Boolean
        Get
            Return ProgramRow("PRTG_FEALLTESTSAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_FEALLTESTSAVG") = Value
        End Set
    End Property

    Public Property PRTG_FEEACHBOBIN() As Boolean
        Get
            Return ProgramRow("PRTG_FEEACHBOBIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_FEEACHBOBIN") = Value
        End Set
    End Property

    Public Property PRTG_FEEACHBOBINAVG() As Boolean
        Get
            Return ProgramRow("PRTG_FEEACHBOBINAVG")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_FEEACHBOBINAVG") = Value
        End Set
    End Property

    Public Property PRTG_FESPOTALLTESTS() As Boolean
        Get
            Return ProgramRow("PRTG_FESPOTALLTESTS")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_FESPOTALLTESTS") = Value
        End Set
    End Property

    Public Property PRTG_FESPOTEACHBOBIN() As Boolean
        Get
            Return ProgramRow("PRTG_FESPOTEACHBOBIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_FESPOTEACHBOBIN") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets enable PRTG_STROKEEACHBOBIN and PRTG_HISTOGRAMEACHBOBIN, but not this flag or
    ''' PRTG_HISTOGRAMALLTESTS.
    ''' </summary>
    Public Property PRTG_STROKEALLTESTS() As Boolean
        Get
            Return ProgramRow("PRTG_STROKEALLTESTS")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_STROKEALLTESTS") = Value
        End Set
    End Property

    Public Property PRTG_STROKEEACHBOBIN() As Boolean
        Get
            Return ProgramRow("PRTG_STROKEEACHBOBIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_STROKEEACHBOBIN") = Value
        End Set
    End Property

    Public Property PRTG_HISTOGRAMALLTESTS() As Boolean
        Get
            Return ProgramRow("PRTG_HISTOGRAMALLTESTS")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_HISTOGRAMALLTESTS") = Value
        End Set
    End Property

    Public Property PRTG_HISTOGRAMEACHBOBIN() As Boolean
        Get
            Return ProgramRow("PRTG_HISTOGRAMEACHBOBIN")
        End Get
        Set(ByVal Value As Boolean)
            ProgramRow("PRTG_HISTOGRAMEACHBOBIN") = Value
        End Set
    End Property

    ''' <summary>
    ''' No preset writes PROGRAM_NAME, so after ClassInit and a preset it stays "" until a caller
    ''' sets it.
    ''' </summary>
    Public Property PROGRAM_NAME() As String
        Get
            Return ProgramRow("PROGRAM_NAME")
        End Get
        Set(ByVal Value As String)
            ProgramRow("PROGRAM_NAME") = Value
        End Set
    End Property

    ''' <summary>
    ''' The presets fill this with one "#Machine name" entry per test, and each entry starts
    ''' with "#".
    ''' </summary>
    Public Property MACHINE_NAME() As String
        Get
            ' Returns the whole concatenated text, for example 130 characters after Set_YARN. This
            ' class gives no access to a single test's entry.
            Return ProgramRow("MACHINE_NAME")
        End Get
        Set(ByVal Value As String)
            ' Writing here replaces the whole list, so a caller that changes one test's entry must
            ' rebuild and write back the full string.
            ProgramRow("MACHINE_NAME") = Value
        End Set
    End Property

#Region "Methods"

    ''' <summary>
    ''' Resets every column except IDJOB to an empty string, zero or False, so each property can
    ''' be read afterwards without meeting DBNull. The presets overwrite only part of the
    ''' columns, so run this first when a preset should start from a clean row.
    ''' </summary>
    Public Sub ClassInit()

        ' With reads ProgramRow once. If it is Nothing, the first .Item throws
        ' NullReferenceException before any column changes. If a later column name is missing, the
        ' ArgumentException stops the method, and every column written before it keeps its new
        ' value.
        With ProgramRow
            ' New Date() is DateTime.MinValue, not the current time.
            .Item("JOBDATE") = New Date()
            ' Empty strings, not DBNull, so the String getters return "" after the reset.
            .Item("ARTICLE") = ""
            .Item("CUSTOMERNAME") = ""
            .Item("IDOPERATOR") = ""
            .Item("COMMENTS1") = ""
            .Item("COMMENTS2") = ""
            .Item("MEASUREMENTTYPE") = 0
            ' TESTNUM 0 here, together with MACHINE_NAME "" at the end, matches what the preset
            ' loop would build for zero tests.
            .Item("TESTNUM") = 0
            .Item("TESTWITHIN") = 0
            .Item("AUTOCHANGER") = False
            .Item("NOMINALCOUNT") = ""
            .Item("TWISTS") = 0
            .Item("TESTSPEED") = 0
            .Item("INITIALLENGTH") = 0
            .Item("PRETENSION") = ""
            .Item("CLAMPPRESSURE") = 0
            ' The DataRow converts the Integer 0 to the column's type. This matters because the
            ' getter reads TEMPERATURE back as a Double.
            .Item("TEMPERATURE") = 0
            .Item("HUMIDITY") = 0
            .Item("MATERIAL") = ""
            .Item("MATERIALTYPE") = ""
            .Item("PRINTCOPIES1") = 0
            .Item("PRINTCOPIES2") = 0
            ' An integer is written into a String property's column here. See PRINTLANGUAGE1
            ' for what the getter then returns.
            .Item("PRINTLANGUAGE1") = 0
            ' As with PRINTLANGUAGE1, an integer goes into a String property's column and reads
            ' back as "0".
            .Item("PRINTLANGUAGE2") = 0
            .Item("MCOUNTUNIT") = 0
            .Item("MTENACITYUNIT") = 0
            .Item("MPRETENSIONUNIT") = 0
            .Item("MFORCEUNIT") = 0
            .Item("MELONGATIONUNIT") = 0
            .Item("FECURVEAUTOSCALE") = False
            .Item("FECURVEFORCESCALE") = ""
            .Item("FECURVEELONGATIONSCALE") = ""
            ' The limits and analysis settings become empty text, not "0", so a reader that parses
            ' them must treat "" as unset.
            .Item("FORCELIMITMIN") = ""
            .Item("FORCELIMITMAX") = ""
            .Item("ELONGATIONLIMITMIN") = ""
            .Item("ELONGATIONLIMITMAX") = ""
            .Item("PARTIALWORKDONEF1") = ""
            .Item("PARTIALWORKDONEF2") = ""
            .Item("SECANTMODULUSE1") = ""
            .Item("SECANTMODULUSE2") = ""
            .Item("YOUNGMODULUS") = ""
            .Item("INITIALMODULUS1") = ""
            .Item("INITIALMODULUS2") = ""
            .Item("ELONGATIONATFORCE") = ""
            .Item("FORCEATELONGATION") = ""
            ' From here to PRTG_HISTOGRAMEACHBOBIN every flag is cleared. A preset run afterwards
            ' therefore leaves exactly its own listed flags True and every other flag False.
            .Item("DISPLAY_SHOWGROUPPEDBYBOBIN") = False
            .Item("DISPLAY_BTENACITYRKMMIN") = False
            .Item("DISPLAY_BTENACITYRKMAVG") = False
            .Item("DISPLAY_BTENACITYRKMMAX") = False
            .Item("DISPLAY_BTENACITYMIN") = False
            .Item("DISPLAY_BTENACITYAVG") = False
            .Item("DISPLAY_BTENACITYMAX") = False
            .Item("DISPLAY_BFORCEMIN") = False
            .Item("DISPLAY_BFORCEAVG") = False
            .Item("DISPLAY_BFORCEMAX") = False
            .Item("DISPLAY_BELONGATIONMIN") = False
            .Item("DISPLAY_BELONGATIONAVG") = False
            .Item("DISPLAY_BELONGATIONMAX") = False
            .Item("DISPLAY_BWORKDONEMIN") = False
            .Item("DISPLAY_BWORKDONEAVG") = False
            .Item("DISPLAY_BWORKDONEMAX") = False
            .Item("DISPLAY_BTIMEMIN") = False
            .Item("DISPLAY_BTIMEAVG") = False
            .Item("DISPLAY_BTIMEMAX") = False
            .Item("DISPLAY_STATISTICALBLOCKMIN") = False
            .Item("DISPLAY_STATISTICALBLOCKAVG") = False
            .Item("DISPLAY_STATISTICALBLOCKMAX") = False
            .Item("DISPLAY_STATISTICALBLOCKCV") = False
            .Item("DISPLAY_STATISTICALBLOCKQ95") = False
            .Item("DISPLAY_STATISTICALBLOCKQ99") = False
            .Item("DISPLAY_LIMITVALUESFORCE") = False
            .Item("DISPLAY_LIMITVALUESELONGATION") = False
            .Item("DISPLAY_PARTIALWORKDONEFORCE") = False
            .Item("DISPLAY_PARTIALWORKDONEELONGATION") = False
            .Item("DISPLAY_SECANTMODULUSFORCE") = False
            .Item("DISPLAY_SECANTMODULUSELONGATION") = False
            .Item("DISPLAY_YOUNGMODULUS") = False
            .Item("DISPLAY_INITIALMODULUS1") = False
            .Item("DISPLAY_INITIALMODULUS2") = False
            .Item("DISPLAY_ELONGATIONATFORCE") = False
            .Item("DISPLAY_FORCEATELONGATION") = False
            .Item("PRTN_PRINTGROUPPEDBYBOBIN") = False
            .Item("PRTN_PRINTSINGLE") = False
            .Item("PRTN_BTENACITYRKM") = False
            .Item("PRTN_BTENACITY") = False
            .Item("PRTN_BFORCE") = False
            .Item("PRTN_BELONGATION") = False
            .Item("PRTN_BWORKDONE") = False
            .Item("PRTN_BPartialWorkDone") = False
            .Item("PRTN_SECANTMODULUS") = False
            .Item("PRTN_INITIALMODULUS1") = False
            .Item("PRTN_INITIALMODULUS2") = False
            .Item("PRTN_ELONGATIONATFORCE") = False
            .Item("PRTN_FORCEATELONGATION") = False
            .Item("PRTG_FEALLTESTS") = False
            .Item("PRTG_FEALLTESTSAVG") = False
            .Item("PRTG_FEEACHBOBIN") = False
            .Item("PRTG_FEEACHBOBINAVG") = False
            .Item("PRTG_FESPOTALLTESTS") = False
            .Item("PRTG_FESPOTEACHBOBIN") = False
            .Item("PRTG_STROKEALLTESTS") = False
            .Item("PRTG_STROKEEACHBOBIN") = False
            .Item("PRTG_HISTOGRAMALLTESTS") = False
            .Item("PRTG_HISTOGRAMEACHBOBIN") = False
            .Item("PROGRAM_NAME") = ""
            ' Empty, which agrees with the TESTNUM 0 written above.
            .Item("MACHINE_NAME") = ""
        End With


    End Sub

    ''' <summary>
    ''' Yarn preset: type 0, 10 tests, TESTWITHIN 100, autochanger on, count "60", speed 5000,
    ''' length 500 and pretension "0,5". It writes only the columns listed. The job details
    ''' (date, article, customer, operator, comments), MATERIAL, MATERIALTYPE, TEMPERATURE,
    ''' HUMIDITY, the limits and any flag not named here keep their current values.
    ''' </summary>
    Public Sub Set_YARN()
        ' Works the same way as in ClassInit: if a column name fails partway through, the earlier
        ' preset values stay written and MACHINE_NAME is not rebuilt.
        With ProgramRow
            ' Nothing below depends on the order of these writes, except that TESTNUM comes before
            ' the loop that reads it back.
            .Item("MEASUREMENTTYPE") = 0
            .Item("TESTNUM") = 10
            ' Yarn is the only preset with a TESTWITHIN above 1.
            .Item("TESTWITHIN") = 100
            .Item("AUTOCHANGER") = True
            .Item("NOMINALCOUNT") = "60"
            .Item("TWISTS") = 1
            .Item("TESTSPEED") = 5000
            .Item("INITIALLENGTH") = 500
            .Item("PRETENSION") = "0,5"
            .Item("CLAMPPRESSURE") = 100
            .Item("FECURVEAUTOSCALE") = True
            ' Integers go into both language columns, and the String properties read them back as
            ' "2" and "9".
            .Item("PRINTLANGUAGE1") = 2
            .Item("PRINTLANGUAGE2") = 9
            .Item("PRINTCOPIES1") = 1
            .Item("PRINTCOPIES2") = 0
            .Item("MELONGATIONUNIT") = 0
            .Item("MFORCEUNIT") = 0
            .Item("MPRETENSIONUNIT") = 0
            .Item("MCOUNTUNIT") = 4
            .Item("MTENACITYUNIT") = 2
            ' From here on the preset only switches flags on and never writes False, so a flag
            ' left True by earlier use survives it.
            .Item("DISPLAY_SHOWGROUPPEDBYBOBIN") = True
            .Item("DISPLAY_BTENACITYRKMMIN") = True
            .Item("DISPLAY_BTENACITYRKMAVG") = True
            .Item("DISPLAY_BTENACITYRKMMAX") = True
            .Item("DISPLAY_BTENACITYAVG") = True
            .Item("DISPLAY_BFORCEAVG") = True
            .Item("DISPLAY_BELONGATIONAVG") = True
            .Item("DISPLAY_BWORKDONEAVG") = True
            .Item("DISPLAY_STATISTICALBLOCKMIN") = True
            .Item("DISPLAY_STATISTICALBLOCKAVG") = True
            .Item("DISPLAY_STATISTICALBLOCKMAX") = True
            .Item("DISPLAY_STATISTICALBLOCKCV") = True
            .Item("DISPLAY_STATISTICALBLOCKQ95") = True
            .Item("PRTN_PRINTGROUPPEDBYBOBIN") = True
            .Item("PRTN_BTENACITYRKM") = True
            .Item("PRTN_BFORCE") = True
            .Item("PRTN_BELONGATION") = True
            .Item("PRTN_BWORKDONE") = True
            .Item("PRTN_BPartialWorkDone") = True
            .Item("PRTN_SECANTMODULUS") = True
            .Item("PRTG_FESPOTALLTESTS") = True
            .Item("PRTG_FESPOTEACHBOBIN") = True
            .Item("PRTG_STROKEEACHBOBIN") = True
            .Item("PRTG_HISTOGRAMEACHBOBIN") = True
            ' TESTNUM must already be written above, because the loop bound reads it back from
            ' the row once, when the loop starts. With TESTNUM 10 the result is ten
            ' 13-character entries, 130 characters in all. Splitting it on "#" gives an empty
            ' first element followed by one "Machine name" per test. A TESTNUM of 0 or less
            ' leaves it empty.
            Dim s As String = ""
            ' The row's Object value is converted to Integer for the loop bound, so a stored 10.5
            ' would round half to even and give 10 passes.
            For i As Integer = 1 To .Item("TESTNUM")
                ' After three passes s holds the entry three times, 39 characters. Each pass
                ' builds a new string, which costs little at these counts.
                s &= "#Machine name"
            Next
            ' Replaces the column's previous text instead of appending, so running a preset twice
            ' still gives TESTNUM entries, not twice as many.
            .Item("MACHINE_NAME") = s
        End With
    End Sub

    ''' <summary>
    ''' Lea preset: type 1, 20 tests, TESTWITHIN 1, autochanger off, count "100", speed 500,
    ''' length 686, pretension "0,5" and MFORCEUNIT 1. Otherwise it writes the same columns and
    ''' values as Set_YARN, and everything it does not write keeps its current value.
    ''' </summary>
    Public Sub Set_LEA()
        With ProgramRow
            .Item("MEASUREMENTTYPE") = 1
            .Item("TESTNUM") = 20
            ' TESTWITHIN 1 goes with AUTOCHANGER off here, where Set_YARN uses 100 with it on.
            .Item("TESTWITHIN") = 1
            .Item("AUTOCHANGER") = False
            .Item("NOMINALCOUNT") = "100"
            .Item("TWISTS") = 1
            .Item("TESTSPEED") = 500
            ' 686 is the lea length, against 500 for yarn and 200 for fabric.
            .Item("INITIALLENGTH") = 686
            .Item("PRETENSION") = "0,5"
            .Item("CLAMPPRESSURE") = 100
            .Item("FECURVEAUTOSCALE") = True
            .Item("PRINTLANGUAGE1") = 2
            .Item("PRINTLANGUAGE2") = 9
            .Item("PRINTCOPIES1") = 1
            .Item("PRINTCOPIES2") = 0
            .Item("MELONGATIONUNIT") = 0
            .Item("MFORCEUNIT") = 1
            .Item("MPRETENSIONUNIT") = 0
            .Item("MCOUNTUNIT") = 4
            .Item("MTENACITYUNIT") = 2
            .Item("DISPLAY_SHOWGROUPPEDBYBOBIN") = True
            .Item("DISPLAY_BTENACITYRKMMIN") = True
            .Item("DISPLAY_BTENACITYRKMAVG") = True
            .Item("DISPLAY_BTENACITYRKMMAX") = True
            .Item("DISPLAY_BTENACITYAVG") = True
            .Item("DISPLAY_BFORCEAVG") = True
            .Item("DISPLAY_BELONGATIONAVG") = True
            .Item("DISPLAY_BWORKDONEAVG") = True
            .Item("DISPLAY_STATISTICALBLOCKMIN") = True
            .Item("DISPLAY_STATISTICALBLOCKAVG") = True
            .Item("DISPLAY_STATISTICALBLOCKMAX") = True
            .Item("DISPLAY_STATISTICALBLOCKCV") = True
            .Item("DISPLAY_STATISTICALBLOCKQ95") = True
            .Item("PRTN_PRINTGROUPPEDBYBOBIN") = True
            .Item("PRTN_BTENACITYRKM") = True
            .Item("PRTN_BFORCE") = True
            .Item("PRTN_BELONGATION") = True
            .Item("PRTN_BWORKDONE") = True
            .Item("PRTN_BPartialWorkDone") = True
            .Item("PRTN_SECANTMODULUS") = True
            .Item("PRTG_FESPOTALLTESTS") = True
            .Item("PRTG_FESPOTEACHBOBIN") = True
            .Item("PRTG_STROKEEACHBOBIN") = True
            .Item("PRTG_HISTOGRAMEACHBOBIN") = True
            ' With TESTNUM 20 this builds twenty 13-character entries, 260 characters in all.
            Dim s As String = ""
            ' Same loop as in Set_YARN. A change to the entry text has to be made in all three
            ' presets to keep MACHINE_NAME alike.
            For i As Integer = 1 To .Item("TESTNUM")
                s &= "#Machine name"
            Next
            ' Overwrites any entries left by an earlier preset, for example the ten from Set_YARN
            ' become twenty.
            .Item("MACHINE_NAME") = s
        End With
    End Sub

    ''' <summary>
    ''' Fabric preset: type 2, 10 tests, TESTWITHIN 1, autochanger off, count "100", speed 500,
    ''' length 200, pretension "2,0" and MFORCEUNIT 1. Otherwise it writes the same columns and
    ''' values as Set_YARN, and everything it does not write keeps its current value.
    ''' </summary>
    Public Sub Set_FABRIC()
        With ProgramRow
            .Item("MEASUREMENTTYPE") = 2
            ' Fabric shares the count of 10 with yarn, so its MACHINE_NAME is the same length as
            ' after Set_YARN.
            .Item("TESTNUM") = 10
            .Item("TESTWITHIN") = 1
            .Item("AUTOCHANGER") = False
            .Item("NOMINALCOUNT") = "100"
            .Item("TWISTS") = 1
            .Item("TESTSPEED") = 500
            ' 200 is the shortest of the three preset lengths.
            .Item("INITIALLENGTH") = 200
            ' A comma decimal mark like the other presets, so the same culture rule applies
            ' when this is read as a number.
            .Item("PRETENSION") = "2,0"
            .Item("CLAMPPRESSURE") = 100
            .Item("FECURVEAUTOSCALE") = True
            .Item("PRINTLANGUAGE1") = 2
            .Item("PRINTLANGUAGE2") = 9
            .Item("PRINTCOPIES1") = 1
            .Item("PRINTCOPIES2") = 0
            .Item("MELONGATIONUNIT") = 0
            .Item("MFORCEUNIT") = 1
            .Item("MPRETENSIONUNIT") = 0
            .Item("MCOUNTUNIT") = 4
            .Item("MTENACITYUNIT") = 2
            .Item("DISPLAY_SHOWGROUPPEDBYBOBIN") = True
            .Item("DISPLAY_BTENACITYRKMMIN") = True
            .Item("DISPLAY_BTENACITYRKMAVG") = True
            .Item("DISPLAY_BTENACITYRKMMAX") = True
            .Item("DISPLAY_BTENACITYAVG") = True
            .Item("DISPLAY_BFORCEAVG") = True
            .Item("DISPLAY_BELONGATIONAVG") = True
            .Item("DISPLAY_BWORKDONEAVG") = True
            .Item("DISPLAY_STATISTICALBLOCKMIN") = True
            .Item("DISPLAY_STATISTICALBLOCKAVG") = True
            .Item("DISPLAY_STATISTICALBLOCKMAX") = True
            .Item("DISPLAY_STATISTICALBLOCKCV") = True
            .Item("DISPLAY_STATISTICALBLOCKQ95") = True
            .Item("PRTN_PRINTGROUPPEDBYBOBIN") = True
            .Item("PRTN_BTENACITYRKM") = True
            .Item("PRTN_BFORCE") = True
            .Item("PRTN_BELONGATION") = True
            .Item("PRTN_BWORKDONE") = True
            .Item("PRTN_BPartialWorkDone") = True
            .Item("PRTN_SECANTMODULUS") = True
            .Item("PRTG_FESPOTALLTESTS") = True
            .Item("PRTG_FESPOTEACHBOBIN") = True
            .Item("PRTG_STROKEEACHBOBIN") = True
            .Item("PRTG_HISTOGRAMEACHBOBIN") = True
            ' With TESTNUM 10 this builds ten 13-character entries, 130 characters in all.
            Dim s As String = ""
            ' The bound is read back from the row after TESTNUM 10 was written above, so a
            ' caller's earlier TESTNUM has no effect here.
            For i As Integer = 1 To .Item("TESTNUM")
                s &= "#Machine name"
            Next
            ' Like the other presets, this replaces MACHINE_NAME as a whole and does not append to
            ' it.
            .Item("MACHINE_NAME") = s
        End With
    End Sub

#End Region




End Class
