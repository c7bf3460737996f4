Partial Public Class dsProg
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PROGRAMDataTable
        Inherits Global.System.Data.TypedTableBase(Of PROGRAMRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_PartialWorkDoneForceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_PartialWorkDoneForce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_PartialWorkDoneElongationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_PartialWorkDoneElongation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_SecantModulusForceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_SecantModulusForce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_SecantModulusElongationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_SecantModulusElongation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_YoungModulusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_YoungModulus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_InitialModulus1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_InitialModulus1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_InitialModulus2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_InitialModulus2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_ElongationAtForceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_ElongationAtForce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_ForceAtElongationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_ForceAtElongation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_PrintGrouppedByBobinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_PrintGrouppedByBobin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_PrintSingleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_PrintSingle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_BTenacityRKMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_BTenacityRKM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_BTenacityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_BTenacity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_BForceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_BForce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_BElongationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_BElongation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_BWorkDoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_BWorkDone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_BPartialWorkDoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_BPartialWorkDone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_SecantModulusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_SecantModulus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_InitialModulus1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_InitialModulus1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_InitialModulus2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_InitialModulus2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_ElongationAtForceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_ElongationAtForce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtN_ForceAtElongationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtN_ForceAtElongation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_FEallTestsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_FEallTests
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_FEallTestsAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_FEallTestsAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_FEeachBobinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_FEeachBobin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_FEeachBobinAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_FEeachBobinAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_FEspotAllTestsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_FEspotAllTests
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_FEspotEachBobinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_FEspotEachBobin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_StrokeAllTestsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_StrokeAllTests
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_StrokeEachBobinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_StrokeEachBobin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_HistogramAllTestsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_HistogramAllTests
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrtG_HistogramEachBobinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrtG_HistogramEachBobin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Program_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProgram_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Machine_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachine_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PROGRAMRow
            Get
                Return CType(Me.Rows(index),PROGRAMRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddPROGRAMRow(ByVal row As PROGRAMRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddPROGRAMRow( _
                    ByVal JobDate As Date,  _
                    ByVal Article As String,  _
                    ByVal CustomerName As String,  _
                    ByVal IdOperator As String,  _
                    ByVal Comments1 As String,  _
                    ByVal Comments2 As String,  _
                    ByVal MeasurementType As Byte,  _
                    ByVal TestNum As Byte,  _
                    ByVal TestWithin As Short,  _
                    ByVal AutoChanger As Boolean,  _
                    ByVal NominalCount As String,  _
                    ByVal Twists As Byte,  _
                    ByVal TestSpeed As Short,  _
                    ByVal InitialLength As Short,  _
                    ByVal PreTension As String,  _
                    ByVal ClampPressure As Byte,  _
                    ByVal Temperature As Single,  _
                    ByVal Humidity As Byte,  _
                    ByVal Material As String,  _
                    ByVal MaterialType As String,  _
                    ByVal PrintCopies1 As Byte,  _
                    ByVal PrintCopies2 As Byte,  _
                    ByVal PrintLanguage1 As String,  _
                    ByVal PrintLanguage2 As String,  _
                    ByVal mCountUnit As Byte,  _
                    ByVal mTenacityUnit As Byte,  _
                    ByVal mPreTensionUnit As Byte,  _
                    ByVal mForceUnit As Byte,  _
                    ByVal mElongationUnit As Byte,  _
                    ByVal FEcurveAutoScale As Boolean,  _
                    ByVal FEcurveForceScale As String,  _
                    ByVal FEcurveElongationScale As String,  _
                    ByVal ForceLimitMin As String,  _
                    ByVal ForceLimitMax As String,  _
                    ByVal ElongationLimitMin As String,  _
                    ByVal ElongationLimitMax As String,  _
                    ByVal PartialWorkDoneF1 As String,  _
                    ByVal PartialWorkDoneF2 As String,  _
                    ByVal SecantModulusE1 As String,  _
                    ByVal SecantModulusE2 As String,  _
                    ByVal YoungModulus As String,  _
                    ByVal InitialModulus1 As String,  _
                    ByVal InitialModulus2 As String,  _
                    ByVal ElongationAtForce As String,  _
                    ByVal ForceAtElongation As String,  _
                    ByVal Display_ShowGrouppedByBobin As Boolean,  _
                    ByVal Display_BTenacityRKMmin As Boolean,  _
                    ByVal Display_BTenacityRKMavg As Boolean,  _
                    ByVal Display_BTenacityRKMmax As Boolean,  _
                    ByVal Display_BTenacityMin As Boolean,  _
                    ByVal Display_BTenacityAvg As Boolean,  _
                    ByVal Display_BTenacityMax As Boolean,  _
                    ByVal Display_BForceMin As Boolean,  _
                    ByVal Display_BForceAvg As Boolean,  _
                    ByVal Display_BForceMax As Boolean,  _
                    ByVal Display_BElongationMin As Boolean,  _
                    ByVal Display_BElongationAvg As Boolean,  _
                    ByVal Display_BElongationMax As Boolean,  _
                    ByVal Display_BWorkDoneMin As Boolean,  _
                    ByVal Display_BWorkDoneAvg As Boolean,  _
                    ByVal Display_BWorkDoneMax As Boolean,  _
                    ByVal Display_BTimeMin As Boolean,  _
                    ByVal Display_BTimeAvg As Boolean,  _
                    ByVal Display_BTimeMax As Boolean,  _
                    ByVal Display_StatisticalBlockMin As Boolean,  _
                    ByVal Display_StatisticalBlockAvg As Boolean,  _
                    ByVal Display_StatisticalBlockMax As Boolean,  _
                    ByVal Display_StatisticalBlockCV As Boolean,  _
                    ByVal Display_StatisticalBlockQ95 As Boolean,  _
                    ByVal Display_StatisticalBlockQ99 As Boolean,  _
                    ByVal Display_LimitValuesForce As Boolean,  _
                    ByVal Display_LimitValuesElongation As Boolean,  _
                    ByVal Display_PartialWorkDoneForce As Boolean,  _
                    ByVal Display_PartialWorkDoneElongation As Boolean,  _
                    ByVal Display_SecantModulusForce As Boolean,  _
                    ByVal Display_SecantModulusElongation As Boolean,  _
                    ByVal Display_YoungModulus As Boolean,  _
                    ByVal Display_InitialModulus1 As Boolean,  _
                    ByVal Display_InitialModulus2 As Boolean,  _
                    ByVal Display_ElongationAtForce As Boolean,  _
                    ByVal Display_ForceAtElongation As Boolean,  _
                    ByVal PrtN_PrintGrouppedByBobin As Boolean,  _
                    ByVal PrtN_PrintSingle As Boolean,  _
                    ByVal PrtN_BTenacityRKM As Boolean,  _
                    ByVal PrtN_BTenacity As Boolean,  _
                    ByVal PrtN_BForce As Boolean,  _
                    ByVal PrtN_BElongation As Boolean,  _
                    ByVal PrtN_BWorkDone As Boolean,  _
                    ByVal PrtN_BPartialWorkDone As Boolean,  _
                    ByVal PrtN_SecantModulus As Boolean,  _
                    ByVal PrtN_InitialModulus1 As Boolean,  _
                    ByVal PrtN_InitialModulus2 As Boolean,  _
                    ByVal PrtN_ElongationAtForce As Boolean,  _
                    ByVal PrtN_ForceAtElongation As Boolean,  _
                    ByVal PrtG_FEallTests As Boolean,  _
                    ByVal PrtG_FEallTestsAvg As Boolean,  _
                    ByVal PrtG_FEeachBobin As Boolean,  _
                    ByVal PrtG_FEeachBobinAvg As Boolean,  _
                    ByVal PrtG_FEspotAllTests As Boolean,  _
                    ByVal PrtG_FEspotEachBobin As Boolean,  _
                    ByVal PrtG_StrokeAllTests As Boolean,  _
                    ByVal PrtG_StrokeEachBobin As Boolean,  _
                    ByVal PrtG_HistogramAllTests As Boolean,  _
                    ByVal PrtG_HistogramEachBobin As Boolean,  _
                    ByVal Program_Name As String,  _
                    ByVal Machine_Name As String) As PROGRAMRow
            Dim rowPROGRAMRow As PROGRAMRow = CType(Me.NewRow,PROGRAMRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, JobDate, Article, CustomerName, IdOperator, Comments1, Comments2, MeasurementType, TestNum, TestWithin, AutoChanger, NominalCount, Twists, TestSpeed, InitialLength, PreTension, ClampPressure, Temperature, Humidity, Material, MaterialType, PrintCopies1, PrintCopies2, PrintLanguage1, PrintLanguage2, mCountUnit, mTenacityUnit, mPreTensionUnit, mForceUnit, mElongationUnit, FEcurveAutoScale, FEcurveForceScale, FEcurveElongationScale, ForceLimitMin, ForceLimitMax, ElongationLimitMin, ElongationLimitMax, PartialWorkDoneF1, PartialWorkDoneF2, SecantModulusE1, SecantModulusE2, YoungModulus, InitialModulus1, InitialModulus2, ElongationAtForce, ForceAtElongation, Display_ShowGrouppedByBobin, Display_BTenacityRKMmin, Display_BTenacityRKMavg, Display_BTenacityRKMmax, Display_BTenacityMin, Display_BTenacityAvg, Display_BTenacityMax, Display_BForceMin, Display_BForceAvg, Display_BForceMax, Display_BElongationMin, Display_BElongationAvg, Display_BElongationMax, Display_BWorkDoneMin, Display_BWorkDoneAvg, Display_BWorkDoneMax, Display_BTimeMin, Display_BTimeAvg, Display_BTimeMax, Display_StatisticalBlockMin, Display_StatisticalBlockAvg, Display_StatisticalBlockMax, Display_StatisticalBlockCV, Display_StatisticalBlockQ95, Display_StatisticalBlockQ99, Display_LimitValuesForce, Display_LimitValuesElongation, Display_PartialWorkDoneForce, Display_PartialWorkDoneElongation, Display_SecantModulusForce, Display_SecantModulusElongation, Display_YoungModulus, Display_InitialModulus1, Display_InitialModulus2, Display_ElongationAtForce, Display_ForceAtElongation, PrtN_PrintGrouppedByBobin, PrtN_PrintSingle, PrtN_BTenacityRKM, PrtN_BTenacity, PrtN_BForce, PrtN_BElongation, PrtN_BWorkDone, PrtN_BPartialWorkDone, PrtN_SecantModulus, PrtN_InitialModulus1, PrtN_InitialModulus2, PrtN_ElongationAtForce, PrtN_ForceAtElongation, PrtG_FEallTests, PrtG_FEallTestsAvg, PrtG_FEeachBobin, PrtG_FEeachBobinAvg, PrtG_FEspotAllTests, PrtG_FEspotEachBobin, PrtG_StrokeAllTests, PrtG_StrokeEachBobin, PrtG_HistogramAllTests, PrtG_HistogramEachBobin, Program_Name, Machine_Name}
            rowPROGRAMRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPROGRAMRow)
            Return rowPROGRAMRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIdProgram(ByVal IdProgram As Integer) As PROGRAMRow
            Return CType(Me.Rows.Find(New Object() {IdProgram}),PROGRAMRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PROGRAMDataTable = CType(MyBase.Clone,PROGRAMDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PROGRAMDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIdProgram = MyBase.Columns("IdProgram")
            Me.columnJobDate = MyBase.Columns("JobDate")
            Me.columnArticle = MyBase.Columns("Article")
            Me.columnCustomerName = MyBase.Columns("CustomerName")
            Me.columnIdOperator = MyBase.Columns("IdOperator")
            Me.columnComments1 = MyBase.Columns("Comments1")
            Me.columnComments2 = MyBase.Columns("Comments2")
            Me.columnMeasurementType = MyBase.Columns("MeasurementType")
            Me.columnTestNum = MyBase.Columns("TestNum")
            Me.columnTestWithin = MyBase.Columns("TestWithin")
            Me.columnAutoChanger = MyBase.Columns("AutoChanger")
            Me.columnNominalCount = MyBase.Columns("NominalCount")
            Me.columnTwists = MyBase.Columns("Twists")
            Me.columnTestSpeed = MyBase.Columns("TestSpeed")
            Me.columnInitialLength = MyBase.Columns("InitialLength")
            Me.columnPreTension = MyBase.Columns("PreTension")
            Me.columnClampPressure = MyBase.Columns("ClampPressure")
            Me.columnTemperature = MyBase.Columns("Temperature")
            Me.columnHumidity = MyBase.Columns("Humidity")
            Me.columnMaterial = MyBase.Columns("Material")
            Me.columnMaterialType = MyBase.Columns("MaterialType")
            Me.columnPrintCopies1 = MyBase.Columns("PrintCopies1")
            Me.columnPrintCopies2 = MyBase.Columns("PrintCopies2")
            Me.columnPrintLanguage1 = MyBase.Columns("PrintLanguage1")
            Me.columnPrintLanguage2 = MyBase.Columns("PrintLanguage2")
            Me.columnmCountUnit = MyBase.Columns("mCountUnit")
            Me.columnmTenacityUnit = MyBase.Columns("mTenacityUnit")
            Me.columnmPreTensionUnit = MyBase.Columns("mPreTensionUnit")
            Me.columnmForceUnit = MyBase.Columns("mForceUnit")
            Me.columnmElongationUnit = MyBase.Columns("mElongationUnit")
            Me.columnFEcurveAutoScale = MyBase.Columns("FEcurveAutoScale")
            Me.columnFEcurveForceScale = MyBase.Columns("FEcurveForceScale")
            Me.columnFEcurveElongationScale = MyBase.Columns("FEcurveElongationScale")
            Me.columnForceLimitMin = MyBase.Columns("ForceLimitMin")
            Me.columnForceLimitMax = MyBase.Columns("ForceLimitMax")
            Me.columnElongationLimitMin = MyBase.Columns("ElongationLimitMin")
            Me.columnElongationLimitMax = MyBase.Columns("ElongationLimitMax")
            Me.columnPartialWorkDoneF1 = MyBase.Columns("PartialWorkDoneF1")
            Me.columnPartialWorkDoneF2 = MyBase.Columns("PartialWorkDoneF2")
            Me.columnSecantModulusE1 = MyBase.Columns("SecantModulusE1")
            Me.columnSecantModulusE2 = MyBase.Columns("SecantModulusE2")
            Me.columnYoungModulus = MyBase.Columns("YoungModulus")
            Me.columnInitialModulus1 = MyBase.Columns("InitialModulus1")
            Me.columnInitialModulus2 = MyBase.Columns("InitialModulus2")
            Me.columnElongationAtForce = MyBase.Columns("ElongationAtForce")
            Me.columnForceAtElongation = MyBase.Columns("ForceAtElongation")
            Me.columnDisplay_ShowGrouppedByBobin = MyBase.Columns("Display_ShowGrouppedByBobin")
            Me.columnDisplay_BTenacityRKMmin = MyBase.Columns("Display_BTenacityRKMmin")
            Me.columnDisplay_BTenacityRKMavg = MyBase.Columns("Display_BTenacityRKMavg")
            Me.columnDisplay_BTenacityRKMmax = MyBase.Columns("Display_BTenacityRKMmax")
            Me.columnDisplay_BTenacityMin = MyBase.Columns("Display_BTenacityMin")
            Me.columnDisplay_BTenacityAvg = MyBase.Columns("Display_BTenacityAvg")
            Me.columnDisplay_BTenacityMax = MyBase.Columns("Display_BTenacityMax")
            Me.columnDisplay_BForceMin = MyBase.Columns("Display_BForceMin")
            Me.columnDisplay_BForceAvg = MyBase.Columns("Display_BForceAvg")
            Me.columnDisplay_BForceMax = MyBase.Columns("Display_BForceMax")
            Me.columnDisplay_BElongationMin = MyBase.Columns("Display_BElongationMin")
            Me.columnDisplay_BElongationAvg = MyBase.Columns("Display_BElongationAvg")
            Me.columnDisplay_BElongationMax = MyBase.Columns("Display_BElongationMax")
            Me.columnDisplay_BWorkDoneMin = MyBase.Columns("Display_BWorkDoneMin")
            Me.columnDisplay_BWorkDoneAvg = MyBase.Columns("Display_BWorkDoneAvg")
            Me.columnDisplay_BWorkDoneMax = MyBase.Columns("Display_BWorkDoneMax")
            Me.columnDisplay_BTimeMin = MyBase.Columns("Display_BTimeMin")
            Me.columnDisplay_BTimeAvg = MyBase.Columns("Display_BTimeAvg")
            Me.columnDisplay_BTimeMax = MyBase.Columns("Display_BTimeMax")
            Me.columnDisplay_StatisticalBlockMin = MyBase.Columns("Display_StatisticalBlockMin")
            Me.columnDisplay_StatisticalBlockAvg = MyBase.Columns("Display_StatisticalBlockAvg")
            Me.columnDisplay_StatisticalBlockMax = MyBase.Columns("Display_StatisticalBlockMax")
            Me.columnDisplay_StatisticalBlockCV = MyBase.Columns("Display_StatisticalBlockCV")
            Me.columnDisplay_StatisticalBlockQ95 = MyBase.Columns("Display_StatisticalBlockQ95")
            Me.columnDisplay_StatisticalBlockQ99 = MyBase.Columns("Display_StatisticalBlockQ99")
            Me.columnDisplay_LimitValuesForce = MyBase.Columns("Display_LimitValuesForce")
            Me.columnDisplay_LimitValuesElongation = MyBase.Columns("Display_LimitValuesElongation")
            Me.columnDisplay_PartialWorkDoneForce = MyBase.Columns("Display_PartialWorkDoneForce")
            Me.columnDisplay_PartialWorkDoneElongation = MyBase.Columns("Display_PartialWorkDoneElongation")
            Me.columnDisplay_SecantModulusForce = MyBase.Columns("Display_SecantModulusForce")
            Me.columnDisplay_SecantModulusElongation = MyBase.Columns("Display_SecantModulusElongation")
            Me.columnDisplay_YoungModulus = MyBase.Columns("Display_YoungModulus")
            Me.columnDisplay_InitialModulus1 = MyBase.Columns("Display_InitialModulus1")
            Me.columnDisplay_InitialModulus2 = MyBase.Columns("Display_InitialModulus2")
            Me.columnDisplay_ElongationAtForce = MyBase.Columns("Display_ElongationAtForce")
            Me.columnDisplay_ForceAtElongation = MyBase.Columns("Display_ForceAtElongation")
            Me.columnPrtN_PrintGrouppedByBobin = MyBase.Columns("PrtN_PrintGrouppedByBobin")
            Me.columnPrtN_PrintSingle = MyBase.Columns("PrtN_PrintSingle")
            Me.columnPrtN_BTenacityRKM = MyBase.Columns("PrtN_BTenacityRKM")
            Me.columnPrtN_BTenacity = MyBase.Columns("PrtN_BTenacity")
            Me.columnPrtN_BForce = MyBase.Columns("PrtN_BForce")
            Me.columnPrtN_BElongation = MyBase.Columns("PrtN_BElongation")
            Me.columnPrtN_BWorkDone = MyBase.Columns("PrtN_BWorkDone")
            Me.columnPrtN_BPartialWorkDone = MyBase.Columns("PrtN_BPartialWorkDone")
            Me.columnPrtN_SecantModulus = MyBase.Columns("PrtN_SecantModulus")
            Me.columnPrtN_InitialModulus1 = MyBase.Columns("PrtN_InitialModulus1")
            Me.columnPrtN_InitialModulus2 = MyBase.Columns("PrtN_InitialModulus2")
            Me.columnPrtN_ElongationAtForce = MyBase.Columns("PrtN_ElongationAtForce")
            Me.columnPrtN_ForceAtElongation = MyBase.Columns("PrtN_ForceAtElongation")
            Me.columnPrtG_FEallTests = MyBase.Columns("PrtG_FEallTests")
            Me.columnPrtG_FEallTestsAvg = MyBase.Columns("PrtG_FEallTestsAvg")
            Me.columnPrtG_FEeachBobin = MyBase.Columns("PrtG_FEeachBobin")
            Me.columnPrtG_FEeachBobinAvg = MyBase.Columns("PrtG_FEeachBobinAvg")
            Me.columnPrtG_FEspotAllTests = MyBase.Columns("PrtG_FEspotAllTests")
            Me.columnPrtG_FEspotEachBobin = MyBase.Columns("PrtG_FEspotEachBobin")
            Me.columnPrtG_StrokeAllTests = MyBase.Columns("PrtG_StrokeAllTests")
            Me.columnPrtG_StrokeEachBobin = MyBase.Columns("PrtG_StrokeEachBobin")
            Me.columnPrtG_HistogramAllTests = MyBase.Columns("PrtG_HistogramAllTests")
            Me.columnPrtG_HistogramEachBobin = MyBase.Columns("PrtG_HistogramEachBobin")
            Me.columnProgram_Name = MyBase.Columns("Program_Name")
            Me.columnMachine_Name = MyBase.Columns("Machine_Name")
        End Sub
        
    End Class
    
End Class
