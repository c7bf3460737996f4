Partial Public Class dsProg
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub PROGRAMRowChangeEventHandler(ByVal sender As Object, ByVal e As PROGRAMRowChangeEvent)
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class PROGRAMRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_FEeachBobinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_FEeachBobinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_FEeachBobinNull()
            Me(Me.tablePROGRAM.PrtG_FEeachBobinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_FEeachBobinAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_FEeachBobinAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_FEeachBobinAvgNull()
            Me(Me.tablePROGRAM.PrtG_FEeachBobinAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_FEspotAllTestsNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_FEspotAllTestsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_FEspotAllTestsNull()
            Me(Me.tablePROGRAM.PrtG_FEspotAllTestsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_FEspotEachBobinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_FEspotEachBobinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_FEspotEachBobinNull()
            Me(Me.tablePROGRAM.PrtG_FEspotEachBobinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_StrokeAllTestsNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_StrokeAllTestsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_StrokeAllTestsNull()
            Me(Me.tablePROGRAM.PrtG_StrokeAllTestsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_StrokeEachBobinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_StrokeEachBobinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_StrokeEachBobinNull()
            Me(Me.tablePROGRAM.PrtG_StrokeEachBobinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_HistogramAllTestsNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_HistogramAllTestsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_HistogramAllTestsNull()
            Me(Me.tablePROGRAM.PrtG_HistogramAllTestsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_HistogramEachBobinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_HistogramEachBobinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_HistogramEachBobinNull()
            Me(Me.tablePROGRAM.PrtG_HistogramEachBobinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProgram_NameNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Program_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProgram_NameNull()
            Me(Me.tablePROGRAM.Program_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NameNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Machine_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NameNull()
            Me(Me.tablePROGRAM.Machine_NameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PROGRAMRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As PROGRAMRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As PROGRAMRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As PROGRAMRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
