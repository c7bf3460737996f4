Partial Public Class dsProg
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PROGRAMDataTable
        Inherits Global.System.Data.TypedTableBase(Of PROGRAMRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIdProgram = New Global.System.Data.DataColumn("IdProgram", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdProgram)
            Me.columnJobDate = New Global.System.Data.DataColumn("JobDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobDate)
            Me.columnArticle = New Global.System.Data.DataColumn("Article", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArticle)
            Me.columnCustomerName = New Global.System.Data.DataColumn("CustomerName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomerName)
            Me.columnIdOperator = New Global.System.Data.DataColumn("IdOperator", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOperator)
            Me.columnComments1 = New Global.System.Data.DataColumn("Comments1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments1)
            Me.columnComments2 = New Global.System.Data.DataColumn("Comments2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments2)
            Me.columnMeasurementType = New Global.System.Data.DataColumn("MeasurementType", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMeasurementType)
            Me.columnTestNum = New Global.System.Data.DataColumn("TestNum", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTestNum)
            Me.columnTestWithin = New Global.System.Data.DataColumn("TestWithin", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTestWithin)
            Me.columnAutoChanger = New Global.System.Data.DataColumn("AutoChanger", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoChanger)
            Me.columnNominalCount = New Global.System.Data.DataColumn("NominalCount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNominalCount)
            Me.columnTwists = New Global.System.Data.DataColumn("Twists", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTwists)
            Me.columnTestSpeed = New Global.System.Data.DataColumn("TestSpeed", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTestSpeed)
            Me.columnInitialLength = New Global.System.Data.DataColumn("InitialLength", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInitialLength)
            Me.columnPreTension = New Global.System.Data.DataColumn("PreTension", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreTension)
            Me.columnClampPressure = New Global.System.Data.DataColumn("ClampPressure", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClampPressure)
            Me.columnTemperature = New Global.System.Data.DataColumn("Temperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTemperature)
            Me.columnHumidity = New Global.System.Data.DataColumn("Humidity", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHumidity)
            Me.columnMaterial = New Global.System.Data.DataColumn("Material", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaterial)
            Me.columnMaterialType = New Global.System.Data.DataColumn("MaterialType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaterialType)
            Me.columnPrintCopies1 = New Global.System.Data.DataColumn("PrintCopies1", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintCopies1)
            Me.columnPrintCopies2 = New Global.System.Data.DataColumn("PrintCopies2", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintCopies2)
            Me.columnPrintLanguage1 = New Global.System.Data.DataColumn("PrintLanguage1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintLanguage1)
            Me.columnPrintLanguage2 = New Global.System.Data.DataColumn("PrintLanguage2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintLanguage2)
            Me.columnmCountUnit = New Global.System.Data.DataColumn("mCountUnit", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmCountUnit)
            Me.columnmTenacityUnit = New Global.System.Data.DataColumn("mTenacityUnit", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmTenacityUnit)
            Me.columnmPreTensionUnit = New Global.System.Data.DataColumn("mPreTensionUnit", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmPreTensionUnit)
            Me.columnmForceUnit = New Global.System.Data.DataColumn("mForceUnit", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmForceUnit)
            Me.columnmElongationUnit = New Global.System.Data.DataColumn("mElongationUnit", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmElongationUnit)
            Me.columnFEcurveAutoScale = New Global.System.Data.DataColumn("FEcurveAutoScale", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFEcurveAutoScale)
            Me.columnFEcurveForceScale = New Global.System.Data.DataColumn("FEcurveForceScale", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFEcurveForceScale)
            Me.columnFEcurveElongationScale = New Global.System.Data.DataColumn("FEcurveElongationScale", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFEcurveElongationScale)
            Me.columnForceLimitMin = New Global.System.Data.DataColumn("ForceLimitMin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForceLimitMin)
            Me.columnForceLimitMax = New Global.System.Data.DataColumn("ForceLimitMax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForceLimitMax)
            Me.columnElongationLimitMin = New Global.System.Data.DataColumn("ElongationLimitMin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElongationLimitMin)
            Me.columnElongationLimitMax = New Global.System.Data.DataColumn("ElongationLimitMax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElongationLimitMax)
            Me.columnPartialWorkDoneF1 = New Global.System.Data.DataColumn("PartialWorkDoneF1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPartialWorkDoneF1)
            Me.columnPartialWorkDoneF2 = New Global.System.Data.DataColumn("PartialWorkDoneF2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPartialWorkDoneF2)
            Me.columnSecantModulusE1 = New Global.System.Data.DataColumn("SecantModulusE1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecantModulusE1)
            Me.columnSecantModulusE2 = New Global.System.Data.DataColumn("SecantModulusE2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecantModulusE2)
            Me.columnYoungModulus = New Global.System.Data.DataColumn("YoungModulus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnYoungModulus)
            Me.columnInitialModulus1 = New Global.System.Data.DataColumn("InitialModulus1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInitialModulus1)
            Me.columnInitialModulus2 = New Global.System.Data.DataColumn("InitialModulus2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInitialModulus2)
            Me.columnElongationAtForce = New Global.System.Data.DataColumn("ElongationAtForce", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElongationAtForce)
            Me.columnForceAtElongation = New Global.System.Data.DataColumn("ForceAtElongation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForceAtElongation)
            Me.columnDisplay_ShowGrouppedByBobin = New Global.System.Data.DataColumn("Display_ShowGrouppedByBobin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_ShowGrouppedByBobin)
            Me.columnDisplay_BTenacityRKMmin = New Global.System.Data.DataColumn("Display_BTenacityRKMmin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTenacityRKMmin)
            Me.columnDisplay_BTenacityRKMavg = New Global.System.Data.DataColumn("Display_BTenacityRKMavg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTenacityRKMavg)
            Me.columnDisplay_BTenacityRKMmax = New Global.System.Data.DataColumn("Display_BTenacityRKMmax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTenacityRKMmax)
            Me.columnDisplay_BTenacityMin = New Global.System.Data.DataColumn("Display_BTenacityMin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTenacityMin)
            Me.columnDisplay_BTenacityAvg = New Global.System.Data.DataColumn("Display_BTenacityAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTenacityAvg)
            Me.columnDisplay_BTenacityMax = New Global.System.Data.DataColumn("Display_BTenacityMax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTenacityMax)
            Me.columnDisplay_BForceMin = New Global.System.Data.DataColumn("Display_BForceMin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BForceMin)
            Me.columnDisplay_BForceAvg = New Global.System.Data.DataColumn("Display_BForceAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BForceAvg)
            Me.columnDisplay_BForceMax = New Global.System.Data.DataColumn("Display_BForceMax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BForceMax)
            Me.columnDisplay_BElongationMin = New Global.System.Data.DataColumn("Display_BElongationMin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BElongationMin)
            Me.columnDisplay_BElongationAvg = New Global.System.Data.DataColumn("Display_BElongationAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BElongationAvg)
            Me.columnDisplay_BElongationMax = New Global.System.Data.DataColumn("Display_BElongationMax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BElongationMax)
            Me.columnDisplay_BWorkDoneMin = New Global.System.Data.DataColumn("Display_BWorkDoneMin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BWorkDoneMin)
            Me.columnDisplay_BWorkDoneAvg = New Global.System.Data.DataColumn("Display_BWorkDoneAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BWorkDoneAvg)
            Me.columnDisplay_BWorkDoneMax = New Global.System.Data.DataColumn("Display_BWorkDoneMax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BWorkDoneMax)
            Me.columnDisplay_BTimeMin = New Global.System.Data.DataColumn("Display_BTimeMin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTimeMin)
            Me.columnDisplay_BTimeAvg = New Global.System.Data.DataColumn("Display_BTimeAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTimeAvg)
            Me.columnDisplay_BTimeMax = New Global.System.Data.DataColumn("Display_BTimeMax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_BTimeMax)
            Me.columnDisplay_StatisticalBlockMin = New Global.System.Data.DataColumn("Display_StatisticalBlockMin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_StatisticalBlockMin)
            Me.columnDisplay_StatisticalBlockAvg = New Global.System.Data.DataColumn("Display_StatisticalBlockAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_StatisticalBlockAvg)
            Me.columnDisplay_StatisticalBlockMax = New Global.System.Data.DataColumn("Display_StatisticalBlockMax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_StatisticalBlockMax)
            Me.columnDisplay_StatisticalBlockCV = New Global.System.Data.DataColumn("Display_StatisticalBlockCV", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_StatisticalBlockCV)
            Me.columnDisplay_StatisticalBlockQ95 = New Global.System.Data.DataColumn("Display_StatisticalBlockQ95", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_StatisticalBlockQ95)
            Me.columnDisplay_StatisticalBlockQ99 = New Global.System.Data.DataColumn("Display_StatisticalBlockQ99", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_StatisticalBlockQ99)
            Me.columnDisplay_LimitValuesForce = New Global.System.Data.DataColumn("Display_LimitValuesForce", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_LimitValuesForce)
            Me.columnDisplay_LimitValuesElongation = New Global.System.Data.DataColumn("Display_LimitValuesElongation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_LimitValuesElongation)
            Me.columnDisplay_PartialWorkDoneForce = New Global.System.Data.DataColumn("Display_PartialWorkDoneForce", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_PartialWorkDoneForce)
            Me.columnDisplay_PartialWorkDoneElongation = New Global.System.Data.DataColumn("Display_PartialWorkDoneElongation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_PartialWorkDoneElongation)
            Me.columnDisplay_SecantModulusForce = New Global.System.Data.DataColumn("Display_SecantModulusForce", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_SecantModulusForce)
            Me.columnDisplay_SecantModulusElongation = New Global.System.Data.DataColumn("Display_SecantModulusElongation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_SecantModulusElongation)
            Me.columnDisplay_YoungModulus = New Global.System.Data.DataColumn("Display_YoungModulus", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_YoungModulus)
            Me.columnDisplay_InitialModulus1 = New Global.System.Data.DataColumn("Display_InitialModulus1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_InitialModulus1)
            Me.columnDisplay_InitialModulus2 = New Global.System.Data.DataColumn("Display_InitialModulus2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_InitialModulus2)
            Me.columnDisplay_ElongationAtForce = New Global.System.Data.DataColumn("Display_ElongationAtForce", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_ElongationAtForce)
            Me.columnDisplay_ForceAtElongation = New Global.System.Data.DataColumn("Display_ForceAtElongation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplay_ForceAtElongation)
            Me.columnPrtN_PrintGrouppedByBobin = New Global.System.Data.DataColumn("PrtN_PrintGrouppedByBobin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_PrintGrouppedByBobin)
            Me.columnPrtN_PrintSingle = New Global.System.Data.DataColumn("PrtN_PrintSingle", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_PrintSingle)
            Me.columnPrtN_BTenacityRKM = New Global.System.Data.DataColumn("PrtN_BTenacityRKM", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_BTenacityRKM)
            Me.columnPrtN_BTenacity = New Global.System.Data.DataColumn("PrtN_BTenacity", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_BTenacity)
            Me.columnPrtN_BForce = New Global.System.Data.DataColumn("PrtN_BForce", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_BForce)
            Me.columnPrtN_BElongation = New Global.System.Data.DataColumn("PrtN_BElongation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_BElongation)
            Me.columnPrtN_BWorkDone = New Global.System.Data.DataColumn("PrtN_BWorkDone", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_BWorkDone)
            Me.columnPrtN_BPartialWorkDone = New Global.System.Data.DataColumn("PrtN_BPartialWorkDone", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_BPartialWorkDone)
            Me.columnPrtN_SecantModulus = New Global.System.Data.DataColumn("PrtN_SecantModulus", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_SecantModulus)
            Me.columnPrtN_InitialModulus1 = New Global.System.Data.DataColumn("PrtN_InitialModulus1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_InitialModulus1)
            Me.columnPrtN_InitialModulus2 = New Global.System.Data.DataColumn("PrtN_InitialModulus2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_InitialModulus2)
            Me.columnPrtN_ElongationAtForce = New Global.System.Data.DataColumn("PrtN_ElongationAtForce", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_ElongationAtForce)
            Me.columnPrtN_ForceAtElongation = New Global.System.Data.DataColumn("PrtN_ForceAtElongation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtN_ForceAtElongation)
            Me.columnPrtG_FEallTests = New Global.System.Data.DataColumn("PrtG_FEallTests", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_FEallTests)
            Me.columnPrtG_FEallTestsAvg = New Global.System.Data.DataColumn("PrtG_FEallTestsAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_FEallTestsAvg)
            Me.columnPrtG_FEeachBobin = New Global.System.Data.DataColumn("PrtG_FEeachBobin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_FEeachBobin)
            Me.columnPrtG_FEeachBobinAvg = New Global.System.Data.DataColumn("PrtG_FEeachBobinAvg", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_FEeachBobinAvg)
            Me.columnPrtG_FEspotAllTests = New Global.System.Data.DataColumn("PrtG_FEspotAllTests", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_FEspotAllTests)
            Me.columnPrtG_FEspotEachBobin = New Global.System.Data.DataColumn("PrtG_FEspotEachBobin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_FEspotEachBobin)
            Me.columnPrtG_StrokeAllTests = New Global.System.Data.DataColumn("PrtG_StrokeAllTests", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_StrokeAllTests)
            Me.columnPrtG_StrokeEachBobin = New Global.System.Data.DataColumn("PrtG_StrokeEachBobin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_StrokeEachBobin)
            Me.columnPrtG_HistogramAllTests = New Global.System.Data.DataColumn("PrtG_HistogramAllTests", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_HistogramAllTests)
            Me.columnPrtG_HistogramEachBobin = New Global.System.Data.DataColumn("PrtG_HistogramEachBobin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrtG_HistogramEachBobin)
            Me.columnProgram_Name = New Global.System.Data.DataColumn("Program_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProgram_Name)
            Me.columnMachine_Name = New Global.System.Data.DataColumn("Machine_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachine_Name)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdProgram}, true))
            Me.columnIdProgram.AutoIncrement = true
            Me.columnIdProgram.AllowDBNull = false
            Me.columnIdProgram.ReadOnly = true
            Me.columnIdProgram.Unique = true
            Me.columnArticle.MaxLength = 50
            Me.columnCustomerName.MaxLength = 50
            Me.columnIdOperator.MaxLength = 50
            Me.columnComments1.MaxLength = 100
            Me.columnComments2.MaxLength = 100
            Me.columnNominalCount.MaxLength = 30
            Me.columnPreTension.MaxLength = 30
            Me.columnMaterial.MaxLength = 50
            Me.columnMaterialType.MaxLength = 50
            Me.columnFEcurveForceScale.MaxLength = 30
            Me.columnFEcurveElongationScale.MaxLength = 30
            Me.columnForceLimitMin.MaxLength = 30
            Me.columnForceLimitMax.MaxLength = 30
            Me.columnElongationLimitMin.MaxLength = 30
            Me.columnElongationLimitMax.MaxLength = 30
            Me.columnPartialWorkDoneF1.MaxLength = 30
            Me.columnPartialWorkDoneF2.MaxLength = 30
            Me.columnSecantModulusE1.MaxLength = 30
            Me.columnSecantModulusE2.MaxLength = 30
            Me.columnYoungModulus.MaxLength = 30
            Me.columnInitialModulus1.MaxLength = 30
            Me.columnInitialModulus2.MaxLength = 30
            Me.columnElongationAtForce.MaxLength = 30
            Me.columnForceAtElongation.MaxLength = 30
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewPROGRAMRow() As PROGRAMRow
            Return CType(Me.NewRow,PROGRAMRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PROGRAMRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PROGRAMRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PROGRAMRowChangedEvent) Is Nothing) Then
                RaiseEvent PROGRAMRowChanged(Me, New PROGRAMRowChangeEvent(CType(e.Row,PROGRAMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PROGRAMRowChangingEvent) Is Nothing) Then
                RaiseEvent PROGRAMRowChanging(Me, New PROGRAMRowChangeEvent(CType(e.Row,PROGRAMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PROGRAMRowDeletedEvent) Is Nothing) Then
                RaiseEvent PROGRAMRowDeleted(Me, New PROGRAMRowChangeEvent(CType(e.Row,PROGRAMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PROGRAMRowDeletingEvent) Is Nothing) Then
                RaiseEvent PROGRAMRowDeleting(Me, New PROGRAMRowChangeEvent(CType(e.Row,PROGRAMRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovePROGRAMRow(ByVal row As PROGRAMRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsProg = New dsProg()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PROGRAMDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class PROGRAMRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePROGRAM = CType(Me.Table,PROGRAMDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdProgram() As Integer
            Get
                Return CType(Me(Me.tablePROGRAM.IdProgramColumn),Integer)
            End Get
            Set
                Me(Me.tablePROGRAM.IdProgramColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
