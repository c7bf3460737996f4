'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsProg"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsProg
    Inherits Global.System.Data.DataSet
    
    Private tablePROGRAM As PROGRAMDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("PROGRAM")) Is Nothing) Then
                MyBase.Tables.Add(New PROGRAMDataTable(ds.Tables("PROGRAM")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PROGRAM() As PROGRAMDataTable
        Get
            Return Me.tablePROGRAM
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsProg = CType(MyBase.Clone,dsProg)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("PROGRAM")) Is Nothing) Then
                MyBase.Tables.Add(New PROGRAMDataTable(ds.Tables("PROGRAM")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablePROGRAM = CType(MyBase.Tables("PROGRAM"),PROGRAMDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePROGRAM) Is Nothing) Then
                Me.tablePROGRAM.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsProg"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsProg.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablePROGRAM = New PROGRAMDataTable()
        MyBase.Tables.Add(Me.tablePROGRAM)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePROGRAM() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsProg = New dsProg()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PROGRAMDataTable
        Inherits Global.System.Data.TypedTableBase(Of PROGRAMRow)
        
        Private columnIdProgram As Global.System.Data.DataColumn
        
        Private columnJobDate As Global.System.Data.DataColumn
        
        Private columnArticle As Global.System.Data.DataColumn
        
        Private columnCustomerName As Global.System.Data.DataColumn
        
        Private columnIdOperator As Global.System.Data.DataColumn
        
        Private columnComments1 As Global.System.Data.DataColumn
        
        Private columnComments2 As Global.System.Data.DataColumn
        
        Private columnMeasurementType As Global.System.Data.DataColumn
        
        Private columnTestNum As Global.System.Data.DataColumn
        
        Private columnTestWithin As Global.System.Data.DataColumn
        
        Private columnAutoChanger As Global.System.Data.DataColumn
        
        Private columnNominalCount As Global.System.Data.DataColumn
        
        Private columnTwists As Global.System.Data.DataColumn
        
        Private columnTestSpeed As Global.System.Data.DataColumn
        
        Private columnInitialLength As Global.System.Data.DataColumn
        
        Private columnPreTension As Global.System.Data.DataColumn
        
        Private columnClampPressure As Global.System.Data.DataColumn
        
        Private columnTemperature As Global.System.Data.DataColumn
        
        Private columnHumidity As Global.System.Data.DataColumn
        
        Private columnMaterial As Global.System.Data.DataColumn
        
        Private columnMaterialType As Global.System.Data.DataColumn
        
        Private columnPrintCopies1 As Global.System.Data.DataColumn
        
        Private columnPrintCopies2 As Global.System.Data.DataColumn
        
        Private columnPrintLanguage1 As Global.System.Data.DataColumn
        
        Private columnPrintLanguage2 As Global.System.Data.DataColumn
        
        Private columnmCountUnit As Global.System.Data.DataColumn
        
        Private columnmTenacityUnit As Global.System.Data.DataColumn
        
        Private columnmPreTensionUnit As Global.System.Data.DataColumn
        
        Private columnmForceUnit As Global.System.Data.DataColumn
        
        Private columnmElongationUnit As Global.System.Data.DataColumn
        
        Private columnFEcurveAutoScale As Global.System.Data.DataColumn
        
        Private columnFEcurveForceScale As Global.System.Data.DataColumn
        
        Private columnFEcurveElongationScale As Global.System.Data.DataColumn
        
        Private columnForceLimitMin As Global.System.Data.DataColumn
        
        Private columnForceLimitMax As Global.System.Data.DataColumn
        
        Private columnElongationLimitMin As Global.System.Data.DataColumn
        
        Private columnElongationLimitMax As Global.System.Data.DataColumn
        
        Private columnPartialWorkDoneF1 As Global.System.Data.DataColumn
        
        Private columnPartialWorkDoneF2 As Global.System.Data.DataColumn
        
        Private columnSecantModulusE1 As Global.System.Data.DataColumn
        
        Private columnSecantModulusE2 As Global.System.Data.DataColumn
        
        Private columnYoungModulus As Global.System.Data.DataColumn
        
        Private columnInitialModulus1 As Global.System.Data.DataColumn
        
        Private columnInitialModulus2 As Global.System.Data.DataColumn
        
        Private columnElongationAtForce As Global.System.Data.DataColumn
        
        Private columnForceAtElongation As Global.System.Data.DataColumn
        
        Private columnDisplay_ShowGrouppedByBobin As Global.System.Data.DataColumn
        
        Private columnDisplay_BTenacityRKMmin As Global.System.Data.DataColumn
        
        Private columnDisplay_BTenacityRKMavg As Global.System.Data.DataColumn
        
        Private columnDisplay_BTenacityRKMmax As Global.System.Data.DataColumn
        
        Private columnDisplay_BTenacityMin As Global.System.Data.DataColumn
        
        Private columnDisplay_BTenacityAvg As Global.System.Data.DataColumn
        
        Private columnDisplay_BTenacityMax As Global.System.Data.DataColumn
        
        Private columnDisplay_BForceMin As Global.System.Data.DataColumn
        
        Private columnDisplay_BForceAvg As Global.System.Data.DataColumn
        
        Private columnDisplay_BForceMax As Global.System.Data.DataColumn
        
        Private columnDisplay_BElongationMin As Global.System.Data.DataColumn
        
        Private columnDisplay_BElongationAvg As Global.System.Data.DataColumn
        
        Private columnDisplay_BElongationMax As Global.System.Data.DataColumn
        
        Private columnDisplay_BWorkDoneMin As Global.System.Data.DataColumn
        
        Private columnDisplay_BWorkDoneAvg As Global.System.Data.DataColumn
        
        Private columnDisplay_BWorkDoneMax As Global.System.Data.DataColumn
        
        Private columnDisplay_BTimeMin As Global.System.Data.DataColumn
        
        Private columnDisplay_BTimeAvg As Global.System.Data.DataColumn
        
        Private columnDisplay_BTimeMax As Global.System.Data.DataColumn
        
        Private columnDisplay_StatisticalBlockMin As Global.System.Data.DataColumn
        
        Private columnDisplay_StatisticalBlockAvg As Global.System.Data.DataColumn
        
        Private columnDisplay_StatisticalBlockMax As Global.System.Data.DataColumn
        
        Private columnDisplay_StatisticalBlockCV As Global.System.Data.DataColumn
        
        Private columnDisplay_StatisticalBlockQ95 As Global.System.Data.DataColumn
        
        Private columnDisplay_StatisticalBlockQ99 As Global.System.Data.DataColumn
        
        Private columnDisplay_LimitValuesForce As Global.System.Data.DataColumn
        
        Private columnDisplay_LimitValuesElongation As Global.System.Data.DataColumn
        
        Private columnDisplay_PartialWorkDoneForce As Global.System.Data.DataColumn
        
        Private columnDisplay_PartialWorkDoneElongation As Global.System.Data.DataColumn
        
        Private columnDisplay_SecantModulusForce As Global.System.Data.DataColumn
        
        Private columnDisplay_SecantModulusElongation As Global.System.Data.DataColumn
        
        Private columnDisplay_YoungModulus As Global.System.Data.DataColumn
        
        Private columnDisplay_InitialModulus1 As Global.System.Data.DataColumn
        
        Private columnDisplay_InitialModulus2 As Global.System.Data.DataColumn
        
        Private columnDisplay_ElongationAtForce As Global.System.Data.DataColumn
        
        Private columnDisplay_ForceAtElongation As Global.System.Data.DataColumn
        
        Private columnPrtN_PrintGrouppedByBobin As Global.System.Data.DataColumn
        
        Private columnPrtN_PrintSingle As Global.System.Data.DataColumn
        
        Private columnPrtN_BTenacityRKM As Global.System.Data.DataColumn
        
        Private columnPrtN_BTenacity As Global.System.Data.DataColumn
        
        Private columnPrtN_BForce As Global.System.Data.DataColumn
        
        Private columnPrtN_BElongation As Global.System.Data.DataColumn
        
        Private columnPrtN_BWorkDone As Global.System.Data.DataColumn
        
        Private columnPrtN_BPartialWorkDone As Global.System.Data.DataColumn
        
        Private columnPrtN_SecantModulus As Global.System.Data.DataColumn
        
        Private columnPrtN_InitialModulus1 As Global.System.Data.DataColumn
        
        Private columnPrtN_InitialModulus2 As Global.System.Data.DataColumn
        
        Private columnPrtN_ElongationAtForce As Global.System.Data.DataColumn
        
        Private columnPrtN_ForceAtElongation As Global.System.Data.DataColumn
        
        Private columnPrtG_FEallTests As Global.System.Data.DataColumn
        
        Private columnPrtG_FEallTestsAvg As Global.System.Data.DataColumn
        
        Private columnPrtG_FEeachBobin As Global.System.Data.DataColumn
        
        Private columnPrtG_FEeachBobinAvg As Global.System.Data.DataColumn
        
        Private columnPrtG_FEspotAllTests As Global.System.Data.DataColumn
        
        Private columnPrtG_FEspotEachBobin As Global.System.Data.DataColumn
        
        Private columnPrtG_StrokeAllTests As Global.System.Data.DataColumn
        
        Private columnPrtG_StrokeEachBobin As Global.System.Data.DataColumn
        
        Private columnPrtG_HistogramAllTests As Global.System.Data.DataColumn
        
        Private columnPrtG_HistogramEachBobin As Global.System.Data.DataColumn
        
        Private columnProgram_Name As Global.System.Data.DataColumn
        
        Private columnMachine_Name As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "PROGRAM"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdProgramColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdProgram
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JobDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArticleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArticle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomerNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomerName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdOperatorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOperator
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Comments1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Comments2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnComments2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MeasurementTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMeasurementType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TestNumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTestNum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TestWithinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTestWithin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AutoChangerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAutoChanger
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NominalCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNominalCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TwistsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTwists
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TestSpeedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTestSpeed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InitialLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInitialLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PreTensionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreTension
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClampPressureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClampPressure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TemperatureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTemperature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HumidityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHumidity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MaterialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaterial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MaterialTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaterialType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintCopies1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintCopies1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintCopies2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintCopies2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintLanguage1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintLanguage1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintLanguage2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintLanguage2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mCountUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmCountUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mTenacityUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmTenacityUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mPreTensionUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmPreTensionUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mForceUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmForceUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mElongationUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmElongationUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FEcurveAutoScaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFEcurveAutoScale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FEcurveForceScaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFEcurveForceScale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FEcurveElongationScaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFEcurveElongationScale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForceLimitMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnForceLimitMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForceLimitMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnForceLimitMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ElongationLimitMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnElongationLimitMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ElongationLimitMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnElongationLimitMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PartialWorkDoneF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPartialWorkDoneF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PartialWorkDoneF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPartialWorkDoneF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SecantModulusE1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSecantModulusE1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SecantModulusE2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSecantModulusE2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property YoungModulusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnYoungModulus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InitialModulus1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInitialModulus1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InitialModulus2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInitialModulus2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ElongationAtForceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnElongationAtForce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForceAtElongationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnForceAtElongation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_ShowGrouppedByBobinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_ShowGrouppedByBobin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTenacityRKMminColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTenacityRKMmin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTenacityRKMavgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTenacityRKMavg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTenacityRKMmaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTenacityRKMmax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTenacityMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTenacityMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTenacityAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTenacityAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTenacityMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTenacityMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BForceMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BForceMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BForceAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BForceAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BForceMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BForceMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BElongationMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BElongationMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BElongationAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BElongationAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BElongationMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BElongationMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BWorkDoneMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BWorkDoneMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BWorkDoneAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BWorkDoneAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BWorkDoneMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BWorkDoneMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTimeMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTimeMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTimeAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTimeAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_BTimeMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_BTimeMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_StatisticalBlockMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_StatisticalBlockMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_StatisticalBlockAvgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_StatisticalBlockAvg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_StatisticalBlockMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_StatisticalBlockMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_StatisticalBlockCVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_StatisticalBlockCV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_StatisticalBlockQ95Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_StatisticalBlockQ95
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_StatisticalBlockQ99Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_StatisticalBlockQ99
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_LimitValuesForceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_LimitValuesForce
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Display_LimitValuesElongationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplay_LimitValuesElongation
            End Get
        End Property
        
        Public Event PROGRAMRowChanging As PROGRAMRowChangeEventHandler
        
        Public Event PROGRAMRowChanged As PROGRAMRowChangeEventHandler
        
        Public Event PROGRAMRowDeleting As PROGRAMRowChangeEventHandler
        
        Public Event PROGRAMRowDeleted As PROGRAMRowChangeEventHandler
        
    End Class
    
End Class
