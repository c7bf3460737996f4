' Gives typed, per-column access to one row of the PROGRAM table inside the dsProg DataSet. Each
' Boolean or String property reads its cell through the row's indexer, using a column object taken
' from tablePROGRAM. The getter casts the cell to the declared type and turns a failed cast on a
' DBNull cell into a StrongTypingException, while the setter writes straight back through the same
' indexer. The Is...Null and Set...Null pairs cover further columns: the first asks
' DataRow.IsNull, and the second stores Convert.DBNull, so a caller can clear a cell and later
' detect that it is empty. No member here caches a value; every read and write goes through the
' underlying DataRow.
Imports System
Imports System.Data

Partial Public Class dsProg
    Inherits DataSet
    
    Partial Public Class PROGRAMRow
        Inherits DataRow
        
        ''' <summary>
        ''' Exposes the PrtN_BTenacity cell as a Boolean. DebuggerNonUserCode makes the debugger
        ''' treat the accessor as non-user code, so stepping passes over it and breaks land in the
        ''' caller. The getter has no null check of its own: a cell still holding DBNull is only
        ''' discovered when the cast fails, so a caller that may meet an empty cell should test it
        ''' first with IsNull on the same column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_BTenacity() As Boolean
            Get
                Try 
                    ' Me(column) goes through DataRow's indexer, which returns the stored value as
                    ' Object; CType then converts it, and for a DBNull cell the Visual Basic
                    ' Boolean conversion raises InvalidCastException rather than returning False.
                    Return CType(Me(Me.tablePROGRAM.PrtN_BTenacityColumn),Boolean)
                Catch e As InvalidCastException
                    ' Wraps the cast failure so callers see a StrongTypingException naming the
                    ' column and table, with the InvalidCastException kept as the inner exception;
                    ' the message always says the value is DBNull, whatever made the cast fail.
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_BTenacity' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                ' The indexer write validates the value against the column definition and raises
                ' the table's column-change events; on an Unchanged row, the first successful
                ' write moves RowState to Modified, which is how GetChanges and data adapters find
                ' rows to save.
                Me(Me.tablePROGRAM.PrtN_BTenacityColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same read/write pattern, for PrtN_BForce. Worked example: on a new row where this cell
        ''' was never assigned and the column has no default value, the cell holds DBNull, so
        ''' reading PrtN_BForce throws StrongTypingException; after PrtN_BForce = True, the same
        ''' read returns True.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_BForce() As Boolean
            Get
                Try 
                    ' A stored False comes back as False without error; only DBNull, or some other
                    ' value the Boolean conversion rejects, reaches the Catch.
                    Return CType(Me(Me.tablePROGRAM.PrtN_BForceColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_BForce' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning False stores a real value, which differs from clearing the cell:
                ' afterwards DataRow.IsNull on this column is False, so False and not-set stay
                ' distinguishable.
                Me(Me.tablePROGRAM.PrtN_BForceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading needs an accessible row: on a row in Deleted state the indexer itself throws
        ''' before CType runs, and because that exception is not an InvalidCastException it passes
        ''' through unwrapped.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_BElongation() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_BElongationColumn),Boolean)
                Catch e As InvalidCastException
                    ' The column name is spelled inside this literal, so renaming the column or
                    ' property means editing the message text as well, or it will keep naming the
                    ' old column.
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_BElongation' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                ' No RowState check happens here; a write to a Deleted row is rejected by DataRow
                ' itself with an exception.
                Me(Me.tablePROGRAM.PrtN_BElongationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_BWorkDone() As Boolean
            Get
                Try 
                    ' Every call re-reads the cell, so the result reflects any write made since,
                    ' including one made through the untyped indexer with the same column.
                    Return CType(Me(Me.tablePROGRAM.PrtN_BWorkDoneColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_BWorkDone' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                ' Between BeginEdit and EndEdit this write goes into the proposed version; the
                ' getter in the same edit still sees it, because the indexer reads the default
                ' version, which is the proposed one while editing.
                Me(Me.tablePROGRAM.PrtN_BWorkDoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of PrtN_BWorkDone: neither setter touches the other column, so keeping the
        ''' two flags consistent is left to callers.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_BPartialWorkDone() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_BPartialWorkDoneColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_BPartialWorkDone' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_BPartialWorkDoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Typed Boolean like the neighbouring flags, and handled exactly like them by the getter
        ''' and setter.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_SecantModulus() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_SecantModulusColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_SecantModulus' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_SecantModulusColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A separate column from PrtN_InitialModulus2; the two share only the access pattern, and
        ''' setting one leaves the other as it was.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_InitialModulus1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_InitialModulus1Column),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_InitialModulus1' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_InitialModulus1Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_InitialModulus2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_InitialModulus2Column),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_InitialModulus2' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_InitialModulus2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reads PrtN_ElongationAtForceColumn, while PrtN_ForceAtElongation below reads a different
        ''' column, so swapping the two names in a caller changes which flag is read or written.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_ElongationAtForce() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_ElongationAtForceColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_ElongationAtForce' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_ElongationAtForceColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_ForceAtElongation() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_ForceAtElongationColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtN_ForceAtElongation' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_ForceAtElongationColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Begins the PrtG_ properties, which follow the same Boolean accessor pattern as the PrtN_
        ''' ones; only the column object and the message text differ.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_FEallTests() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_FEallTestsColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_FEallTests' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_FEallTestsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' PrtG_FEallTestsAvg is its own column, not derived from PrtG_FEallTests; setting one
        ''' leaves the other untouched, including when it holds DBNull.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_FEallTestsAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_FEallTestsAvgColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_FEallTestsAvg' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_FEallTestsAvgColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_FEeachBobin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_FEeachBobinColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_FEeachBobin' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_FEeachBobinColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_FEeachBobinAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_FEeachBobinAvgColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_FEeachBobinAvg' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_FEeachBobinAvgColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_FEspotAllTests() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_FEspotAllTestsColumn),Boolean)
                Catch e As InvalidCastException
                    ' The & _ continuation only splits the literal across source lines; the joined
                    ' text has the same form as the single-line messages, so the split inside the
                    ' word has no effect.
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_FEspotAllTests' nella tabella 'PROGRAM' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_FEspotAllTestsColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_FEspotEachBobin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_FEspotEachBobinColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_FEspotEachBobin' nella tabella 'PROGRAM' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_FEspotEachBobinColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_StrokeAllTests() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_StrokeAllTestsColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_StrokeAllTests' nella tabella 'PROGRAM' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_StrokeAllTestsColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_StrokeEachBobin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_StrokeEachBobinColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_StrokeEachBobin' nella tabella 'PROGRAM' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_StrokeEachBobinColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_HistogramAllTests() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_HistogramAllTestsColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_HistogramAllTests' nella tabella 'PROGRAM' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                ' Like every setter here, it does not compare with the current value, so rewriting
                ' the same value still goes through the indexer and its change handling.
                Me(Me.tablePROGRAM.PrtG_HistogramAllTestsColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtG_HistogramEachBobin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtG_HistogramEachBobinColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'PrtG_HistogramEachBobin' nella tabella 'PROGRAM' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtG_HistogramEachBobinColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor: a cell holding an empty string reads back as an empty string without
        ''' error, and only a DBNull cell fails the CType to String and becomes a
        ''' StrongTypingException.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Program_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Program_NameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'Program_Name' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                ' The text is stored as given; if the column has a MaxLength, the DataRow write
                ' enforces it and throws on longer text.
                Me(Me.tablePROGRAM.Program_NameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_Name() As String
            Get
                Try 
                    ' Same DBNull rule as Program_Name: an empty Machine_Name cell must be checked
                    ' with IsNull on the column before reading, or the read throws.
                    Return CType(Me(Me.tablePROGRAM.Machine_NameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Il valore della colonna 'Machine_Name' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Machine_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns True when the JobDate cell holds DBNull. DataRow.IsNull looks at the default
        ''' version of the cell, so inside an edit it reports the proposed value. Use it as the
        ''' guard before any typed read of this column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJobDateNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.JobDateColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJobDateNull()
            ' Convert.DBNull is DBNull.Value. Storing it counts as a change like any other write,
            ' and it throws NoNullAllowedException if the column disallows nulls. Worked example:
            ' SetJobDateNull() followed by IsJobDateNull() returns True; writing any real value
            ' afterwards makes it False again.
            Me(Me.tablePROGRAM.JobDateColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsArticleNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.ArticleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetArticleNull()
            ' Clears Article only; no other cell changes, so a row can have an empty Article while
            ' CustomerName keeps its value.
            Me(Me.tablePROGRAM.ArticleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomerNameNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.CustomerNameColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomerNameNull()
            Me(Me.tablePROGRAM.CustomerNameColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdOperatorNull() As Boolean
            ' Only DBNull counts as null: a cell holding 0 or an empty string makes this return
            ' False.
            Return Me.IsNull(Me.tablePROGRAM.IdOperatorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdOperatorNull()
            Me(Me.tablePROGRAM.IdOperatorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComments1Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Comments1Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComments1Null()
            ' Comments1 and Comments2 are cleared separately; clearing one leaves the other's text
            ' in place.
            Me(Me.tablePROGRAM.Comments1Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComments2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Comments2Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComments2Null()
            Me(Me.tablePROGRAM.Comments2Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMeasurementTypeNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.MeasurementTypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMeasurementTypeNull()
            Me(Me.tablePROGRAM.MeasurementTypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTestNumNull() As Boolean
            ' This check is the way to tell no-number-stored from a stored 0, because a zero in
            ' the cell is a real value and IsNull reports False for it.
            Return Me.IsNull(Me.tablePROGRAM.TestNumColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTestNumNull()
            Me(Me.tablePROGRAM.TestNumColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTestWithinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.TestWithinColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTestWithinNull()
            ' Clearing TestWithin has no effect on TestNum; each column keeps its own null state.
            Me(Me.tablePROGRAM.TestWithinColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAutoChangerNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.AutoChangerColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAutoChangerNull()
            ' After this call IsAutoChangerNull returns True until some value is written to the
            ' column again.
            Me(Me.tablePROGRAM.AutoChangerColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNominalCountNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.NominalCountColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNominalCountNull()
            Me(Me.tablePROGRAM.NominalCountColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTwistsNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.TwistsColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTwistsNull()
            Me(Me.tablePROGRAM.TwistsColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTestSpeedNull() As Boolean
            ' Checks the TestSpeed column alone; a row can have a test speed stored while
            ' InitialLength, PreTension or ClampPressure are still DBNull, so each needs its own
            ' check.
            Return Me.IsNull(Me.tablePROGRAM.TestSpeedColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTestSpeedNull()
            Me(Me.tablePROGRAM.TestSpeedColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInitialLengthNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.InitialLengthColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInitialLengthNull()
            Me(Me.tablePROGRAM.InitialLengthColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPreTensionNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PreTensionColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPreTensionNull()
            ' Puts PreTension back to the empty state, the same state it has when a new row was
            ' never given a value and the column has no default.
            Me(Me.tablePROGRAM.PreTensionColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClampPressureNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.ClampPressureColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClampPressureNull()
            Me(Me.tablePROGRAM.ClampPressureColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTemperatureNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.TemperatureColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTemperatureNull()
            Me(Me.tablePROGRAM.TemperatureColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHumidityNull() As Boolean
            ' Temperature and Humidity are checked independently; True from one says nothing about
            ' the other.
            Return Me.IsNull(Me.tablePROGRAM.HumidityColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHumidityNull()
            Me(Me.tablePROGRAM.HumidityColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMaterialNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.MaterialColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMaterialNull()
            Me(Me.tablePROGRAM.MaterialColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMaterialTypeNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.MaterialTypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMaterialTypeNull()
            ' Clears MaterialType without touching Material, so the two can be emptied in either
            ' order or one at a time.
            Me(Me.tablePROGRAM.MaterialTypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintCopies1Null() As Boolean
            ' One of four printing columns, PrintCopies1, PrintCopies2, PrintLanguage1 and
            ' PrintLanguage2, each with its own check and clear; clearing a copy count leaves the
            ' matching language as it was.
            Return Me.IsNull(Me.tablePROGRAM.PrintCopies1Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintCopies1Null()
            Me(Me.tablePROGRAM.PrintCopies1Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintCopies2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrintCopies2Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintCopies2Null()
            Me(Me.tablePROGRAM.PrintCopies2Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintLanguage1Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrintLanguage1Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintLanguage1Null()
            Me(Me.tablePROGRAM.PrintLanguage1Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintLanguage2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrintLanguage2Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintLanguage2Null()
            Me(Me.tablePROGRAM.PrintLanguage2Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmCountUnitNull() As Boolean
            ' The m prefix is part of the column name and appears as it stands in both the check
            ' and the clear method names.
            Return Me.IsNull(Me.tablePROGRAM.mCountUnitColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmCountUnitNull()
            Me(Me.tablePROGRAM.mCountUnitColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmTenacityUnitNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.mTenacityUnitColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmTenacityUnitNull()
            Me(Me.tablePROGRAM.mTenacityUnitColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmPreTensionUnitNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.mPreTensionUnitColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmPreTensionUnitNull()
            Me(Me.tablePROGRAM.mPreTensionUnitColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmForceUnitNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.mForceUnitColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmForceUnitNull()
            ' Clearing mForceUnit does not touch mPreTensionUnit or mElongationUnit; each unit
            ' column keeps its own value.
            Me(Me.tablePROGRAM.mForceUnitColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmElongationUnitNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.mElongationUnitColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmElongationUnitNull()
            Me(Me.tablePROGRAM.mElongationUnitColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFEcurveAutoScaleNull() As Boolean
            ' Separate from FEcurveForceScale and FEcurveElongationScale: clearing the auto-scale
            ' cell leaves both scale values in place, and clearing a scale leaves the auto-scale
            ' cell in place.
            Return Me.IsNull(Me.tablePROGRAM.FEcurveAutoScaleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFEcurveAutoScaleNull()
            Me(Me.tablePROGRAM.FEcurveAutoScaleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFEcurveForceScaleNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.FEcurveForceScaleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFEcurveForceScaleNull()
            Me(Me.tablePROGRAM.FEcurveForceScaleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFEcurveElongationScaleNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.FEcurveElongationScaleColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFEcurveElongationScaleNull()
            Me(Me.tablePROGRAM.FEcurveElongationScaleColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForceLimitMinNull() As Boolean
            ' Returns True while the ForceLimitMin cell holds DBNull, for example on a new row
            ' where it was never set and the column has no default value.
            Return Me.IsNull(Me.tablePROGRAM.ForceLimitMinColumn)
        End Function
        
    End Class
    
End Class
