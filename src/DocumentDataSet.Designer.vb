Option Strict Off
Option Explicit On

<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DocumentData"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DocumentDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableDocParticulars As DocParticularsDataTable
    
    Private tableDocuments As DocumentsDataTable
    
    Private tableDocSetup As DocSetupDataTable
    
    Private tableDataTable1 As DataTable1DataTable
    
    Private tablePoSSettings As PoSSettingsDataTable
    
    Private tableGSTSummary As GSTSummaryDataTable
    
    Private tableDocSubTotals As DocSubTotalsDataTable
    
    Private tableNewDocSubTotals As NewDocSubTotalsDataTable
    
    Private tableKoTRegister As KoTRegisterDataTable
    
    Private tableKoTParticulars As KitchenOrderItemTable
    
    Private tableRestroDayMain As RestroDayMainDataTable
    
    Private tableRestroDayParticulars As RestroDayParticularsDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.CreateTables
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.OnCollectionChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If Me.IsBinarySerialized(info, context) Then
            Me.BindTables(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.OnCollectionChanged
            AddHandler Me.DataTables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.DataRelations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
        Dim schemaReader As New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema))
        schemaReader.XmlResolver = Nothing
        schemaReader.DtdProcessing = Global.System.Xml.DtdProcessing.Ignore
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(schemaReader)
            If (Not (ds.Tables("DocParticulars")) Is Nothing) Then
                MyBase.Tables.Add(New DocParticularsDataTable(ds.Tables("DocParticulars")))
            End If
            If (Not (ds.Tables("Documents")) Is Nothing) Then
                MyBase.Tables.Add(New DocumentsDataTable(ds.Tables("Documents")))
            End If
            If (Not (ds.Tables("DocSetup")) Is Nothing) Then
                MyBase.Tables.Add(New DocSetupDataTable(ds.Tables("DocSetup")))
            End If
            If (Not (ds.Tables("DataTable1")) Is Nothing) Then
                MyBase.Tables.Add(New DataTable1DataTable(ds.Tables("DataTable1")))
            End If
            If (Not (ds.Tables("PoSSettings")) Is Nothing) Then
                MyBase.Tables.Add(New PoSSettingsDataTable(ds.Tables("PoSSettings")))
            End If
            If (Not (ds.Tables("GSTSummary")) Is Nothing) Then
                MyBase.Tables.Add(New GSTSummaryDataTable(ds.Tables("GSTSummary")))
            End If
            If (Not (ds.Tables("DocSubTotals")) Is Nothing) Then
                MyBase.Tables.Add(New DocSubTotalsDataTable(ds.Tables("DocSubTotals")))
            End If
            If (Not (ds.Tables("NewDocSubTotals")) Is Nothing) Then
                MyBase.Tables.Add(New NewDocSubTotalsDataTable(ds.Tables("NewDocSubTotals")))
            End If
            If (Not (ds.Tables("KoTRegister")) Is Nothing) Then
                MyBase.Tables.Add(New KoTRegisterDataTable(ds.Tables("KoTRegister")))
            End If
            If (Not (ds.Tables("KoTParticulars")) Is Nothing) Then
                MyBase.Tables.Add(New KitchenOrderItemTable(ds.Tables("KoTParticulars")))
            End If
            If (Not (ds.Tables("RestroDayMain")) Is Nothing) Then
                MyBase.Tables.Add(New RestroDayMainDataTable(ds.Tables("RestroDayMain")))
            End If
            If (Not (ds.Tables("RestroDayParticulars")) Is Nothing) Then
                MyBase.Tables.Add(New RestroDayParticularsDataTable(ds.Tables("RestroDayParticulars")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.RebindTables
        Else
            Me.ReadXmlSchema(schemaReader)
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.OnCollectionChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.DataRelations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DocParticulars() As DocParticularsDataTable
        Get
            Return Me.tableDocParticulars
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Documents() As DocumentsDataTable
        Get
            Return Me.tableDocuments
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DocSetup() As DocSetupDataTable
        Get
            Return Me.tableDocSetup
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DataTable1() As DataTable1DataTable
        Get
            Return Me.tableDataTable1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PoSSettings() As PoSSettingsDataTable
        Get
            Return Me.tablePoSSettings
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GSTSummary() As GSTSummaryDataTable
        Get
            Return Me.tableGSTSummary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DocSubTotals() As DocSubTotalsDataTable
        Get
            Return Me.tableDocSubTotals
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property NewDocSubTotals() As NewDocSubTotalsDataTable
        Get
            Return Me.tableNewDocSubTotals
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property KoTRegister() As KoTRegisterDataTable
        Get
            Return Me.tableKoTRegister
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property KoTParticulars() As KitchenOrderItemTable
        Get
            Return Me.tableKoTParticulars
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RestroDayMain() As RestroDayMainDataTable
        Get
            Return Me.tableRestroDayMain
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RestroDayParticulars() As RestroDayParticularsDataTable
        Get
            Return Me.tableRestroDayParticulars
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property DataTables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property DataRelations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.CreateTables
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DocumentDataSet = CType(MyBase.Clone, DocumentDataSet)
        cln.RebindTables
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("DocParticulars")) Is Nothing) Then
                MyBase.Tables.Add(New DocParticularsDataTable(ds.Tables("DocParticulars")))
            End If
            If (Not (ds.Tables("Documents")) Is Nothing) Then
                MyBase.Tables.Add(New DocumentsDataTable(ds.Tables("Documents")))
            End If
            If (Not (ds.Tables("DocSetup")) Is Nothing) Then
                MyBase.Tables.Add(New DocSetupDataTable(ds.Tables("DocSetup")))
            End If
            If (Not (ds.Tables("DataTable1")) Is Nothing) Then
                MyBase.Tables.Add(New DataTable1DataTable(ds.Tables("DataTable1")))
            End If
            If (Not (ds.Tables("PoSSettings")) Is Nothing) Then
                MyBase.Tables.Add(New PoSSettingsDataTable(ds.Tables("PoSSettings")))
            End If
            If (Not (ds.Tables("GSTSummary")) Is Nothing) Then
                MyBase.Tables.Add(New GSTSummaryDataTable(ds.Tables("GSTSummary")))
            End If
            If (Not (ds.Tables("DocSubTotals")) Is Nothing) Then
                MyBase.Tables.Add(New DocSubTotalsDataTable(ds.Tables("DocSubTotals")))
            End If
            If (Not (ds.Tables("NewDocSubTotals")) Is Nothing) Then
                MyBase.Tables.Add(New NewDocSubTotalsDataTable(ds.Tables("NewDocSubTotals")))
            End If
            If (Not (ds.Tables("KoTRegister")) Is Nothing) Then
                MyBase.Tables.Add(New KoTRegisterDataTable(ds.Tables("KoTRegister")))
            End If
            If (Not (ds.Tables("KoTParticulars")) Is Nothing) Then
                MyBase.Tables.Add(New KitchenOrderItemTable(ds.Tables("KoTParticulars")))
            End If
            If (Not (ds.Tables("RestroDayMain")) Is Nothing) Then
                MyBase.Tables.Add(New RestroDayMainDataTable(ds.Tables("RestroDayMain")))
            End If
            If (Not (ds.Tables("RestroDayParticulars")) Is Nothing) Then
                MyBase.Tables.Add(New RestroDayParticularsDataTable(ds.Tables("RestroDayParticulars")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.RebindTables
            Return
        End If
        Me.ReadXml(reader)
        Me.RebindTables
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Sub RebindTables()
        Me.BindTables(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Sub BindTables(ByVal initTable As Boolean)
        Me.tableDocParticulars = CType(MyBase.Tables("DocParticulars"), DocParticularsDataTable)
        If initTable AndAlso (Not (Me.tableDocParticulars) Is Nothing) Then
            Me.tableDocParticulars.InitVars
        End If
        Me.tableDocuments = CType(MyBase.Tables("Documents"), DocumentsDataTable)
        If initTable AndAlso (Not (Me.tableDocuments) Is Nothing) Then
            Me.tableDocuments.InitVars
        End If
        Me.tableDocSetup = CType(MyBase.Tables("DocSetup"), DocSetupDataTable)
        If initTable AndAlso (Not (Me.tableDocSetup) Is Nothing) Then
            Me.tableDocSetup.InitVars
        End If
        Me.tableDataTable1 = CType(MyBase.Tables("DataTable1"), DataTable1DataTable)
        If initTable AndAlso (Not (Me.tableDataTable1) Is Nothing) Then
            Me.tableDataTable1.InitVars
        End If
        Me.tablePoSSettings = CType(MyBase.Tables("PoSSettings"), PoSSettingsDataTable)
        If initTable AndAlso (Not (Me.tablePoSSettings) Is Nothing) Then
            Me.tablePoSSettings.InitVars
        End If
        Me.tableGSTSummary = CType(MyBase.Tables("GSTSummary"), GSTSummaryDataTable)
        If initTable AndAlso (Not (Me.tableGSTSummary) Is Nothing) Then
            Me.tableGSTSummary.InitializeColumns
        End If
        Me.tableDocSubTotals = CType(MyBase.Tables("DocSubTotals"), DocSubTotalsDataTable)
        If initTable AndAlso (Not (Me.tableDocSubTotals) Is Nothing) Then
            Me.tableDocSubTotals.InitializeColumns
        End If
        Me.tableNewDocSubTotals = CType(MyBase.Tables("NewDocSubTotals"), NewDocSubTotalsDataTable)
        If initTable AndAlso (Not (Me.tableNewDocSubTotals) Is Nothing) Then
            Me.tableNewDocSubTotals.InitVars
        End If
        Me.tableKoTRegister = CType(MyBase.Tables("KoTRegister"), KoTRegisterDataTable)
        If initTable AndAlso (Not (Me.tableKoTRegister) Is Nothing) Then
            Me.tableKoTRegister.BindColumns
        End If
        Me.tableKoTParticulars = CType(MyBase.Tables("KoTParticulars"), KitchenOrderItemTable)
        If initTable AndAlso (Not (Me.tableKoTParticulars) Is Nothing) Then
            Me.tableKoTParticulars.BindColumns
        End If
        Me.tableRestroDayMain = CType(MyBase.Tables("RestroDayMain"), RestroDayMainDataTable)
        If initTable AndAlso (Not (Me.tableRestroDayMain) Is Nothing) Then
            Me.tableRestroDayMain.InitVars
        End If
        Me.tableRestroDayParticulars = CType(MyBase.Tables("RestroDayParticulars"), RestroDayParticularsDataTable)
        If initTable AndAlso (Not (Me.tableRestroDayParticulars) Is Nothing) Then
            Me.tableRestroDayParticulars.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub CreateTables()
        Me.DataSetName = "DocumentData"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DocumentData.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDocParticulars = New DocParticularsDataTable()
        MyBase.Tables.Add(Me.tableDocParticulars)
        Me.tableDocuments = New DocumentsDataTable()
        MyBase.Tables.Add(Me.tableDocuments)
        Me.tableDocSetup = New DocSetupDataTable()
        MyBase.Tables.Add(Me.tableDocSetup)
        Me.tableDataTable1 = New DataTable1DataTable()
        MyBase.Tables.Add(Me.tableDataTable1)
        Me.tablePoSSettings = New PoSSettingsDataTable()
        MyBase.Tables.Add(Me.tablePoSSettings)
        Me.tableGSTSummary = New GSTSummaryDataTable()
        MyBase.Tables.Add(Me.tableGSTSummary)
        Me.tableDocSubTotals = New DocSubTotalsDataTable()
        MyBase.Tables.Add(Me.tableDocSubTotals)
        Me.tableNewDocSubTotals = New NewDocSubTotalsDataTable()
        MyBase.Tables.Add(Me.tableNewDocSubTotals)
        Me.tableKoTRegister = New KoTRegisterDataTable()
        MyBase.Tables.Add(Me.tableKoTRegister)
        Me.tableKoTParticulars = New KitchenOrderItemTable()
        MyBase.Tables.Add(Me.tableKoTParticulars)
        Me.tableRestroDayMain = New RestroDayMainDataTable()
        MyBase.Tables.Add(Me.tableRestroDayMain)
        Me.tableRestroDayParticulars = New RestroDayParticularsDataTable()
        MyBase.Tables.Add(Me.tableRestroDayParticulars)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagF() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagG() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagH() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagJ() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagK() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagM() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ReservedFlagN() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub OnCollectionChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.RebindTables
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DocumentDataSet = New DocumentDataSet()
        Dim complexType As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim anyElement As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        anyElement.Namespace = ds.Namespace
        sequence.Items.Add(anyElement)
        complexType.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    Dim schema As Global.System.Xml.Schema.XmlSchema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        Do While ((s1.Position <> s1.Length) AndAlso (s1.ReadByte = s2.ReadByte))
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return complexType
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
        Return complexType
    End Function
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DocParticularsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DocParticularsRow)
        
        Private columnItemSerialNo As Global.System.Data.DataColumn
        
        Private columnItemName As Global.System.Data.DataColumn
        
        Private columnAmount As Global.System.Data.DataColumn
        
        Private columnCGSTRate As Global.System.Data.DataColumn
        
        Private columnSGSTRate As Global.System.Data.DataColumn
        
        Private columnIGSTRate As Global.System.Data.DataColumn
        
        Private columnQty As Global.System.Data.DataColumn
        
        Private columnUnit As Global.System.Data.DataColumn
        
        Private columnSalePrice As Global.System.Data.DataColumn
        
        Private columnDiscount As Global.System.Data.DataColumn
        
        Private columnHSN As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnMRP As Global.System.Data.DataColumn
        
        Private columnNetRate As Global.System.Data.DataColumn
        
        Private columnNetamount As Global.System.Data.DataColumn
        
        Private columnTag As Global.System.Data.DataColumn
        
        Private columnExpiryDate As Global.System.Data.DataColumn
        
        Private columnNewDescription As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DocParticulars"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ItemSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItemSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ItemNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItemName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmount
            End Get
        End Property
        
        Public Event DocParticularsRowChanging As DocParticularsRowChangeEventHandler
        
        Public Event DocParticularsRowChanged As DocParticularsRowChangeEventHandler
        
        Public Event DocParticularsRowDeleting As DocParticularsRowChangeEventHandler
        
        Public Event DocParticularsRowDeleted As DocParticularsRowChangeEventHandler
        
    End Class
    
End Class
