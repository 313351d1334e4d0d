'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("RenvetecDoorFrameXmlMappingData"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class RenvetecDoorFrameXmlMappingData
    Inherits Global.System.Data.DataSet
    
    Private tableOrderLineData1 As OrderLineData1DataTable
    
    Private tableOrderLineData2 As OrderLineData2DataTable
    
    Private tableOrderLineData3 As OrderLineData3DataTable
    
    Private tableOrderLineData4 As OrderLineData4DataTable
    
    Private tableShipVia As ShipViaDataTable
    
    Private tableCarrier As CarrierDataTable
    
    Private tablePrepaidCollect As PrepaidCollectDataTable
    
    Private tableTransferPoint As TransferPointDataTable
    
    Private tableQuotePrefix As QuotePrefixDataTable
    
    Private tableProgramType As ProgramTypeDataTable
    
    Private relationFK_OrderLineData1_OrderLineData2 As Global.System.Data.DataRelation
    
    Private relationFK_OrderLineData2_OrderLineData3 As Global.System.Data.DataRelation
    
    Private relationFK_OrderLineData3_OrderLineData4 As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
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
            If (Not (ds.Tables("OrderLineData1")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData1DataTable(ds.Tables("OrderLineData1")))
            End If
            If (Not (ds.Tables("OrderLineData2")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData2DataTable(ds.Tables("OrderLineData2")))
            End If
            If (Not (ds.Tables("OrderLineData3")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData3DataTable(ds.Tables("OrderLineData3")))
            End If
            If (Not (ds.Tables("OrderLineData4")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData4DataTable(ds.Tables("OrderLineData4")))
            End If
            If (Not (ds.Tables("ShipVia")) Is Nothing) Then
                MyBase.Tables.Add(New ShipViaDataTable(ds.Tables("ShipVia")))
            End If
            If (Not (ds.Tables("Carrier")) Is Nothing) Then
                MyBase.Tables.Add(New CarrierDataTable(ds.Tables("Carrier")))
            End If
            If (Not (ds.Tables("PrepaidCollect")) Is Nothing) Then
                MyBase.Tables.Add(New PrepaidCollectDataTable(ds.Tables("PrepaidCollect")))
            End If
            If (Not (ds.Tables("TransferPoint")) Is Nothing) Then
                MyBase.Tables.Add(New TransferPointDataTable(ds.Tables("TransferPoint")))
            End If
            If (Not (ds.Tables("QuotePrefix")) Is Nothing) Then
                MyBase.Tables.Add(New QuotePrefixDataTable(ds.Tables("QuotePrefix")))
            End If
            If (Not (ds.Tables("ProgramType")) Is Nothing) Then
                MyBase.Tables.Add(New ProgramTypeDataTable(ds.Tables("ProgramType")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OrderLineData1() As OrderLineData1DataTable
        Get
            Return Me.tableOrderLineData1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OrderLineData2() As OrderLineData2DataTable
        Get
            Return Me.tableOrderLineData2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OrderLineData3() As OrderLineData3DataTable
        Get
            Return Me.tableOrderLineData3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property OrderLineData4() As OrderLineData4DataTable
        Get
            Return Me.tableOrderLineData4
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShipVia() As ShipViaDataTable
        Get
            Return Me.tableShipVia
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Carrier() As CarrierDataTable
        Get
            Return Me.tableCarrier
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PrepaidCollect() As PrepaidCollectDataTable
        Get
            Return Me.tablePrepaidCollect
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TransferPoint() As TransferPointDataTable
        Get
            Return Me.tableTransferPoint
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QuotePrefix() As QuotePrefixDataTable
        Get
            Return Me.tableQuotePrefix
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProgramType() As ProgramTypeDataTable
        Get
            Return Me.tableProgramType
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As RenvetecDoorFrameXmlMappingData = CType(MyBase.Clone,RenvetecDoorFrameXmlMappingData)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("OrderLineData1")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData1DataTable(ds.Tables("OrderLineData1")))
            End If
            If (Not (ds.Tables("OrderLineData2")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData2DataTable(ds.Tables("OrderLineData2")))
            End If
            If (Not (ds.Tables("OrderLineData3")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData3DataTable(ds.Tables("OrderLineData3")))
            End If
            If (Not (ds.Tables("OrderLineData4")) Is Nothing) Then
                MyBase.Tables.Add(New OrderLineData4DataTable(ds.Tables("OrderLineData4")))
            End If
            If (Not (ds.Tables("ShipVia")) Is Nothing) Then
                MyBase.Tables.Add(New ShipViaDataTable(ds.Tables("ShipVia")))
            End If
            If (Not (ds.Tables("Carrier")) Is Nothing) Then
                MyBase.Tables.Add(New CarrierDataTable(ds.Tables("Carrier")))
            End If
            If (Not (ds.Tables("PrepaidCollect")) Is Nothing) Then
                MyBase.Tables.Add(New PrepaidCollectDataTable(ds.Tables("PrepaidCollect")))
            End If
            If (Not (ds.Tables("TransferPoint")) Is Nothing) Then
                MyBase.Tables.Add(New TransferPointDataTable(ds.Tables("TransferPoint")))
            End If
            If (Not (ds.Tables("QuotePrefix")) Is Nothing) Then
                MyBase.Tables.Add(New QuotePrefixDataTable(ds.Tables("QuotePrefix")))
            End If
            If (Not (ds.Tables("ProgramType")) Is Nothing) Then
                MyBase.Tables.Add(New ProgramTypeDataTable(ds.Tables("ProgramType")))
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableOrderLineData1 = CType(MyBase.Tables("OrderLineData1"),OrderLineData1DataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrderLineData1) Is Nothing) Then
                Me.tableOrderLineData1.InitVars
            End If
        End If
        Me.tableOrderLineData2 = CType(MyBase.Tables("OrderLineData2"),OrderLineData2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrderLineData2) Is Nothing) Then
                Me.tableOrderLineData2.InitVars
            End If
        End If
        Me.tableOrderLineData3 = CType(MyBase.Tables("OrderLineData3"),OrderLineData3DataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrderLineData3) Is Nothing) Then
                Me.tableOrderLineData3.InitVars
            End If
        End If
        Me.tableOrderLineData4 = CType(MyBase.Tables("OrderLineData4"),OrderLineData4DataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrderLineData4) Is Nothing) Then
                Me.tableOrderLineData4.InitVars
            End If
        End If
        Me.tableShipVia = CType(MyBase.Tables("ShipVia"),ShipViaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShipVia) Is Nothing) Then
                Me.tableShipVia.InitVars
            End If
        End If
        Me.tableCarrier = CType(MyBase.Tables("Carrier"),CarrierDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCarrier) Is Nothing) Then
                Me.tableCarrier.InitVars
            End If
        End If
        Me.tablePrepaidCollect = CType(MyBase.Tables("PrepaidCollect"),PrepaidCollectDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePrepaidCollect) Is Nothing) Then
                Me.tablePrepaidCollect.InitVars
            End If
        End If
        Me.tableTransferPoint = CType(MyBase.Tables("TransferPoint"),TransferPointDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTransferPoint) Is Nothing) Then
                Me.tableTransferPoint.InitVars
            End If
        End If
        Me.tableQuotePrefix = CType(MyBase.Tables("QuotePrefix"),QuotePrefixDataTable)
        If (initTable = true) Then
            If (Not (Me.tableQuotePrefix) Is Nothing) Then
                Me.tableQuotePrefix.InitVars
            End If
        End If
        Me.tableProgramType = CType(MyBase.Tables("ProgramType"),ProgramTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProgramType) Is Nothing) Then
                Me.tableProgramType.InitVars
            End If
        End If
        Me.relationFK_OrderLineData1_OrderLineData2 = Me.Relations("FK_OrderLineData1_OrderLineData2")
        Me.relationFK_OrderLineData2_OrderLineData3 = Me.Relations("FK_OrderLineData2_OrderLineData3")
        Me.relationFK_OrderLineData3_OrderLineData4 = Me.Relations("FK_OrderLineData3_OrderLineData4")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "RenvetecDoorFrameXmlMappingData"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/RenvetecDoorFrameXmlMappingData.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableOrderLineData1 = New OrderLineData1DataTable()
        MyBase.Tables.Add(Me.tableOrderLineData1)
        Me.tableOrderLineData2 = New OrderLineData2DataTable()
        MyBase.Tables.Add(Me.tableOrderLineData2)
        Me.tableOrderLineData3 = New OrderLineData3DataTable()
        MyBase.Tables.Add(Me.tableOrderLineData3)
        Me.tableOrderLineData4 = New OrderLineData4DataTable()
        MyBase.Tables.Add(Me.tableOrderLineData4)
        Me.tableShipVia = New ShipViaDataTable()
        MyBase.Tables.Add(Me.tableShipVia)
        Me.tableCarrier = New CarrierDataTable()
        MyBase.Tables.Add(Me.tableCarrier)
        Me.tablePrepaidCollect = New PrepaidCollectDataTable()
        MyBase.Tables.Add(Me.tablePrepaidCollect)
        Me.tableTransferPoint = New TransferPointDataTable()
        MyBase.Tables.Add(Me.tableTransferPoint)
        Me.tableQuotePrefix = New QuotePrefixDataTable()
        MyBase.Tables.Add(Me.tableQuotePrefix)
        Me.tableProgramType = New ProgramTypeDataTable()
        MyBase.Tables.Add(Me.tableProgramType)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_OrderLineData1_OrderLineData2", New Global.System.Data.DataColumn() {Me.tableOrderLineData1.OrderLineData1IdColumn}, New Global.System.Data.DataColumn() {Me.tableOrderLineData2.OrderLineData1IdColumn})
        Me.tableOrderLineData2.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_OrderLineData2_OrderLineData3", New Global.System.Data.DataColumn() {Me.tableOrderLineData2.OrderLineData2IdColumn}, New Global.System.Data.DataColumn() {Me.tableOrderLineData3.OrderLineData2IdColumn})
        Me.tableOrderLineData3.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_OrderLineData3_OrderLineData4", New Global.System.Data.DataColumn() {Me.tableOrderLineData3.OrderLineData3IdColumn}, New Global.System.Data.DataColumn() {Me.tableOrderLineData4.OrderLineData3IdColumn})
        Me.tableOrderLineData4.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationFK_OrderLineData1_OrderLineData2 = New Global.System.Data.DataRelation("FK_OrderLineData1_OrderLineData2", New Global.System.Data.DataColumn() {Me.tableOrderLineData1.OrderLineData1IdColumn}, New Global.System.Data.DataColumn() {Me.tableOrderLineData2.OrderLineData1IdColumn}, false)
        Me.Relations.Add(Me.relationFK_OrderLineData1_OrderLineData2)
        Me.relationFK_OrderLineData2_OrderLineData3 = New Global.System.Data.DataRelation("FK_OrderLineData2_OrderLineData3", New Global.System.Data.DataColumn() {Me.tableOrderLineData2.OrderLineData2IdColumn}, New Global.System.Data.DataColumn() {Me.tableOrderLineData3.OrderLineData2IdColumn}, false)
        Me.Relations.Add(Me.relationFK_OrderLineData2_OrderLineData3)
        Me.relationFK_OrderLineData3_OrderLineData4 = New Global.System.Data.DataRelation("FK_OrderLineData3_OrderLineData4", New Global.System.Data.DataColumn() {Me.tableOrderLineData3.OrderLineData3IdColumn}, New Global.System.Data.DataColumn() {Me.tableOrderLineData4.OrderLineData3IdColumn}, false)
        Me.Relations.Add(Me.relationFK_OrderLineData3_OrderLineData4)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeOrderLineData1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeOrderLineData2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeOrderLineData3() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeOrderLineData4() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeShipVia() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeCarrier() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializePrepaidCollect() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeTransferPoint() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeQuotePrefix() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeProgramType() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As RenvetecDoorFrameXmlMappingData = New RenvetecDoorFrameXmlMappingData()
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
    
End Class
