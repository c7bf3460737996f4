Partial Public Class dsProg
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PROGRAMRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.JobDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'JobDate' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.JobDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Article() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ArticleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Article' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ArticleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomerName() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.CustomerNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CustomerName' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.CustomerNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdOperator() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.IdOperatorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdOperator' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.IdOperatorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comments1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Comments1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Comments1' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Comments1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comments2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.Comments2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Comments2' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.Comments2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MeasurementType() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.MeasurementTypeColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MeasurementType' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.MeasurementTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TestNum() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.TestNumColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TestNum' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.TestNumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TestWithin() As Short
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.TestWithinColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TestWithin' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.TestWithinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AutoChanger() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.AutoChangerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AutoChanger' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.AutoChangerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NominalCount() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.NominalCountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NominalCount' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.NominalCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Twists() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.TwistsColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Twists' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.TwistsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TestSpeed() As Short
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.TestSpeedColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TestSpeed' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.TestSpeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InitialLength() As Short
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.InitialLengthColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'InitialLength' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.InitialLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PreTension() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PreTensionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PreTension' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PreTensionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClampPressure() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ClampPressureColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ClampPressure' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ClampPressureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Temperature() As Single
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.TemperatureColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Temperature' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.TemperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Humidity() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.HumidityColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Humidity' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.HumidityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Material() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.MaterialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Material' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.MaterialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MaterialType() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.MaterialTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MaterialType' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.MaterialTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintCopies1() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrintCopies1Column),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrintCopies1' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrintCopies1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintCopies2() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrintCopies2Column),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrintCopies2' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrintCopies2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintLanguage1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrintLanguage1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrintLanguage1' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrintLanguage1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintLanguage2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PrintLanguage2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrintLanguage2' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PrintLanguage2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mCountUnit() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.mCountUnitColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'mCountUnit' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.mCountUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mTenacityUnit() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.mTenacityUnitColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'mTenacityUnit' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.mTenacityUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mPreTensionUnit() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.mPreTensionUnitColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'mPreTensionUnit' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.mPreTensionUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mForceUnit() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.mForceUnitColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'mForceUnit' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.mForceUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mElongationUnit() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.mElongationUnitColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'mElongationUnit' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.mElongationUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FEcurveAutoScale() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.FEcurveAutoScaleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FEcurveAutoScale' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.FEcurveAutoScaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FEcurveForceScale() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.FEcurveForceScaleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FEcurveForceScale' nella tabella 'PROGRAM' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.FEcurveForceScaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FEcurveElongationScale() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.FEcurveElongationScaleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FEcurveElongationScale' nella tabella 'PROGRAM' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.FEcurveElongationScaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForceLimitMin() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ForceLimitMinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ForceLimitMin' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ForceLimitMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForceLimitMax() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ForceLimitMaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ForceLimitMax' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ForceLimitMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ElongationLimitMin() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ElongationLimitMinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ElongationLimitMin' nella tabella 'PROGRAM' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ElongationLimitMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ElongationLimitMax() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ElongationLimitMaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ElongationLimitMax' nella tabella 'PROGRAM' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ElongationLimitMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PartialWorkDoneF1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PartialWorkDoneF1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PartialWorkDoneF1' nella tabella 'PROGRAM' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PartialWorkDoneF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PartialWorkDoneF2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.PartialWorkDoneF2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PartialWorkDoneF2' nella tabella 'PROGRAM' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.PartialWorkDoneF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SecantModulusE1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.SecantModulusE1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SecantModulusE1' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.SecantModulusE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SecantModulusE2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.SecantModulusE2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SecantModulusE2' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.SecantModulusE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YoungModulus() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.YoungModulusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'YoungModulus' nella tabella 'PROGRAM' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.YoungModulusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InitialModulus1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.InitialModulus1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'InitialModulus1' nella tabella 'PROGRAM' è DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.InitialModulus1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InitialModulus2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.InitialModulus2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'InitialModulus2' nella tabella 'PROGRAM' è DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.InitialModulus2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ElongationAtForce() As String
            Get
                Try 
                    Return CType(Me(Me.tablePROGRAM.ElongationAtForceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ElongationAtForce' nella tabella 'PROGRAM' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablePROGRAM.ElongationAtForceColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
