Partial Public Class dsProg
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PROGRAMRow
        Inherits Global.System.Data.DataRow
        
        Private tablePROGRAM As PROGRAMDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForceAtElongation() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ForceAtElongationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ForceAtElongation' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ForceAtElongationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_ShowGrouppedByBobin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_ShowGrouppedByBobinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_ShowGrouppedByBobin' nella tabella 'PROGRAM' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_ShowGrouppedByBobinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTenacityRKMmin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTenacityRKMminColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTenacityRKMmin' nella tabella 'PROGRAM' è DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTenacityRKMminColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTenacityRKMavg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTenacityRKMavgColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTenacityRKMavg' nella tabella 'PROGRAM' è DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTenacityRKMavgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTenacityRKMmax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTenacityRKMmaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTenacityRKMmax' nella tabella 'PROGRAM' è DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTenacityRKMmaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTenacityMin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTenacityMinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTenacityMin' nella tabella 'PROGRAM' è DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTenacityMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTenacityAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTenacityAvgColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTenacityAvg' nella tabella 'PROGRAM' è DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTenacityAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTenacityMax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTenacityMaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTenacityMax' nella tabella 'PROGRAM' è DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTenacityMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BForceMin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BForceMinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BForceMin' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BForceMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BForceAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BForceAvgColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BForceAvg' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BForceAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BForceMax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BForceMaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BForceMax' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BForceMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BElongationMin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BElongationMinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BElongationMin' nella tabella 'PROGRAM' è DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BElongationMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BElongationAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BElongationAvgColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BElongationAvg' nella tabella 'PROGRAM' è DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BElongationAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BElongationMax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BElongationMaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BElongationMax' nella tabella 'PROGRAM' è DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BElongationMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BWorkDoneMin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BWorkDoneMinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BWorkDoneMin' nella tabella 'PROGRAM' è DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BWorkDoneMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BWorkDoneAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BWorkDoneAvgColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BWorkDoneAvg' nella tabella 'PROGRAM' è DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BWorkDoneAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BWorkDoneMax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BWorkDoneMaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BWorkDoneMax' nella tabella 'PROGRAM' è DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BWorkDoneMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTimeMin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTimeMinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTimeMin' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTimeMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTimeAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTimeAvgColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTimeAvg' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTimeAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_BTimeMax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_BTimeMaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_BTimeMax' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_BTimeMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_StatisticalBlockMin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_StatisticalBlockMinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_StatisticalBlockMin' nella tabella 'PROGRAM' è "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_StatisticalBlockMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_StatisticalBlockAvg() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_StatisticalBlockAvgColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_StatisticalBlockAvg' nella tabella 'PROGRAM' è "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_StatisticalBlockAvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_StatisticalBlockMax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_StatisticalBlockMaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_StatisticalBlockMax' nella tabella 'PROGRAM' è "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_StatisticalBlockMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_StatisticalBlockCV() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_StatisticalBlockCVColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_StatisticalBlockCV' nella tabella 'PROGRAM' è DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_StatisticalBlockCVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_StatisticalBlockQ95() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_StatisticalBlockQ95Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_StatisticalBlockQ95' nella tabella 'PROGRAM' è D"& _
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_StatisticalBlockQ95Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_StatisticalBlockQ99() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_StatisticalBlockQ99Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_StatisticalBlockQ99' nella tabella 'PROGRAM' è D"& _
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_StatisticalBlockQ99Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_LimitValuesForce() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_LimitValuesForceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_LimitValuesForce' nella tabella 'PROGRAM' è DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_LimitValuesForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_LimitValuesElongation() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_LimitValuesElongationColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_LimitValuesElongation' nella tabella 'PROGRAM' è "& _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_LimitValuesElongationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_PartialWorkDoneForce() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_PartialWorkDoneForceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_PartialWorkDoneForce' nella tabella 'PROGRAM' è D"& _
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_PartialWorkDoneForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_PartialWorkDoneElongation() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_PartialWorkDoneElongationColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_PartialWorkDoneElongation' nella tabella 'PROGRAM'"& _
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_PartialWorkDoneElongationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_SecantModulusForce() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_SecantModulusForceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_SecantModulusForce' nella tabella 'PROGRAM' è DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_SecantModulusForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_SecantModulusElongation() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_SecantModulusElongationColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_SecantModulusElongation' nella tabella 'PROGRAM' "& _
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_SecantModulusElongationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_YoungModulus() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_YoungModulusColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_YoungModulus' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_YoungModulusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_InitialModulus1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_InitialModulus1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_InitialModulus1' nella tabella 'PROGRAM' è DBNul"& _
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_InitialModulus1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_InitialModulus2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_InitialModulus2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_InitialModulus2' nella tabella 'PROGRAM' è DBNul"& _
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_InitialModulus2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_ElongationAtForce() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_ElongationAtForceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_ElongationAtForce' nella tabella 'PROGRAM' è DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_ElongationAtForceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Display_ForceAtElongation() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Display_ForceAtElongationColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Display_ForceAtElongation' nella tabella 'PROGRAM' è DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Display_ForceAtElongationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_PrintGrouppedByBobin() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_PrintGrouppedByBobinColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrtN_PrintGrouppedByBobin' nella tabella 'PROGRAM' è DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_PrintGrouppedByBobinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_PrintSingle() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_PrintSingleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrtN_PrintSingle' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_PrintSingleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrtN_BTenacityRKM() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrtN_BTenacityRKMColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrtN_BTenacityRKM' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrtN_BTenacityRKMColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
