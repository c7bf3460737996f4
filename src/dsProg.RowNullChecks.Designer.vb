Option Strict Off
Option Explicit On

Partial Public Class dsProg
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PROGRAMRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForceLimitMinNull()
            Me(Me.tablePROGRAM.ForceLimitMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForceLimitMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.ForceLimitMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForceLimitMaxNull()
            Me(Me.tablePROGRAM.ForceLimitMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsElongationLimitMinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.ElongationLimitMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetElongationLimitMinNull()
            Me(Me.tablePROGRAM.ElongationLimitMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsElongationLimitMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.ElongationLimitMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetElongationLimitMaxNull()
            Me(Me.tablePROGRAM.ElongationLimitMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPartialWorkDoneF1Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PartialWorkDoneF1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPartialWorkDoneF1Null()
            Me(Me.tablePROGRAM.PartialWorkDoneF1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPartialWorkDoneF2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PartialWorkDoneF2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPartialWorkDoneF2Null()
            Me(Me.tablePROGRAM.PartialWorkDoneF2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSecantModulusE1Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.SecantModulusE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSecantModulusE1Null()
            Me(Me.tablePROGRAM.SecantModulusE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSecantModulusE2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.SecantModulusE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSecantModulusE2Null()
            Me(Me.tablePROGRAM.SecantModulusE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYoungModulusNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.YoungModulusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYoungModulusNull()
            Me(Me.tablePROGRAM.YoungModulusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInitialModulus1Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.InitialModulus1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInitialModulus1Null()
            Me(Me.tablePROGRAM.InitialModulus1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInitialModulus2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.InitialModulus2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInitialModulus2Null()
            Me(Me.tablePROGRAM.InitialModulus2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsElongationAtForceNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.ElongationAtForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetElongationAtForceNull()
            Me(Me.tablePROGRAM.ElongationAtForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForceAtElongationNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.ForceAtElongationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForceAtElongationNull()
            Me(Me.tablePROGRAM.ForceAtElongationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_ShowGrouppedByBobinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_ShowGrouppedByBobinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_ShowGrouppedByBobinNull()
            Me(Me.tablePROGRAM.Display_ShowGrouppedByBobinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTenacityRKMminNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTenacityRKMminColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTenacityRKMminNull()
            Me(Me.tablePROGRAM.Display_BTenacityRKMminColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTenacityRKMavgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTenacityRKMavgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTenacityRKMavgNull()
            Me(Me.tablePROGRAM.Display_BTenacityRKMavgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTenacityRKMmaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTenacityRKMmaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTenacityRKMmaxNull()
            Me(Me.tablePROGRAM.Display_BTenacityRKMmaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTenacityMinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTenacityMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTenacityMinNull()
            Me(Me.tablePROGRAM.Display_BTenacityMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTenacityAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTenacityAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTenacityAvgNull()
            Me(Me.tablePROGRAM.Display_BTenacityAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTenacityMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTenacityMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTenacityMaxNull()
            Me(Me.tablePROGRAM.Display_BTenacityMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BForceMinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BForceMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BForceMinNull()
            Me(Me.tablePROGRAM.Display_BForceMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BForceAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BForceAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BForceAvgNull()
            Me(Me.tablePROGRAM.Display_BForceAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BForceMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BForceMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BForceMaxNull()
            Me(Me.tablePROGRAM.Display_BForceMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BElongationMinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BElongationMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BElongationMinNull()
            Me(Me.tablePROGRAM.Display_BElongationMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BElongationAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BElongationAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BElongationAvgNull()
            Me(Me.tablePROGRAM.Display_BElongationAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BElongationMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BElongationMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BElongationMaxNull()
            Me(Me.tablePROGRAM.Display_BElongationMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BWorkDoneMinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BWorkDoneMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BWorkDoneMinNull()
            Me(Me.tablePROGRAM.Display_BWorkDoneMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BWorkDoneAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BWorkDoneAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BWorkDoneAvgNull()
            Me(Me.tablePROGRAM.Display_BWorkDoneAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BWorkDoneMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BWorkDoneMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BWorkDoneMaxNull()
            Me(Me.tablePROGRAM.Display_BWorkDoneMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTimeMinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTimeMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTimeMinNull()
            Me(Me.tablePROGRAM.Display_BTimeMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTimeAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTimeAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTimeAvgNull()
            Me(Me.tablePROGRAM.Display_BTimeAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_BTimeMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_BTimeMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_BTimeMaxNull()
            Me(Me.tablePROGRAM.Display_BTimeMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_StatisticalBlockMinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_StatisticalBlockMinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_StatisticalBlockMinNull()
            Me(Me.tablePROGRAM.Display_StatisticalBlockMinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_StatisticalBlockAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_StatisticalBlockAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_StatisticalBlockAvgNull()
            Me(Me.tablePROGRAM.Display_StatisticalBlockAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_StatisticalBlockMaxNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_StatisticalBlockMaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_StatisticalBlockMaxNull()
            Me(Me.tablePROGRAM.Display_StatisticalBlockMaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_StatisticalBlockCVNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_StatisticalBlockCVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_StatisticalBlockCVNull()
            Me(Me.tablePROGRAM.Display_StatisticalBlockCVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_StatisticalBlockQ95Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_StatisticalBlockQ95Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_StatisticalBlockQ95Null()
            Me(Me.tablePROGRAM.Display_StatisticalBlockQ95Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_StatisticalBlockQ99Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_StatisticalBlockQ99Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_StatisticalBlockQ99Null()
            Me(Me.tablePROGRAM.Display_StatisticalBlockQ99Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_LimitValuesForceNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_LimitValuesForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_LimitValuesForceNull()
            Me(Me.tablePROGRAM.Display_LimitValuesForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_LimitValuesElongationNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_LimitValuesElongationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_LimitValuesElongationNull()
            Me(Me.tablePROGRAM.Display_LimitValuesElongationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_PartialWorkDoneForceNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_PartialWorkDoneForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_PartialWorkDoneForceNull()
            Me(Me.tablePROGRAM.Display_PartialWorkDoneForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_PartialWorkDoneElongationNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_PartialWorkDoneElongationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_PartialWorkDoneElongationNull()
            Me(Me.tablePROGRAM.Display_PartialWorkDoneElongationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_SecantModulusForceNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_SecantModulusForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_SecantModulusForceNull()
            Me(Me.tablePROGRAM.Display_SecantModulusForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_SecantModulusElongationNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_SecantModulusElongationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_SecantModulusElongationNull()
            Me(Me.tablePROGRAM.Display_SecantModulusElongationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_YoungModulusNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_YoungModulusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_YoungModulusNull()
            Me(Me.tablePROGRAM.Display_YoungModulusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_InitialModulus1Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_InitialModulus1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_InitialModulus1Null()
            Me(Me.tablePROGRAM.Display_InitialModulus1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_InitialModulus2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_InitialModulus2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_InitialModulus2Null()
            Me(Me.tablePROGRAM.Display_InitialModulus2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_ElongationAtForceNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_ElongationAtForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_ElongationAtForceNull()
            Me(Me.tablePROGRAM.Display_ElongationAtForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplay_ForceAtElongationNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.Display_ForceAtElongationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplay_ForceAtElongationNull()
            Me(Me.tablePROGRAM.Display_ForceAtElongationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_PrintGrouppedByBobinNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_PrintGrouppedByBobinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_PrintGrouppedByBobinNull()
            Me(Me.tablePROGRAM.PrtN_PrintGrouppedByBobinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_PrintSingleNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_PrintSingleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_PrintSingleNull()
            Me(Me.tablePROGRAM.PrtN_PrintSingleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_BTenacityRKMNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_BTenacityRKMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_BTenacityRKMNull()
            Me(Me.tablePROGRAM.PrtN_BTenacityRKMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_BTenacityNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_BTenacityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_BTenacityNull()
            Me(Me.tablePROGRAM.PrtN_BTenacityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_BForceNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_BForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_BForceNull()
            Me(Me.tablePROGRAM.PrtN_BForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_BElongationNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_BElongationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_BElongationNull()
            Me(Me.tablePROGRAM.PrtN_BElongationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_BWorkDoneNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_BWorkDoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_BWorkDoneNull()
            Me(Me.tablePROGRAM.PrtN_BWorkDoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_BPartialWorkDoneNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_BPartialWorkDoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_BPartialWorkDoneNull()
            Me(Me.tablePROGRAM.PrtN_BPartialWorkDoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_SecantModulusNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_SecantModulusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_SecantModulusNull()
            Me(Me.tablePROGRAM.PrtN_SecantModulusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_InitialModulus1Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_InitialModulus1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_InitialModulus1Null()
            Me(Me.tablePROGRAM.PrtN_InitialModulus1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_InitialModulus2Null() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_InitialModulus2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_InitialModulus2Null()
            Me(Me.tablePROGRAM.PrtN_InitialModulus2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_ElongationAtForceNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_ElongationAtForceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_ElongationAtForceNull()
            Me(Me.tablePROGRAM.PrtN_ElongationAtForceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtN_ForceAtElongationNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtN_ForceAtElongationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtN_ForceAtElongationNull()
            Me(Me.tablePROGRAM.PrtN_ForceAtElongationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_FEallTestsNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_FEallTestsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_FEallTestsNull()
            Me(Me.tablePROGRAM.PrtG_FEallTestsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrtG_FEallTestsAvgNull() As Boolean
            Return Me.IsNull(Me.tablePROGRAM.PrtG_FEallTestsAvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrtG_FEallTestsAvgNull()
            Me(Me.tablePROGRAM.PrtG_FEallTestsAvgColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
