Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("EventDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Private tabledt_facility As dt_facilityDataTable
    
    Private tabledt_location As dt_locationDataTable
    
    Private tabledt_measure_datum As dt_measure_datumDataTable
    
    Private tabledt_location_parameter As dt_location_parameterDataTable
    
    Private tabledt_basic_result As dt_basic_resultDataTable
    
    Private tablert_analyte As rt_analyteDataTable
    
    Private tablert_analyte_detail As rt_analyte_detailDataTable
    
    Private tablert_location_param_type As rt_location_param_typeDataTable
    
    Private tabledt_sample As dt_sampleDataTable
    
    Private tablert_unit As rt_unitDataTable
    
    Private tablert_mth_anl_group As rt_mth_anl_groupDataTable
    
    Private tablert_mth_anl_group_member As rt_mth_anl_group_memberDataTable
    
    Private relationFK__dt_locati__facil__2F10007B As Global.System.Data.DataRelation
    
    Private relationFK__dt_measure_datum__467D75B8 As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("dt_facility")) Is Nothing) Then
                MyBase.Tables.Add(New dt_facilityDataTable(ds.Tables("dt_facility")))
            End If
            If (Not (ds.Tables("dt_location")) Is Nothing) Then
                MyBase.Tables.Add(New dt_locationDataTable(ds.Tables("dt_location")))
            End If
            If (Not (ds.Tables("dt_measure_datum")) Is Nothing) Then
                MyBase.Tables.Add(New dt_measure_datumDataTable(ds.Tables("dt_measure_datum")))
            End If
            If (Not (ds.Tables("dt_location_parameter")) Is Nothing) Then
                MyBase.Tables.Add(New dt_location_parameterDataTable(ds.Tables("dt_location_parameter")))
            End If
            If (Not (ds.Tables("dt_basic_result")) Is Nothing) Then
                MyBase.Tables.Add(New dt_basic_resultDataTable(ds.Tables("dt_basic_result")))
            End If
            If (Not (ds.Tables("rt_analyte")) Is Nothing) Then
                MyBase.Tables.Add(New rt_analyteDataTable(ds.Tables("rt_analyte")))
            End If
            If (Not (ds.Tables("rt_analyte_detail")) Is Nothing) Then
                MyBase.Tables.Add(New rt_analyte_detailDataTable(ds.Tables("rt_analyte_detail")))
            End If
            If (Not (ds.Tables("rt_location_param_type")) Is Nothing) Then
                MyBase.Tables.Add(New rt_location_param_typeDataTable(ds.Tables("rt_location_param_type")))
            End If
            If (Not (ds.Tables("dt_sample")) Is Nothing) Then
                MyBase.Tables.Add(New dt_sampleDataTable(ds.Tables("dt_sample")))
            End If
            If (Not (ds.Tables("rt_unit")) Is Nothing) Then
                MyBase.Tables.Add(New rt_unitDataTable(ds.Tables("rt_unit")))
            End If
            If (Not (ds.Tables("rt_mth_anl_group")) Is Nothing) Then
                MyBase.Tables.Add(New rt_mth_anl_groupDataTable(ds.Tables("rt_mth_anl_group")))
            End If
            If (Not (ds.Tables("rt_mth_anl_group_member")) Is Nothing) Then
                MyBase.Tables.Add(New rt_mth_anl_group_memberDataTable(ds.Tables("rt_mth_anl_group_member")))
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
    Public ReadOnly Property dt_facility() As dt_facilityDataTable
        Get
            Return Me.tabledt_facility
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dt_location() As dt_locationDataTable
        Get
            Return Me.tabledt_location
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dt_measure_datum() As dt_measure_datumDataTable
        Get
            Return Me.tabledt_measure_datum
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dt_location_parameter() As dt_location_parameterDataTable
        Get
            Return Me.tabledt_location_parameter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dt_basic_result() As dt_basic_resultDataTable
        Get
            Return Me.tabledt_basic_result
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property rt_analyte() As rt_analyteDataTable
        Get
            Return Me.tablert_analyte
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property rt_analyte_detail() As rt_analyte_detailDataTable
        Get
            Return Me.tablert_analyte_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property rt_location_param_type() As rt_location_param_typeDataTable
        Get
            Return Me.tablert_location_param_type
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dt_sample() As dt_sampleDataTable
        Get
            Return Me.tabledt_sample
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property rt_unit() As rt_unitDataTable
        Get
            Return Me.tablert_unit
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property rt_mth_anl_group() As rt_mth_anl_groupDataTable
        Get
            Return Me.tablert_mth_anl_group
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property rt_mth_anl_group_member() As rt_mth_anl_group_memberDataTable
        Get
            Return Me.tablert_mth_anl_group_member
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
        Dim cln As EventDataSet= CType(MyBase.Clone,EventDataSet)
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
            If (Not (ds.Tables("dt_facility")) Is Nothing) Then
                MyBase.Tables.Add(New dt_facilityDataTable(ds.Tables("dt_facility")))
            End If
            If (Not (ds.Tables("dt_location")) Is Nothing) Then
                MyBase.Tables.Add(New dt_locationDataTable(ds.Tables("dt_location")))
            End If
            If (Not (ds.Tables("dt_measure_datum")) Is Nothing) Then
                MyBase.Tables.Add(New dt_measure_datumDataTable(ds.Tables("dt_measure_datum")))
            End If
            If (Not (ds.Tables("dt_location_parameter")) Is Nothing) Then
                MyBase.Tables.Add(New dt_location_parameterDataTable(ds.Tables("dt_location_parameter")))
            End If
            If (Not (ds.Tables("dt_basic_result")) Is Nothing) Then
                MyBase.Tables.Add(New dt_basic_resultDataTable(ds.Tables("dt_basic_result")))
            End If
            If (Not (ds.Tables("rt_analyte")) Is Nothing) Then
                MyBase.Tables.Add(New rt_analyteDataTable(ds.Tables("rt_analyte")))
            End If
            If (Not (ds.Tables("rt_analyte_detail")) Is Nothing) Then
                MyBase.Tables.Add(New rt_analyte_detailDataTable(ds.Tables("rt_analyte_detail")))
            End If
            If (Not (ds.Tables("rt_location_param_type")) Is Nothing) Then
                MyBase.Tables.Add(New rt_location_param_typeDataTable(ds.Tables("rt_location_param_type")))
            End If
            If (Not (ds.Tables("dt_sample")) Is Nothing) Then
                MyBase.Tables.Add(New dt_sampleDataTable(ds.Tables("dt_sample")))
            End If
            If (Not (ds.Tables("rt_unit")) Is Nothing) Then
                MyBase.Tables.Add(New rt_unitDataTable(ds.Tables("rt_unit")))
            End If
            If (Not (ds.Tables("rt_mth_anl_group")) Is Nothing) Then
                MyBase.Tables.Add(New rt_mth_anl_groupDataTable(ds.Tables("rt_mth_anl_group")))
            End If
            If (Not (ds.Tables("rt_mth_anl_group_member")) Is Nothing) Then
                MyBase.Tables.Add(New rt_mth_anl_group_memberDataTable(ds.Tables("rt_mth_anl_group_member")))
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
        Me.tabledt_facility = CType(MyBase.Tables("dt_facility"),dt_facilityDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledt_facility) Is Nothing) Then
                Me.tabledt_facility.InitVars
            End If
        End If
        Me.tabledt_location = CType(MyBase.Tables("dt_location"),dt_locationDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledt_location) Is Nothing) Then
                Me.tabledt_location.InitVars
            End If
        End If
        Me.tabledt_measure_datum = CType(MyBase.Tables("dt_measure_datum"),dt_measure_datumDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledt_measure_datum) Is Nothing) Then
                Me.tabledt_measure_datum.InitVars
            End If
        End If
        Me.tabledt_location_parameter = CType(MyBase.Tables("dt_location_parameter"),dt_location_parameterDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledt_location_parameter) Is Nothing) Then
                Me.tabledt_location_parameter.InitVars
            End If
        End If
        Me.tabledt_basic_result = CType(MyBase.Tables("dt_basic_result"),dt_basic_resultDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledt_basic_result) Is Nothing) Then
                Me.tabledt_basic_result.InitVars
            End If
        End If
        Me.tablert_analyte = CType(MyBase.Tables("rt_analyte"),rt_analyteDataTable)
        If (initTable = true) Then
            If (Not (Me.tablert_analyte) Is Nothing) Then
                Me.tablert_analyte.InitVars
            End If
        End If
        Me.tablert_analyte_detail = CType(MyBase.Tables("rt_analyte_detail"),rt_analyte_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablert_analyte_detail) Is Nothing) Then
                Me.tablert_analyte_detail.InitVars
            End If
        End If
        Me.tablert_location_param_type = CType(MyBase.Tables("rt_location_param_type"),rt_location_param_typeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablert_location_param_type) Is Nothing) Then
                Me.tablert_location_param_type.InitVars
            End If
        End If
        Me.tabledt_sample = CType(MyBase.Tables("dt_sample"),dt_sampleDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledt_sample) Is Nothing) Then
                Me.tabledt_sample.InitVars
            End If
        End If
        Me.tablert_unit = CType(MyBase.Tables("rt_unit"),rt_unitDataTable)
        If (initTable = true) Then
            If (Not (Me.tablert_unit) Is Nothing) Then
                Me.tablert_unit.InitVars
            End If
        End If
        Me.tablert_mth_anl_group = CType(MyBase.Tables("rt_mth_anl_group"),rt_mth_anl_groupDataTable)
        If (initTable = true) Then
            If (Not (Me.tablert_mth_anl_group) Is Nothing) Then
                Me.tablert_mth_anl_group.InitVars
            End If
        End If
        Me.tablert_mth_anl_group_member = CType(MyBase.Tables("rt_mth_anl_group_member"),rt_mth_anl_group_memberDataTable)
        If (initTable = true) Then
            If (Not (Me.tablert_mth_anl_group_member) Is Nothing) Then
                Me.tablert_mth_anl_group_member.InitVars
            End If
        End If
        Me.relationFK__dt_locati__facil__2F10007B = Me.Relations("FK__dt_locati__facil__2F10007B")
        Me.relationFK__dt_measure_datum__467D75B8 = Me.Relations("FK__dt_measure_datum__467D75B8")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "EventDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/EventDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledt_facility = New dt_facilityDataTable()
        MyBase.Tables.Add(Me.tabledt_facility)
        Me.tabledt_location = New dt_locationDataTable()
        MyBase.Tables.Add(Me.tabledt_location)
        Me.tabledt_measure_datum = New dt_measure_datumDataTable()
        MyBase.Tables.Add(Me.tabledt_measure_datum)
        Me.tabledt_location_parameter = New dt_location_parameterDataTable()
        MyBase.Tables.Add(Me.tabledt_location_parameter)
        Me.tabledt_basic_result = New dt_basic_resultDataTable()
        MyBase.Tables.Add(Me.tabledt_basic_result)
        Me.tablert_analyte = New rt_analyteDataTable()
        MyBase.Tables.Add(Me.tablert_analyte)
        Me.tablert_analyte_detail = New rt_analyte_detailDataTable()
        MyBase.Tables.Add(Me.tablert_analyte_detail)
        Me.tablert_location_param_type = New rt_location_param_typeDataTable()
        MyBase.Tables.Add(Me.tablert_location_param_type)
        Me.tabledt_sample = New dt_sampleDataTable()
        MyBase.Tables.Add(Me.tabledt_sample)
        Me.tablert_unit = New rt_unitDataTable()
        MyBase.Tables.Add(Me.tablert_unit)
        Me.tablert_mth_anl_group = New rt_mth_anl_groupDataTable()
        MyBase.Tables.Add(Me.tablert_mth_anl_group)
        Me.tablert_mth_anl_group_member = New rt_mth_anl_group_memberDataTable()
        MyBase.Tables.Add(Me.tablert_mth_anl_group_member)
        Me.relationFK__dt_locati__facil__2F10007B = New Global.System.Data.DataRelation("FK__dt_locati__facil__2F10007B", New Global.System.Data.DataColumn() {Me.tabledt_facility.facility_idColumn}, New Global.System.Data.DataColumn() {Me.tabledt_location.facility_idColumn}, false)
        Me.Relations.Add(Me.relationFK__dt_locati__facil__2F10007B)
        Me.relationFK__dt_measure_datum__467D75B8 = New Global.System.Data.DataRelation("FK__dt_measure_datum__467D75B8", New Global.System.Data.DataColumn() {Me.tabledt_location.facility_idColumn, Me.tabledt_location.sys_loc_codeColumn}, New Global.System.Data.DataColumn() {Me.tabledt_measure_datum.facility_idColumn, Me.tabledt_measure_datum.sys_loc_codeColumn}, false)
        Me.Relations.Add(Me.relationFK__dt_measure_datum__467D75B8)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedt_facility() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedt_location() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedt_measure_datum() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedt_location_parameter() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedt_basic_result() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializert_analyte() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializert_analyte_detail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializert_location_param_type() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedt_sample() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializert_unit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializert_mth_anl_group() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializert_mth_anl_group_member() As Boolean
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
        Dim ds As EventDataSet = New EventDataSet()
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
    Partial Public Class dt_facilityDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnfacility_id As Global.System.Data.DataColumn
        
        Private columnfacility_code As Global.System.Data.DataColumn
        
        Private columnprp_agency As Global.System.Data.DataColumn
        
        Private columndata_provider As Global.System.Data.DataColumn
        
        Private columnfacility_type As Global.System.Data.DataColumn
        
        Private columnprogram_code As Global.System.Data.DataColumn
        
        Private columnfacility_name As Global.System.Data.DataColumn
        
        Private columnaddress_1 As Global.System.Data.DataColumn
        
        Private columnaddress_2 As Global.System.Data.DataColumn
        
        Private columncity As Global.System.Data.DataColumn
        
        Private columncounty As Global.System.Data.DataColumn
        
        Private columnstate As Global.System.Data.DataColumn
        
        Private columncountry As Global.System.Data.DataColumn
        
        Private columnpostal_code As Global.System.Data.DataColumn
        
        Private columncoord_type_code As Global.System.Data.DataColumn
        
        Private columnphone_number As Global.System.Data.DataColumn
        
        Private columnalt_phone_number As Global.System.Data.DataColumn
        
        Private columnfax_number As Global.System.Data.DataColumn
        
        Private columnemail_address As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columnclient As Global.System.Data.DataColumn
        
        Private columnidentifier As Global.System.Data.DataColumn
        
        Private columnsys_region_code As Global.System.Data.DataColumn
        
        Private columnproject_manager As Global.System.Data.DataColumn
        
        Private columnstart_date As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columncoord_unit As Global.System.Data.DataColumn
        
        Private columnelev_unit As Global.System.Data.DataColumn
        
        Private columnx_min As Global.System.Data.DataColumn
        
        Private columnx_max As Global.System.Data.DataColumn
        
        Private columny_min As Global.System.Data.DataColumn
        
        Private columny_max As Global.System.Data.DataColumn
        
        Private columnz_min As Global.System.Data.DataColumn
        
        Private columnz_max As Global.System.Data.DataColumn
        
        Private columnstart_of_summer As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_facilityRowChanging As dt_facilityRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_facilityRowChanged As dt_facilityRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_facilityRowDeleting As dt_facilityRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_facilityRowDeleted As dt_facilityRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dt_facility"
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
        Public ReadOnly Property facility_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property facility_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property prp_agencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprp_agency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property data_providerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndata_provider
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property facility_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property program_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprogram_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property facility_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property address_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnaddress_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property address_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnaddress_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property countyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncounty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property countryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property postal_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpostal_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property coord_type_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncoord_type_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property phone_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnphone_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property alt_phone_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnalt_phone_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fax_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property email_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail_address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property clientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property identifierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidentifier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_region_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_region_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property project_managerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnproject_manager
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property start_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstart_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property coord_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncoord_unit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property elev_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnelev_unit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property x_minColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnx_min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property x_maxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnx_max
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property y_minColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columny_min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property y_maxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columny_max
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property z_minColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnz_min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property z_maxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnz_max
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property start_of_summerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstart_of_summer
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dt_facilityRow
            Get
                Return CType(Me.Rows(index),dt_facilityRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddt_facilityRow(ByVal row As dt_facilityRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddt_facilityRow(ByVal facility_id As Integer, ByVal facility_code As String, ByVal prp_agency As String, ByVal data_provider As String, ByVal facility_type As String, ByVal program_code As String, ByVal facility_name As String, ByVal address_1 As String, ByVal address_2 As String, ByVal city As String, ByVal county As String, ByVal state As String, ByVal country As String, ByVal postal_code As String, ByVal coord_type_code As String, ByVal phone_number As String, ByVal alt_phone_number As String, ByVal fax_number As String, ByVal email_address As String, ByVal remark As String, ByVal client As String, ByVal identifier As String, ByVal sys_region_code As String, ByVal project_manager As String, ByVal start_date As Date, ByVal ebatch As Integer, ByVal coord_unit As String, ByVal elev_unit As String, ByVal x_min As Single, ByVal x_max As Single, ByVal y_min As Single, ByVal y_max As Single, ByVal z_min As Single, ByVal z_max As Single, ByVal start_of_summer As String) As dt_facilityRow
            Dim rowdt_facilityRow As dt_facilityRow = CType(Me.NewRow,dt_facilityRow)
            Dim columnValuesArray() As Object = New Object() {facility_id, facility_code, prp_agency, data_provider, facility_type, program_code, facility_name, address_1, address_2, city, county, state, country, postal_code, coord_type_code, phone_number, alt_phone_number, fax_number, email_address, remark, client, identifier, sys_region_code, project_manager, start_date, ebatch, coord_unit, elev_unit, x_min, x_max, y_min, y_max, z_min, z_max, start_of_summer}
            rowdt_facilityRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdt_facilityRow)
            Return rowdt_facilityRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByfacility_id(ByVal facility_id As Integer) As dt_facilityRow
            Return CType(Me.Rows.Find(New Object() {facility_id}),dt_facilityRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dt_facilityDataTable = CType(MyBase.Clone,dt_facilityDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dt_facilityDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnfacility_id = MyBase.Columns("facility_id")
            Me.columnfacility_code = MyBase.Columns("facility_code")
            Me.columnprp_agency = MyBase.Columns("prp_agency")
            Me.columndata_provider = MyBase.Columns("data_provider")
            Me.columnfacility_type = MyBase.Columns("facility_type")
            Me.columnprogram_code = MyBase.Columns("program_code")
            Me.columnfacility_name = MyBase.Columns("facility_name")
            Me.columnaddress_1 = MyBase.Columns("address_1")
            Me.columnaddress_2 = MyBase.Columns("address_2")
            Me.columncity = MyBase.Columns("city")
            Me.columncounty = MyBase.Columns("county")
            Me.columnstate = MyBase.Columns("state")
            Me.columncountry = MyBase.Columns("country")
            Me.columnpostal_code = MyBase.Columns("postal_code")
            Me.columncoord_type_code = MyBase.Columns("coord_type_code")
            Me.columnphone_number = MyBase.Columns("phone_number")
            Me.columnalt_phone_number = MyBase.Columns("alt_phone_number")
            Me.columnfax_number = MyBase.Columns("fax_number")
            Me.columnemail_address = MyBase.Columns("email_address")
            Me.columnremark = MyBase.Columns("remark")
            Me.columnclient = MyBase.Columns("client")
            Me.columnidentifier = MyBase.Columns("identifier")
            Me.columnsys_region_code = MyBase.Columns("sys_region_code")
            Me.columnproject_manager = MyBase.Columns("project_manager")
            Me.columnstart_date = MyBase.Columns("start_date")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columncoord_unit = MyBase.Columns("coord_unit")
            Me.columnelev_unit = MyBase.Columns("elev_unit")
            Me.columnx_min = MyBase.Columns("x_min")
            Me.columnx_max = MyBase.Columns("x_max")
            Me.columny_min = MyBase.Columns("y_min")
            Me.columny_max = MyBase.Columns("y_max")
            Me.columnz_min = MyBase.Columns("z_min")
            Me.columnz_max = MyBase.Columns("z_max")
            Me.columnstart_of_summer = MyBase.Columns("start_of_summer")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnfacility_id = New Global.System.Data.DataColumn("facility_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_id)
            Me.columnfacility_code = New Global.System.Data.DataColumn("facility_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_code)
            Me.columnprp_agency = New Global.System.Data.DataColumn("prp_agency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprp_agency)
            Me.columndata_provider = New Global.System.Data.DataColumn("data_provider", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata_provider)
            Me.columnfacility_type = New Global.System.Data.DataColumn("facility_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_type)
            Me.columnprogram_code = New Global.System.Data.DataColumn("program_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprogram_code)
            Me.columnfacility_name = New Global.System.Data.DataColumn("facility_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_name)
            Me.columnaddress_1 = New Global.System.Data.DataColumn("address_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddress_1)
            Me.columnaddress_2 = New Global.System.Data.DataColumn("address_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddress_2)
            Me.columncity = New Global.System.Data.DataColumn("city", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncity)
            Me.columncounty = New Global.System.Data.DataColumn("county", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncounty)
            Me.columnstate = New Global.System.Data.DataColumn("state", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstate)
            Me.columncountry = New Global.System.Data.DataColumn("country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncountry)
            Me.columnpostal_code = New Global.System.Data.DataColumn("postal_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpostal_code)
            Me.columncoord_type_code = New Global.System.Data.DataColumn("coord_type_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncoord_type_code)
            Me.columnphone_number = New Global.System.Data.DataColumn("phone_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnphone_number)
            Me.columnalt_phone_number = New Global.System.Data.DataColumn("alt_phone_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalt_phone_number)
            Me.columnfax_number = New Global.System.Data.DataColumn("fax_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax_number)
            Me.columnemail_address = New Global.System.Data.DataColumn("email_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail_address)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnclient = New Global.System.Data.DataColumn("client", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclient)
            Me.columnidentifier = New Global.System.Data.DataColumn("identifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidentifier)
            Me.columnsys_region_code = New Global.System.Data.DataColumn("sys_region_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_region_code)
            Me.columnproject_manager = New Global.System.Data.DataColumn("project_manager", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnproject_manager)
            Me.columnstart_date = New Global.System.Data.DataColumn("start_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstart_date)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columncoord_unit = New Global.System.Data.DataColumn("coord_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncoord_unit)
            Me.columnelev_unit = New Global.System.Data.DataColumn("elev_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnelev_unit)
            Me.columnx_min = New Global.System.Data.DataColumn("x_min", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnx_min)
            Me.columnx_max = New Global.System.Data.DataColumn("x_max", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnx_max)
            Me.columny_min = New Global.System.Data.DataColumn("y_min", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columny_min)
            Me.columny_max = New Global.System.Data.DataColumn("y_max", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columny_max)
            Me.columnz_min = New Global.System.Data.DataColumn("z_min", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnz_min)
            Me.columnz_max = New Global.System.Data.DataColumn("z_max", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnz_max)
            Me.columnstart_of_summer = New Global.System.Data.DataColumn("start_of_summer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstart_of_summer)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfacility_id}, true))
            Me.columnfacility_id.AllowDBNull = false
            Me.columnfacility_id.Unique = true
            Me.columnfacility_code.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdt_facilityRow() As dt_facilityRow
            Return CType(Me.NewRow,dt_facilityRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dt_facilityRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dt_facilityRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dt_facilityRowChangedEvent) Is Nothing) Then
                RaiseEvent dt_facilityRowChanged(Me, New dt_facilityRowChangeEvent(CType(e.Row,dt_facilityRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dt_facilityRowChangingEvent) Is Nothing) Then
                RaiseEvent dt_facilityRowChanging(Me, New dt_facilityRowChangeEvent(CType(e.Row,dt_facilityRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dt_facilityRowDeletedEvent) Is Nothing) Then
                RaiseEvent dt_facilityRowDeleted(Me, New dt_facilityRowChangeEvent(CType(e.Row,dt_facilityRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dt_facilityRowDeletingEvent) Is Nothing) Then
                RaiseEvent dt_facilityRowDeleting(Me, New dt_facilityRowChangeEvent(CType(e.Row,dt_facilityRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedt_facilityRow(ByVal row As dt_facilityRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "dt_facilityDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dt_locationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnfacility_id As Global.System.Data.DataColumn
        
        Private columnsys_loc_code As Global.System.Data.DataColumn
        
        Private columnloc_name As Global.System.Data.DataColumn
        
        Private columndata_provider As Global.System.Data.DataColumn
        
        Private columnsubfacility_code As Global.System.Data.DataColumn
        
        Private columnloc_desc As Global.System.Data.DataColumn
        
        Private columnloc_type As Global.System.Data.DataColumn
        
        Private columnloc_purpose As Global.System.Data.DataColumn
        
        Private columnloc_type_2 As Global.System.Data.DataColumn
        
        Private columnloc_major_basin As Global.System.Data.DataColumn
        
        Private columnwithin_facility_yn As Global.System.Data.DataColumn
        
        Private columnloc_county_code As Global.System.Data.DataColumn
        
        Private columnloc_district_code As Global.System.Data.DataColumn
        
        Private columnloc_state_code As Global.System.Data.DataColumn
        
        Private columnloc_minor_basin As Global.System.Data.DataColumn
        
        Private columncustom_field_1 As Global.System.Data.DataColumn
        
        Private columnstream_code As Global.System.Data.DataColumn
        
        Private columncustom_field_2 As Global.System.Data.DataColumn
        
        Private columnstream_mile As Global.System.Data.DataColumn
        
        Private columncustom_field_3 As Global.System.Data.DataColumn
        
        Private columncustom_field_4 As Global.System.Data.DataColumn
        
        Private columnphase_code As Global.System.Data.DataColumn
        
        Private columncustom_field_5 As Global.System.Data.DataColumn
        
        Private columnremark_1 As Global.System.Data.DataColumn
        
        Private columnbore_id As Global.System.Data.DataColumn
        
        Private columnremark_2 As Global.System.Data.DataColumn
        
        Private columnstart_date As Global.System.Data.DataColumn
        
        Private columnend_date As Global.System.Data.DataColumn
        
        Private columndrilling_method As Global.System.Data.DataColumn
        
        Private columngeologist As Global.System.Data.DataColumn
        
        Private columnsampling_method As Global.System.Data.DataColumn
        
        Private columndrawing_checker As Global.System.Data.DataColumn
        
        Private columndrawing_check_date As Global.System.Data.DataColumn
        
        Private columndrawing_editor As Global.System.Data.DataColumn
        
        Private columndrawing_edit_date As Global.System.Data.DataColumn
        
        Private columndriller As Global.System.Data.DataColumn
        
        Private columnunits As Global.System.Data.DataColumn
        
        Private columndepth_to_bedrock As Global.System.Data.DataColumn
        
        Private columnlog_date As Global.System.Data.DataColumn
        
        Private columntotal_depth As Global.System.Data.DataColumn
        
        Private columnbearing As Global.System.Data.DataColumn
        
        Private columnapproved As Global.System.Data.DataColumn
        
        Private columnplunge As Global.System.Data.DataColumn
        
        Private columndrilling_subcontractor As Global.System.Data.DataColumn
        
        Private columnengineer_subcontractor As Global.System.Data.DataColumn
        
        Private columnengineer As Global.System.Data.DataColumn
        
        Private columnestab_company_code As Global.System.Data.DataColumn
        
        Private columnexcav_company_code As Global.System.Data.DataColumn
        
        Private columninspector As Global.System.Data.DataColumn
        
        Private columninspect_subcontractor As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columnmap_code As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_locationRowChanging As dt_locationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_locationRowChanged As dt_locationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_locationRowDeleting As dt_locationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_locationRowDeleted As dt_locationRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dt_location"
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
        Public ReadOnly Property facility_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_loc_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_loc_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property data_providerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndata_provider
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property subfacility_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubfacility_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_purposeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_purpose
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_type_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_type_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_major_basinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_major_basin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property within_facility_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwithin_facility_yn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_county_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_county_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_district_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_district_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_state_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_state_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loc_minor_basinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloc_minor_basin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stream_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstream_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stream_mileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstream_mile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property phase_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnphase_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property remark_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property bore_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbore_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property remark_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property start_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstart_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property end_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnend_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property drilling_methodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndrilling_method
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property geologistColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngeologist
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sampling_methodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsampling_method
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property drawing_checkerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndrawing_checker
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property drawing_check_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndrawing_check_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property drawing_editorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndrawing_editor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property drawing_edit_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndrawing_edit_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property drillerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndriller
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property unitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property depth_to_bedrockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndepth_to_bedrock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property log_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlog_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_depth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property bearingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbearing
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property approvedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapproved
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property plungeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnplunge
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property drilling_subcontractorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndrilling_subcontractor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property engineer_subcontractorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnengineer_subcontractor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property engineerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnengineer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property estab_company_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnestab_company_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property excav_company_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexcav_company_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property inspectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninspector
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property inspect_subcontractorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninspect_subcontractor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property map_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmap_code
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dt_locationRow
            Get
                Return CType(Me.Rows(index),dt_locationRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddt_locationRow(ByVal row As dt_locationRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddt_locationRow(ByVal parentdt_facilityRowByFK__dt_locati__facil__2F10007B As dt_facilityRow, ByVal sys_loc_code As String, ByVal loc_name As String, ByVal data_provider As String, ByVal subfacility_code As String, ByVal loc_desc As String, ByVal loc_type As String, ByVal loc_purpose As String, ByVal loc_type_2 As String, ByVal loc_major_basin As String, ByVal within_facility_yn As String, ByVal loc_county_code As String, ByVal loc_district_code As String, ByVal loc_state_code As String, ByVal loc_minor_basin As String, ByVal custom_field_1 As String, ByVal stream_code As String, ByVal custom_field_2 As String, ByVal stream_mile As Single, ByVal custom_field_3 As String, ByVal custom_field_4 As String, ByVal phase_code As String, ByVal custom_field_5 As String, ByVal remark_1 As String, ByVal bore_id As String, ByVal remark_2 As String, ByVal start_date As Date, ByVal end_date As Date, ByVal drilling_method As String, ByVal geologist As String, ByVal sampling_method As String, ByVal drawing_checker As String, ByVal drawing_check_date As Date, ByVal drawing_editor As String, ByVal drawing_edit_date As Date, ByVal driller As String, ByVal units As String, ByVal depth_to_bedrock As Single, ByVal log_date As Date, ByVal total_depth As Single, ByVal bearing As String, ByVal approved As String, ByVal plunge As String, ByVal drilling_subcontractor As String, ByVal engineer_subcontractor As String, ByVal engineer As String, ByVal estab_company_code As String, ByVal excav_company_code As String, ByVal inspector As String, ByVal inspect_subcontractor As String, ByVal ebatch As Integer, ByVal map_code As String) As dt_locationRow
            Dim rowdt_locationRow As dt_locationRow = CType(Me.NewRow,dt_locationRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, sys_loc_code, loc_name, data_provider, subfacility_code, loc_desc, loc_type, loc_purpose, loc_type_2, loc_major_basin, within_facility_yn, loc_county_code, loc_district_code, loc_state_code, loc_minor_basin, custom_field_1, stream_code, custom_field_2, stream_mile, custom_field_3, custom_field_4, phase_code, custom_field_5, remark_1, bore_id, remark_2, start_date, end_date, drilling_method, geologist, sampling_method, drawing_checker, drawing_check_date, drawing_editor, drawing_edit_date, driller, units, depth_to_bedrock, log_date, total_depth, bearing, approved, plunge, drilling_subcontractor, engineer_subcontractor, engineer, estab_company_code, excav_company_code, inspector, inspect_subcontractor, ebatch, map_code}
            If (Not (parentdt_facilityRowByFK__dt_locati__facil__2F10007B) Is Nothing) Then
                columnValuesArray(0) = parentdt_facilityRowByFK__dt_locati__facil__2F10007B(0)
            End If
            rowdt_locationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdt_locationRow)
            Return rowdt_locationRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByfacility_idsys_loc_code(ByVal facility_id As Integer, ByVal sys_loc_code As String) As dt_locationRow
            Return CType(Me.Rows.Find(New Object() {facility_id, sys_loc_code}),dt_locationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dt_locationDataTable = CType(MyBase.Clone,dt_locationDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dt_locationDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnfacility_id = MyBase.Columns("facility_id")
            Me.columnsys_loc_code = MyBase.Columns("sys_loc_code")
            Me.columnloc_name = MyBase.Columns("loc_name")
            Me.columndata_provider = MyBase.Columns("data_provider")
            Me.columnsubfacility_code = MyBase.Columns("subfacility_code")
            Me.columnloc_desc = MyBase.Columns("loc_desc")
            Me.columnloc_type = MyBase.Columns("loc_type")
            Me.columnloc_purpose = MyBase.Columns("loc_purpose")
            Me.columnloc_type_2 = MyBase.Columns("loc_type_2")
            Me.columnloc_major_basin = MyBase.Columns("loc_major_basin")
            Me.columnwithin_facility_yn = MyBase.Columns("within_facility_yn")
            Me.columnloc_county_code = MyBase.Columns("loc_county_code")
            Me.columnloc_district_code = MyBase.Columns("loc_district_code")
            Me.columnloc_state_code = MyBase.Columns("loc_state_code")
            Me.columnloc_minor_basin = MyBase.Columns("loc_minor_basin")
            Me.columncustom_field_1 = MyBase.Columns("custom_field_1")
            Me.columnstream_code = MyBase.Columns("stream_code")
            Me.columncustom_field_2 = MyBase.Columns("custom_field_2")
            Me.columnstream_mile = MyBase.Columns("stream_mile")
            Me.columncustom_field_3 = MyBase.Columns("custom_field_3")
            Me.columncustom_field_4 = MyBase.Columns("custom_field_4")
            Me.columnphase_code = MyBase.Columns("phase_code")
            Me.columncustom_field_5 = MyBase.Columns("custom_field_5")
            Me.columnremark_1 = MyBase.Columns("remark_1")
            Me.columnbore_id = MyBase.Columns("bore_id")
            Me.columnremark_2 = MyBase.Columns("remark_2")
            Me.columnstart_date = MyBase.Columns("start_date")
            Me.columnend_date = MyBase.Columns("end_date")
            Me.columndrilling_method = MyBase.Columns("drilling_method")
            Me.columngeologist = MyBase.Columns("geologist")
            Me.columnsampling_method = MyBase.Columns("sampling_method")
            Me.columndrawing_checker = MyBase.Columns("drawing_checker")
            Me.columndrawing_check_date = MyBase.Columns("drawing_check_date")
            Me.columndrawing_editor = MyBase.Columns("drawing_editor")
            Me.columndrawing_edit_date = MyBase.Columns("drawing_edit_date")
            Me.columndriller = MyBase.Columns("driller")
            Me.columnunits = MyBase.Columns("units")
            Me.columndepth_to_bedrock = MyBase.Columns("depth_to_bedrock")
            Me.columnlog_date = MyBase.Columns("log_date")
            Me.columntotal_depth = MyBase.Columns("total_depth")
            Me.columnbearing = MyBase.Columns("bearing")
            Me.columnapproved = MyBase.Columns("approved")
            Me.columnplunge = MyBase.Columns("plunge")
            Me.columndrilling_subcontractor = MyBase.Columns("drilling_subcontractor")
            Me.columnengineer_subcontractor = MyBase.Columns("engineer_subcontractor")
            Me.columnengineer = MyBase.Columns("engineer")
            Me.columnestab_company_code = MyBase.Columns("estab_company_code")
            Me.columnexcav_company_code = MyBase.Columns("excav_company_code")
            Me.columninspector = MyBase.Columns("inspector")
            Me.columninspect_subcontractor = MyBase.Columns("inspect_subcontractor")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columnmap_code = MyBase.Columns("map_code")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnfacility_id = New Global.System.Data.DataColumn("facility_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_id)
            Me.columnsys_loc_code = New Global.System.Data.DataColumn("sys_loc_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_loc_code)
            Me.columnloc_name = New Global.System.Data.DataColumn("loc_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_name)
            Me.columndata_provider = New Global.System.Data.DataColumn("data_provider", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata_provider)
            Me.columnsubfacility_code = New Global.System.Data.DataColumn("subfacility_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubfacility_code)
            Me.columnloc_desc = New Global.System.Data.DataColumn("loc_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_desc)
            Me.columnloc_type = New Global.System.Data.DataColumn("loc_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_type)
            Me.columnloc_purpose = New Global.System.Data.DataColumn("loc_purpose", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_purpose)
            Me.columnloc_type_2 = New Global.System.Data.DataColumn("loc_type_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_type_2)
            Me.columnloc_major_basin = New Global.System.Data.DataColumn("loc_major_basin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_major_basin)
            Me.columnwithin_facility_yn = New Global.System.Data.DataColumn("within_facility_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwithin_facility_yn)
            Me.columnloc_county_code = New Global.System.Data.DataColumn("loc_county_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_county_code)
            Me.columnloc_district_code = New Global.System.Data.DataColumn("loc_district_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_district_code)
            Me.columnloc_state_code = New Global.System.Data.DataColumn("loc_state_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_state_code)
            Me.columnloc_minor_basin = New Global.System.Data.DataColumn("loc_minor_basin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloc_minor_basin)
            Me.columncustom_field_1 = New Global.System.Data.DataColumn("custom_field_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_1)
            Me.columnstream_code = New Global.System.Data.DataColumn("stream_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstream_code)
            Me.columncustom_field_2 = New Global.System.Data.DataColumn("custom_field_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_2)
            Me.columnstream_mile = New Global.System.Data.DataColumn("stream_mile", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstream_mile)
            Me.columncustom_field_3 = New Global.System.Data.DataColumn("custom_field_3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_3)
            Me.columncustom_field_4 = New Global.System.Data.DataColumn("custom_field_4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_4)
            Me.columnphase_code = New Global.System.Data.DataColumn("phase_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnphase_code)
            Me.columncustom_field_5 = New Global.System.Data.DataColumn("custom_field_5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_5)
            Me.columnremark_1 = New Global.System.Data.DataColumn("remark_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark_1)
            Me.columnbore_id = New Global.System.Data.DataColumn("bore_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbore_id)
            Me.columnremark_2 = New Global.System.Data.DataColumn("remark_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark_2)
            Me.columnstart_date = New Global.System.Data.DataColumn("start_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstart_date)
            Me.columnend_date = New Global.System.Data.DataColumn("end_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnend_date)
            Me.columndrilling_method = New Global.System.Data.DataColumn("drilling_method", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndrilling_method)
            Me.columngeologist = New Global.System.Data.DataColumn("geologist", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngeologist)
            Me.columnsampling_method = New Global.System.Data.DataColumn("sampling_method", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsampling_method)
            Me.columndrawing_checker = New Global.System.Data.DataColumn("drawing_checker", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndrawing_checker)
            Me.columndrawing_check_date = New Global.System.Data.DataColumn("drawing_check_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndrawing_check_date)
            Me.columndrawing_editor = New Global.System.Data.DataColumn("drawing_editor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndrawing_editor)
            Me.columndrawing_edit_date = New Global.System.Data.DataColumn("drawing_edit_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndrawing_edit_date)
            Me.columndriller = New Global.System.Data.DataColumn("driller", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndriller)
            Me.columnunits = New Global.System.Data.DataColumn("units", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunits)
            Me.columndepth_to_bedrock = New Global.System.Data.DataColumn("depth_to_bedrock", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndepth_to_bedrock)
            Me.columnlog_date = New Global.System.Data.DataColumn("log_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlog_date)
            Me.columntotal_depth = New Global.System.Data.DataColumn("total_depth", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_depth)
            Me.columnbearing = New Global.System.Data.DataColumn("bearing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbearing)
            Me.columnapproved = New Global.System.Data.DataColumn("approved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnapproved)
            Me.columnplunge = New Global.System.Data.DataColumn("plunge", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplunge)
            Me.columndrilling_subcontractor = New Global.System.Data.DataColumn("drilling_subcontractor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndrilling_subcontractor)
            Me.columnengineer_subcontractor = New Global.System.Data.DataColumn("engineer_subcontractor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnengineer_subcontractor)
            Me.columnengineer = New Global.System.Data.DataColumn("engineer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnengineer)
            Me.columnestab_company_code = New Global.System.Data.DataColumn("estab_company_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestab_company_code)
            Me.columnexcav_company_code = New Global.System.Data.DataColumn("excav_company_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexcav_company_code)
            Me.columninspector = New Global.System.Data.DataColumn("inspector", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninspector)
            Me.columninspect_subcontractor = New Global.System.Data.DataColumn("inspect_subcontractor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninspect_subcontractor)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columnmap_code = New Global.System.Data.DataColumn("map_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmap_code)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfacility_id, Me.columnsys_loc_code}, true))
            Me.columnfacility_id.AllowDBNull = false
            Me.columnsys_loc_code.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdt_locationRow() As dt_locationRow
            Return CType(Me.NewRow,dt_locationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dt_locationRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dt_locationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dt_locationRowChangedEvent) Is Nothing) Then
                RaiseEvent dt_locationRowChanged(Me, New dt_locationRowChangeEvent(CType(e.Row,dt_locationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dt_locationRowChangingEvent) Is Nothing) Then
                RaiseEvent dt_locationRowChanging(Me, New dt_locationRowChangeEvent(CType(e.Row,dt_locationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dt_locationRowDeletedEvent) Is Nothing) Then
                RaiseEvent dt_locationRowDeleted(Me, New dt_locationRowChangeEvent(CType(e.Row,dt_locationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dt_locationRowDeletingEvent) Is Nothing) Then
                RaiseEvent dt_locationRowDeleting(Me, New dt_locationRowChangeEvent(CType(e.Row,dt_locationRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedt_locationRow(ByVal row As dt_locationRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "dt_locationDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dt_measure_datumDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnfacility_id As Global.System.Data.DataColumn
        
        Private columnsys_loc_code As Global.System.Data.DataColumn
        
        Private columnstart_date As Global.System.Data.DataColumn
        
        Private columndatum_value As Global.System.Data.DataColumn
        
        Private columndatum_unit As Global.System.Data.DataColumn
        
        Private columnstep_or_linear As Global.System.Data.DataColumn
        
        Private columndatum_desc As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columndatum_collect_method_code As Global.System.Data.DataColumn
        
        Private columntotal_depth As Global.System.Data.DataColumn
        
        Private columnstation_depth As Global.System.Data.DataColumn
        
        Private columnsecchi_depth As Global.System.Data.DataColumn
        
        Private columnepi_thermo As Global.System.Data.DataColumn
        
        Private columnthermo_hypo As Global.System.Data.DataColumn
        
        Private columnisothermal_yn As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_measure_datumRowChanging As dt_measure_datumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_measure_datumRowChanged As dt_measure_datumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_measure_datumRowDeleting As dt_measure_datumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_measure_datumRowDeleted As dt_measure_datumRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dt_measure_datum"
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
        Public ReadOnly Property facility_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_loc_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_loc_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property start_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstart_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property datum_valueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatum_value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property datum_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatum_unit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property step_or_linearColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstep_or_linear
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property datum_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatum_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property datum_collect_method_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatum_collect_method_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_depth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property station_depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstation_depth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property secchi_depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsecchi_depth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property epi_thermoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnepi_thermo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property thermo_hypoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnthermo_hypo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property isothermal_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnisothermal_yn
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dt_measure_datumRow
            Get
                Return CType(Me.Rows(index),dt_measure_datumRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddt_measure_datumRow(ByVal row As dt_measure_datumRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddt_measure_datumRow(ByVal facility_id As Integer, ByVal sys_loc_code As String, ByVal start_date As Date, ByVal datum_value As Single, ByVal datum_unit As String, ByVal step_or_linear As String, ByVal datum_desc As String, ByVal ebatch As Integer, ByVal datum_collect_method_code As String, ByVal total_depth As Single, ByVal station_depth As Single, ByVal secchi_depth As Single, ByVal epi_thermo As Single, ByVal thermo_hypo As Single, ByVal isothermal_yn As String) As dt_measure_datumRow
            Dim rowdt_measure_datumRow As dt_measure_datumRow = CType(Me.NewRow,dt_measure_datumRow)
            Dim columnValuesArray() As Object = New Object() {facility_id, sys_loc_code, start_date, datum_value, datum_unit, step_or_linear, datum_desc, ebatch, datum_collect_method_code, total_depth, station_depth, secchi_depth, epi_thermo, thermo_hypo, isothermal_yn}
            rowdt_measure_datumRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdt_measure_datumRow)
            Return rowdt_measure_datumRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByfacility_idsys_loc_codestart_date(ByVal facility_id As Integer, ByVal sys_loc_code As String, ByVal start_date As Date) As dt_measure_datumRow
            Return CType(Me.Rows.Find(New Object() {facility_id, sys_loc_code, start_date}),dt_measure_datumRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dt_measure_datumDataTable = CType(MyBase.Clone,dt_measure_datumDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dt_measure_datumDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnfacility_id = MyBase.Columns("facility_id")
            Me.columnsys_loc_code = MyBase.Columns("sys_loc_code")
            Me.columnstart_date = MyBase.Columns("start_date")
            Me.columndatum_value = MyBase.Columns("datum_value")
            Me.columndatum_unit = MyBase.Columns("datum_unit")
            Me.columnstep_or_linear = MyBase.Columns("step_or_linear")
            Me.columndatum_desc = MyBase.Columns("datum_desc")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columndatum_collect_method_code = MyBase.Columns("datum_collect_method_code")
            Me.columntotal_depth = MyBase.Columns("total_depth")
            Me.columnstation_depth = MyBase.Columns("station_depth")
            Me.columnsecchi_depth = MyBase.Columns("secchi_depth")
            Me.columnepi_thermo = MyBase.Columns("epi_thermo")
            Me.columnthermo_hypo = MyBase.Columns("thermo_hypo")
            Me.columnisothermal_yn = MyBase.Columns("isothermal_yn")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnfacility_id = New Global.System.Data.DataColumn("facility_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_id)
            Me.columnsys_loc_code = New Global.System.Data.DataColumn("sys_loc_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_loc_code)
            Me.columnstart_date = New Global.System.Data.DataColumn("start_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstart_date)
            Me.columndatum_value = New Global.System.Data.DataColumn("datum_value", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatum_value)
            Me.columndatum_unit = New Global.System.Data.DataColumn("datum_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatum_unit)
            Me.columnstep_or_linear = New Global.System.Data.DataColumn("step_or_linear", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstep_or_linear)
            Me.columndatum_desc = New Global.System.Data.DataColumn("datum_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatum_desc)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columndatum_collect_method_code = New Global.System.Data.DataColumn("datum_collect_method_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatum_collect_method_code)
            Me.columntotal_depth = New Global.System.Data.DataColumn("total_depth", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_depth)
            Me.columnstation_depth = New Global.System.Data.DataColumn("station_depth", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstation_depth)
            Me.columnsecchi_depth = New Global.System.Data.DataColumn("secchi_depth", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsecchi_depth)
            Me.columnepi_thermo = New Global.System.Data.DataColumn("epi_thermo", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnepi_thermo)
            Me.columnthermo_hypo = New Global.System.Data.DataColumn("thermo_hypo", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnthermo_hypo)
            Me.columnisothermal_yn = New Global.System.Data.DataColumn("isothermal_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnisothermal_yn)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfacility_id, Me.columnsys_loc_code, Me.columnstart_date}, true))
            Me.columnfacility_id.AllowDBNull = false
            Me.columnsys_loc_code.AllowDBNull = false
            Me.columnstart_date.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdt_measure_datumRow() As dt_measure_datumRow
            Return CType(Me.NewRow,dt_measure_datumRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dt_measure_datumRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dt_measure_datumRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dt_measure_datumRowChangedEvent) Is Nothing) Then
                RaiseEvent dt_measure_datumRowChanged(Me, New dt_measure_datumRowChangeEvent(CType(e.Row,dt_measure_datumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dt_measure_datumRowChangingEvent) Is Nothing) Then
                RaiseEvent dt_measure_datumRowChanging(Me, New dt_measure_datumRowChangeEvent(CType(e.Row,dt_measure_datumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dt_measure_datumRowDeletedEvent) Is Nothing) Then
                RaiseEvent dt_measure_datumRowDeleted(Me, New dt_measure_datumRowChangeEvent(CType(e.Row,dt_measure_datumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dt_measure_datumRowDeletingEvent) Is Nothing) Then
                RaiseEvent dt_measure_datumRowDeleting(Me, New dt_measure_datumRowChangeEvent(CType(e.Row,dt_measure_datumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedt_measure_datumRow(ByVal row As dt_measure_datumRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "dt_measure_datumDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dt_location_parameterDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnfacility_id As Global.System.Data.DataColumn
        
        Private columnsys_loc_code As Global.System.Data.DataColumn
        
        Private columnparam_code As Global.System.Data.DataColumn
        
        Private columnmeasurement_date As Global.System.Data.DataColumn
        
        Private columnparam_value As Global.System.Data.DataColumn
        
        Private columnmeasurement_method As Global.System.Data.DataColumn
        
        Private columnparam_unit As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columntask_code As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_location_parameterRowChanging As dt_location_parameterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_location_parameterRowChanged As dt_location_parameterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_location_parameterRowDeleting As dt_location_parameterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_location_parameterRowDeleted As dt_location_parameterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dt_location_parameter"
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
        Public ReadOnly Property facility_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_loc_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_loc_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property param_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparam_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property measurement_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmeasurement_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property param_valueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparam_value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property measurement_methodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmeasurement_method
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property param_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparam_unit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property task_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntask_code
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dt_location_parameterRow
            Get
                Return CType(Me.Rows(index),dt_location_parameterRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddt_location_parameterRow(ByVal row As dt_location_parameterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddt_location_parameterRow(ByVal facility_id As Integer, ByVal sys_loc_code As String, ByVal param_code As String, ByVal measurement_date As Date, ByVal param_value As String, ByVal measurement_method As String, ByVal param_unit As String, ByVal ebatch As Integer, ByVal remark As String, ByVal task_code As String) As dt_location_parameterRow
            Dim rowdt_location_parameterRow As dt_location_parameterRow = CType(Me.NewRow,dt_location_parameterRow)
            Dim columnValuesArray() As Object = New Object() {facility_id, sys_loc_code, param_code, measurement_date, param_value, measurement_method, param_unit, ebatch, remark, task_code}
            rowdt_location_parameterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdt_location_parameterRow)
            Return rowdt_location_parameterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dt_location_parameterDataTable = CType(MyBase.Clone,dt_location_parameterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dt_location_parameterDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnfacility_id = MyBase.Columns("facility_id")
            Me.columnsys_loc_code = MyBase.Columns("sys_loc_code")
            Me.columnparam_code = MyBase.Columns("param_code")
            Me.columnmeasurement_date = MyBase.Columns("measurement_date")
            Me.columnparam_value = MyBase.Columns("param_value")
            Me.columnmeasurement_method = MyBase.Columns("measurement_method")
            Me.columnparam_unit = MyBase.Columns("param_unit")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columnremark = MyBase.Columns("remark")
            Me.columntask_code = MyBase.Columns("task_code")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnfacility_id = New Global.System.Data.DataColumn("facility_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_id)
            Me.columnsys_loc_code = New Global.System.Data.DataColumn("sys_loc_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_loc_code)
            Me.columnparam_code = New Global.System.Data.DataColumn("param_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparam_code)
            Me.columnmeasurement_date = New Global.System.Data.DataColumn("measurement_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmeasurement_date)
            Me.columnparam_value = New Global.System.Data.DataColumn("param_value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparam_value)
            Me.columnmeasurement_method = New Global.System.Data.DataColumn("measurement_method", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmeasurement_method)
            Me.columnparam_unit = New Global.System.Data.DataColumn("param_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparam_unit)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columntask_code = New Global.System.Data.DataColumn("task_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntask_code)
            Me.columnsys_loc_code.AllowDBNull = false
            Me.columnparam_code.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdt_location_parameterRow() As dt_location_parameterRow
            Return CType(Me.NewRow,dt_location_parameterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dt_location_parameterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dt_location_parameterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dt_location_parameterRowChangedEvent) Is Nothing) Then
                RaiseEvent dt_location_parameterRowChanged(Me, New dt_location_parameterRowChangeEvent(CType(e.Row,dt_location_parameterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dt_location_parameterRowChangingEvent) Is Nothing) Then
                RaiseEvent dt_location_parameterRowChanging(Me, New dt_location_parameterRowChangeEvent(CType(e.Row,dt_location_parameterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dt_location_parameterRowDeletedEvent) Is Nothing) Then
                RaiseEvent dt_location_parameterRowDeleted(Me, New dt_location_parameterRowChangeEvent(CType(e.Row,dt_location_parameterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dt_location_parameterRowDeletingEvent) Is Nothing) Then
                RaiseEvent dt_location_parameterRowDeleting(Me, New dt_location_parameterRowChangeEvent(CType(e.Row,dt_location_parameterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedt_location_parameterRow(ByVal row As dt_location_parameterRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "dt_location_parameterDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dt_basic_resultDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnfacility_id As Global.System.Data.DataColumn
        
        Private columnsys_loc_code As Global.System.Data.DataColumn
        
        Private columncas_rn As Global.System.Data.DataColumn
        
        Private columndepth As Global.System.Data.DataColumn
        
        Private columnresult_date As Global.System.Data.DataColumn
        
        Private columnresult_value As Global.System.Data.DataColumn
        
        Private columnresult_unit As Global.System.Data.DataColumn
        
        Private columncustom_field_1 As Global.System.Data.DataColumn
        
        Private columncustom_field_2 As Global.System.Data.DataColumn
        
        Private columncustom_field_3 As Global.System.Data.DataColumn
        
        Private columnsource As Global.System.Data.DataColumn
        
        Private columnsource_method As Global.System.Data.DataColumn
        
        Private columncustom_field_4 As Global.System.Data.DataColumn
        
        Private columnsource_extent As Global.System.Data.DataColumn
        
        Private columncustom_field_5 As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columnend_depth As Global.System.Data.DataColumn
        
        Private columnsys_sample_code As Global.System.Data.DataColumn
        
        Private columnreportable_yn As Global.System.Data.DataColumn
        
        Private columndepth_unit As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_basic_resultRowChanging As dt_basic_resultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_basic_resultRowChanged As dt_basic_resultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_basic_resultRowDeleting As dt_basic_resultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_basic_resultRowDeleted As dt_basic_resultRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dt_basic_result"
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
        Public ReadOnly Property facility_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_loc_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_loc_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cas_rnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncas_rn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndepth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property result_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresult_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property result_valueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresult_value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property result_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnresult_unit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property source_methodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsource_method
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property source_extentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsource_extent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property end_depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnend_depth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_sample_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_sample_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property reportable_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreportable_yn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property depth_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndepth_unit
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dt_basic_resultRow
            Get
                Return CType(Me.Rows(index),dt_basic_resultRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddt_basic_resultRow(ByVal row As dt_basic_resultRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddt_basic_resultRow(ByVal facility_id As Integer, ByVal sys_loc_code As String, ByVal cas_rn As String, ByVal depth As Decimal, ByVal result_date As Date, ByVal result_value As String, ByVal result_unit As String, ByVal custom_field_1 As String, ByVal custom_field_2 As String, ByVal custom_field_3 As String, ByVal source As String, ByVal source_method As String, ByVal custom_field_4 As String, ByVal source_extent As String, ByVal custom_field_5 As String, ByVal ebatch As Integer, ByVal end_depth As Single, ByVal sys_sample_code As String, ByVal reportable_yn As String, ByVal depth_unit As String) As dt_basic_resultRow
            Dim rowdt_basic_resultRow As dt_basic_resultRow = CType(Me.NewRow,dt_basic_resultRow)
            Dim columnValuesArray() As Object = New Object() {facility_id, sys_loc_code, cas_rn, depth, result_date, result_value, result_unit, custom_field_1, custom_field_2, custom_field_3, source, source_method, custom_field_4, source_extent, custom_field_5, ebatch, end_depth, sys_sample_code, reportable_yn, depth_unit}
            rowdt_basic_resultRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdt_basic_resultRow)
            Return rowdt_basic_resultRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByfacility_idsys_loc_codecas_rndepthresult_date(ByVal facility_id As Integer, ByVal sys_loc_code As String, ByVal cas_rn As String, ByVal depth As Decimal, ByVal result_date As Date) As dt_basic_resultRow
            Return CType(Me.Rows.Find(New Object() {facility_id, sys_loc_code, cas_rn, depth, result_date}),dt_basic_resultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dt_basic_resultDataTable = CType(MyBase.Clone,dt_basic_resultDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dt_basic_resultDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnfacility_id = MyBase.Columns("facility_id")
            Me.columnsys_loc_code = MyBase.Columns("sys_loc_code")
            Me.columncas_rn = MyBase.Columns("cas_rn")
            Me.columndepth = MyBase.Columns("depth")
            Me.columnresult_date = MyBase.Columns("result_date")
            Me.columnresult_value = MyBase.Columns("result_value")
            Me.columnresult_unit = MyBase.Columns("result_unit")
            Me.columncustom_field_1 = MyBase.Columns("custom_field_1")
            Me.columncustom_field_2 = MyBase.Columns("custom_field_2")
            Me.columncustom_field_3 = MyBase.Columns("custom_field_3")
            Me.columnsource = MyBase.Columns("source")
            Me.columnsource_method = MyBase.Columns("source_method")
            Me.columncustom_field_4 = MyBase.Columns("custom_field_4")
            Me.columnsource_extent = MyBase.Columns("source_extent")
            Me.columncustom_field_5 = MyBase.Columns("custom_field_5")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columnend_depth = MyBase.Columns("end_depth")
            Me.columnsys_sample_code = MyBase.Columns("sys_sample_code")
            Me.columnreportable_yn = MyBase.Columns("reportable_yn")
            Me.columndepth_unit = MyBase.Columns("depth_unit")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnfacility_id = New Global.System.Data.DataColumn("facility_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_id)
            Me.columnsys_loc_code = New Global.System.Data.DataColumn("sys_loc_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_loc_code)
            Me.columncas_rn = New Global.System.Data.DataColumn("cas_rn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncas_rn)
            Me.columndepth = New Global.System.Data.DataColumn("depth", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndepth)
            Me.columnresult_date = New Global.System.Data.DataColumn("result_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnresult_date)
            Me.columnresult_value = New Global.System.Data.DataColumn("result_value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnresult_value)
            Me.columnresult_unit = New Global.System.Data.DataColumn("result_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnresult_unit)
            Me.columncustom_field_1 = New Global.System.Data.DataColumn("custom_field_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_1)
            Me.columncustom_field_2 = New Global.System.Data.DataColumn("custom_field_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_2)
            Me.columncustom_field_3 = New Global.System.Data.DataColumn("custom_field_3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_3)
            Me.columnsource = New Global.System.Data.DataColumn("source", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsource)
            Me.columnsource_method = New Global.System.Data.DataColumn("source_method", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsource_method)
            Me.columncustom_field_4 = New Global.System.Data.DataColumn("custom_field_4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_4)
            Me.columnsource_extent = New Global.System.Data.DataColumn("source_extent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsource_extent)
            Me.columncustom_field_5 = New Global.System.Data.DataColumn("custom_field_5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_5)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columnend_depth = New Global.System.Data.DataColumn("end_depth", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnend_depth)
            Me.columnsys_sample_code = New Global.System.Data.DataColumn("sys_sample_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_sample_code)
            Me.columnreportable_yn = New Global.System.Data.DataColumn("reportable_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreportable_yn)
            Me.columndepth_unit = New Global.System.Data.DataColumn("depth_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndepth_unit)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfacility_id, Me.columnsys_loc_code, Me.columncas_rn, Me.columndepth, Me.columnresult_date}, true))
            Me.columnfacility_id.AllowDBNull = false
            Me.columnsys_loc_code.AllowDBNull = false
            Me.columncas_rn.AllowDBNull = false
            Me.columndepth.AllowDBNull = false
            Me.columnresult_date.AllowDBNull = false
            Me.columnresult_value.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdt_basic_resultRow() As dt_basic_resultRow
            Return CType(Me.NewRow,dt_basic_resultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dt_basic_resultRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dt_basic_resultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dt_basic_resultRowChangedEvent) Is Nothing) Then
                RaiseEvent dt_basic_resultRowChanged(Me, New dt_basic_resultRowChangeEvent(CType(e.Row,dt_basic_resultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dt_basic_resultRowChangingEvent) Is Nothing) Then
                RaiseEvent dt_basic_resultRowChanging(Me, New dt_basic_resultRowChangeEvent(CType(e.Row,dt_basic_resultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dt_basic_resultRowDeletedEvent) Is Nothing) Then
                RaiseEvent dt_basic_resultRowDeleted(Me, New dt_basic_resultRowChangeEvent(CType(e.Row,dt_basic_resultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dt_basic_resultRowDeletingEvent) Is Nothing) Then
                RaiseEvent dt_basic_resultRowDeleting(Me, New dt_basic_resultRowChangeEvent(CType(e.Row,dt_basic_resultRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedt_basic_resultRow(ByVal row As dt_basic_resultRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "dt_basic_resultDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class rt_analyteDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columncas_rn As Global.System.Data.DataColumn
        
        Private columnchemical_name As Global.System.Data.DataColumn
        
        Private columnsort_order As Global.System.Data.DataColumn
        
        Private columnanalyte_type As Global.System.Data.DataColumn
        
        Private columnstatus_flag As Global.System.Data.DataColumn
        
        Private columnorganic_yn As Global.System.Data.DataColumn
        
        Private columnanl_short_name As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyteRowChanging As rt_analyteRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyteRowChanged As rt_analyteRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyteRowDeleting As rt_analyteRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyteRowDeleted As rt_analyteRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "rt_analyte"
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
        Public ReadOnly Property cas_rnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncas_rn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property chemical_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnchemical_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sort_orderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsort_order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property analyte_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalyte_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property status_flagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_flag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property organic_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnorganic_yn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property anl_short_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanl_short_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As rt_analyteRow
            Get
                Return CType(Me.Rows(index),rt_analyteRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addrt_analyteRow(ByVal row As rt_analyteRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addrt_analyteRow(ByVal cas_rn As String, ByVal chemical_name As String, ByVal sort_order As Integer, ByVal analyte_type As String, ByVal status_flag As String, ByVal organic_yn As String, ByVal anl_short_name As String, ByVal ebatch As Integer) As rt_analyteRow
            Dim rowrt_analyteRow As rt_analyteRow = CType(Me.NewRow,rt_analyteRow)
            Dim columnValuesArray() As Object = New Object() {cas_rn, chemical_name, sort_order, analyte_type, status_flag, organic_yn, anl_short_name, ebatch}
            rowrt_analyteRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowrt_analyteRow)
            Return rowrt_analyteRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBycas_rn(ByVal cas_rn As String) As rt_analyteRow
            Return CType(Me.Rows.Find(New Object() {cas_rn}),rt_analyteRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rt_analyteDataTable = CType(MyBase.Clone,rt_analyteDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rt_analyteDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncas_rn = MyBase.Columns("cas_rn")
            Me.columnchemical_name = MyBase.Columns("chemical_name")
            Me.columnsort_order = MyBase.Columns("sort_order")
            Me.columnanalyte_type = MyBase.Columns("analyte_type")
            Me.columnstatus_flag = MyBase.Columns("status_flag")
            Me.columnorganic_yn = MyBase.Columns("organic_yn")
            Me.columnanl_short_name = MyBase.Columns("anl_short_name")
            Me.columnebatch = MyBase.Columns("ebatch")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncas_rn = New Global.System.Data.DataColumn("cas_rn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncas_rn)
            Me.columnchemical_name = New Global.System.Data.DataColumn("chemical_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnchemical_name)
            Me.columnsort_order = New Global.System.Data.DataColumn("sort_order", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsort_order)
            Me.columnanalyte_type = New Global.System.Data.DataColumn("analyte_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalyte_type)
            Me.columnstatus_flag = New Global.System.Data.DataColumn("status_flag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_flag)
            Me.columnorganic_yn = New Global.System.Data.DataColumn("organic_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnorganic_yn)
            Me.columnanl_short_name = New Global.System.Data.DataColumn("anl_short_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanl_short_name)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columncas_rn}, true))
            Me.columncas_rn.AllowDBNull = false
            Me.columncas_rn.Unique = true
            Me.columnstatus_flag.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newrt_analyteRow() As rt_analyteRow
            Return CType(Me.NewRow,rt_analyteRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rt_analyteRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rt_analyteRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.rt_analyteRowChangedEvent) Is Nothing) Then
                RaiseEvent rt_analyteRowChanged(Me, New rt_analyteRowChangeEvent(CType(e.Row,rt_analyteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.rt_analyteRowChangingEvent) Is Nothing) Then
                RaiseEvent rt_analyteRowChanging(Me, New rt_analyteRowChangeEvent(CType(e.Row,rt_analyteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.rt_analyteRowDeletedEvent) Is Nothing) Then
                RaiseEvent rt_analyteRowDeleted(Me, New rt_analyteRowChangeEvent(CType(e.Row,rt_analyteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.rt_analyteRowDeletingEvent) Is Nothing) Then
                RaiseEvent rt_analyteRowDeleting(Me, New rt_analyteRowChangeEvent(CType(e.Row,rt_analyteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removert_analyteRow(ByVal row As rt_analyteRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "rt_analyteDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class rt_analyte_detailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columncas_rn As Global.System.Data.DataColumn
        
        Private columnspecific_gravity As Global.System.Data.DataColumn
        
        Private columnformula_weight As Global.System.Data.DataColumn
        
        Private columnacidic_yn As Global.System.Data.DataColumn
        
        Private columnstatus_flag As Global.System.Data.DataColumn
        
        Private columnstandard_unit As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columnintercept As Global.System.Data.DataColumn
        
        Private columncoefficient As Global.System.Data.DataColumn
        
        Private columnuser_var As Global.System.Data.DataColumn
        
        Private columnequivalent_weight As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyte_detailRowChanging As rt_analyte_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyte_detailRowChanged As rt_analyte_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyte_detailRowDeleting As rt_analyte_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_analyte_detailRowDeleted As rt_analyte_detailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "rt_analyte_detail"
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
        Public ReadOnly Property cas_rnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncas_rn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property specific_gravityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnspecific_gravity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property formula_weightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnformula_weight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property acidic_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnacidic_yn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property status_flagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_flag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property standard_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstandard_unit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property interceptColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintercept
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property coefficientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncoefficient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property user_varColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuser_var
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property equivalent_weightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnequivalent_weight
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As rt_analyte_detailRow
            Get
                Return CType(Me.Rows(index),rt_analyte_detailRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addrt_analyte_detailRow(ByVal row As rt_analyte_detailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addrt_analyte_detailRow(ByVal cas_rn As String, ByVal specific_gravity As Single, ByVal formula_weight As Integer, ByVal acidic_yn As String, ByVal status_flag As String, ByVal standard_unit As String, ByVal ebatch As Integer, ByVal intercept As Single, ByVal coefficient As Single, ByVal user_var As String, ByVal equivalent_weight As Single) As rt_analyte_detailRow
            Dim rowrt_analyte_detailRow As rt_analyte_detailRow = CType(Me.NewRow,rt_analyte_detailRow)
            Dim columnValuesArray() As Object = New Object() {cas_rn, specific_gravity, formula_weight, acidic_yn, status_flag, standard_unit, ebatch, intercept, coefficient, user_var, equivalent_weight}
            rowrt_analyte_detailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowrt_analyte_detailRow)
            Return rowrt_analyte_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBycas_rn(ByVal cas_rn As String) As rt_analyte_detailRow
            Return CType(Me.Rows.Find(New Object() {cas_rn}),rt_analyte_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rt_analyte_detailDataTable = CType(MyBase.Clone,rt_analyte_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rt_analyte_detailDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncas_rn = MyBase.Columns("cas_rn")
            Me.columnspecific_gravity = MyBase.Columns("specific_gravity")
            Me.columnformula_weight = MyBase.Columns("formula_weight")
            Me.columnacidic_yn = MyBase.Columns("acidic_yn")
            Me.columnstatus_flag = MyBase.Columns("status_flag")
            Me.columnstandard_unit = MyBase.Columns("standard_unit")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columnintercept = MyBase.Columns("intercept")
            Me.columncoefficient = MyBase.Columns("coefficient")
            Me.columnuser_var = MyBase.Columns("user_var")
            Me.columnequivalent_weight = MyBase.Columns("equivalent_weight")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncas_rn = New Global.System.Data.DataColumn("cas_rn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncas_rn)
            Me.columnspecific_gravity = New Global.System.Data.DataColumn("specific_gravity", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnspecific_gravity)
            Me.columnformula_weight = New Global.System.Data.DataColumn("formula_weight", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnformula_weight)
            Me.columnacidic_yn = New Global.System.Data.DataColumn("acidic_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnacidic_yn)
            Me.columnstatus_flag = New Global.System.Data.DataColumn("status_flag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_flag)
            Me.columnstandard_unit = New Global.System.Data.DataColumn("standard_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstandard_unit)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columnintercept = New Global.System.Data.DataColumn("intercept", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintercept)
            Me.columncoefficient = New Global.System.Data.DataColumn("coefficient", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncoefficient)
            Me.columnuser_var = New Global.System.Data.DataColumn("user_var", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuser_var)
            Me.columnequivalent_weight = New Global.System.Data.DataColumn("equivalent_weight", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnequivalent_weight)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columncas_rn}, true))
            Me.columncas_rn.AllowDBNull = false
            Me.columncas_rn.Unique = true
            Me.columnstatus_flag.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newrt_analyte_detailRow() As rt_analyte_detailRow
            Return CType(Me.NewRow,rt_analyte_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rt_analyte_detailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rt_analyte_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.rt_analyte_detailRowChangedEvent) Is Nothing) Then
                RaiseEvent rt_analyte_detailRowChanged(Me, New rt_analyte_detailRowChangeEvent(CType(e.Row,rt_analyte_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.rt_analyte_detailRowChangingEvent) Is Nothing) Then
                RaiseEvent rt_analyte_detailRowChanging(Me, New rt_analyte_detailRowChangeEvent(CType(e.Row,rt_analyte_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.rt_analyte_detailRowDeletedEvent) Is Nothing) Then
                RaiseEvent rt_analyte_detailRowDeleted(Me, New rt_analyte_detailRowChangeEvent(CType(e.Row,rt_analyte_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.rt_analyte_detailRowDeletingEvent) Is Nothing) Then
                RaiseEvent rt_analyte_detailRowDeleting(Me, New rt_analyte_detailRowChangeEvent(CType(e.Row,rt_analyte_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removert_analyte_detailRow(ByVal row As rt_analyte_detailRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "rt_analyte_detailDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class rt_location_param_typeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnparam_code As Global.System.Data.DataColumn
        
        Private columnparam_desc As Global.System.Data.DataColumn
        
        Private columnstatus_flag As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columnuser_var As Global.System.Data.DataColumn
        
        Private columnstandard_unit As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_location_param_typeRowChanging As rt_location_param_typeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_location_param_typeRowChanged As rt_location_param_typeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_location_param_typeRowDeleting As rt_location_param_typeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_location_param_typeRowDeleted As rt_location_param_typeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "rt_location_param_type"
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
        Public ReadOnly Property param_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparam_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property param_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnparam_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property status_flagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_flag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property user_varColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuser_var
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property standard_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstandard_unit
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As rt_location_param_typeRow
            Get
                Return CType(Me.Rows(index),rt_location_param_typeRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addrt_location_param_typeRow(ByVal row As rt_location_param_typeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addrt_location_param_typeRow(ByVal param_code As String, ByVal param_desc As String, ByVal status_flag As String, ByVal ebatch As Integer, ByVal user_var As String, ByVal standard_unit As String) As rt_location_param_typeRow
            Dim rowrt_location_param_typeRow As rt_location_param_typeRow = CType(Me.NewRow,rt_location_param_typeRow)
            Dim columnValuesArray() As Object = New Object() {param_code, param_desc, status_flag, ebatch, user_var, standard_unit}
            rowrt_location_param_typeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowrt_location_param_typeRow)
            Return rowrt_location_param_typeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByparam_code(ByVal param_code As String) As rt_location_param_typeRow
            Return CType(Me.Rows.Find(New Object() {param_code}),rt_location_param_typeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rt_location_param_typeDataTable = CType(MyBase.Clone,rt_location_param_typeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rt_location_param_typeDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnparam_code = MyBase.Columns("param_code")
            Me.columnparam_desc = MyBase.Columns("param_desc")
            Me.columnstatus_flag = MyBase.Columns("status_flag")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columnuser_var = MyBase.Columns("user_var")
            Me.columnstandard_unit = MyBase.Columns("standard_unit")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnparam_code = New Global.System.Data.DataColumn("param_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparam_code)
            Me.columnparam_desc = New Global.System.Data.DataColumn("param_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnparam_desc)
            Me.columnstatus_flag = New Global.System.Data.DataColumn("status_flag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_flag)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columnuser_var = New Global.System.Data.DataColumn("user_var", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuser_var)
            Me.columnstandard_unit = New Global.System.Data.DataColumn("standard_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstandard_unit)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnparam_code}, true))
            Me.columnparam_code.AllowDBNull = false
            Me.columnparam_code.Unique = true
            Me.columnstatus_flag.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newrt_location_param_typeRow() As rt_location_param_typeRow
            Return CType(Me.NewRow,rt_location_param_typeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rt_location_param_typeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rt_location_param_typeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.rt_location_param_typeRowChangedEvent) Is Nothing) Then
                RaiseEvent rt_location_param_typeRowChanged(Me, New rt_location_param_typeRowChangeEvent(CType(e.Row,rt_location_param_typeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.rt_location_param_typeRowChangingEvent) Is Nothing) Then
                RaiseEvent rt_location_param_typeRowChanging(Me, New rt_location_param_typeRowChangeEvent(CType(e.Row,rt_location_param_typeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.rt_location_param_typeRowDeletedEvent) Is Nothing) Then
                RaiseEvent rt_location_param_typeRowDeleted(Me, New rt_location_param_typeRowChangeEvent(CType(e.Row,rt_location_param_typeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.rt_location_param_typeRowDeletingEvent) Is Nothing) Then
                RaiseEvent rt_location_param_typeRowDeleting(Me, New rt_location_param_typeRowChangeEvent(CType(e.Row,rt_location_param_typeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removert_location_param_typeRow(ByVal row As rt_location_param_typeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "rt_location_param_typeDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dt_sampleDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnfacility_id As Global.System.Data.DataColumn
        
        Private columnsample_id As Global.System.Data.DataColumn
        
        Private columnsys_sample_code As Global.System.Data.DataColumn
        
        Private columnsample_name As Global.System.Data.DataColumn
        
        Private columndata_provider As Global.System.Data.DataColumn
        
        Private columnsample_class As Global.System.Data.DataColumn
        
        Private columnsys_loc_code As Global.System.Data.DataColumn
        
        Private columnstart_depth As Global.System.Data.DataColumn
        
        Private columnsample_source As Global.System.Data.DataColumn
        
        Private columndepth_unit As Global.System.Data.DataColumn
        
        Private columnend_depth As Global.System.Data.DataColumn
        
        Private columnsample_desc As Global.System.Data.DataColumn
        
        Private columnsample_date As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columncustom_field_1 As Global.System.Data.DataColumn
        
        Private columncustom_field_2 As Global.System.Data.DataColumn
        
        Private columncustom_field_3 As Global.System.Data.DataColumn
        
        Private columncustom_field_4 As Global.System.Data.DataColumn
        
        Private columncustom_field_5 As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_sampleRowChanging As dt_sampleRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_sampleRowChanged As dt_sampleRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_sampleRowDeleting As dt_sampleRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event dt_sampleRowDeleted As dt_sampleRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dt_sample"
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
        Public ReadOnly Property facility_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sample_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsample_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_sample_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_sample_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sample_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsample_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property data_providerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndata_provider
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sample_classColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsample_class
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sys_loc_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsys_loc_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property start_depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstart_depth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sample_sourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsample_source
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property depth_unitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndepth_unit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property end_depthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnend_depth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sample_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsample_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sample_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsample_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property custom_field_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustom_field_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dt_sampleRow
            Get
                Return CType(Me.Rows(index),dt_sampleRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddt_sampleRow(ByVal row As dt_sampleRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddt_sampleRow(ByVal facility_id As Integer, ByVal sample_id As Integer, ByVal sys_sample_code As String, ByVal sample_name As String, ByVal data_provider As String, ByVal sample_class As String, ByVal sys_loc_code As String, ByVal start_depth As Single, ByVal sample_source As String, ByVal depth_unit As String, ByVal end_depth As Single, ByVal sample_desc As String, ByVal sample_date As Date, ByVal remark As String, ByVal custom_field_1 As String, ByVal custom_field_2 As String, ByVal custom_field_3 As String, ByVal custom_field_4 As String, ByVal custom_field_5 As String, ByVal ebatch As Integer) As dt_sampleRow
            Dim rowdt_sampleRow As dt_sampleRow = CType(Me.NewRow,dt_sampleRow)
            Dim columnValuesArray() As Object = New Object() {facility_id, sample_id, sys_sample_code, sample_name, data_provider, sample_class, sys_loc_code, start_depth, sample_source, depth_unit, end_depth, sample_desc, sample_date, remark, custom_field_1, custom_field_2, custom_field_3, custom_field_4, custom_field_5, ebatch}
            rowdt_sampleRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdt_sampleRow)
            Return rowdt_sampleRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByfacility_idsample_id(ByVal facility_id As Integer, ByVal sample_id As Integer) As dt_sampleRow
            Return CType(Me.Rows.Find(New Object() {facility_id, sample_id}),dt_sampleRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dt_sampleDataTable = CType(MyBase.Clone,dt_sampleDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dt_sampleDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnfacility_id = MyBase.Columns("facility_id")
            Me.columnsample_id = MyBase.Columns("sample_id")
            Me.columnsys_sample_code = MyBase.Columns("sys_sample_code")
            Me.columnsample_name = MyBase.Columns("sample_name")
            Me.columndata_provider = MyBase.Columns("data_provider")
            Me.columnsample_class = MyBase.Columns("sample_class")
            Me.columnsys_loc_code = MyBase.Columns("sys_loc_code")
            Me.columnstart_depth = MyBase.Columns("start_depth")
            Me.columnsample_source = MyBase.Columns("sample_source")
            Me.columndepth_unit = MyBase.Columns("depth_unit")
            Me.columnend_depth = MyBase.Columns("end_depth")
            Me.columnsample_desc = MyBase.Columns("sample_desc")
            Me.columnsample_date = MyBase.Columns("sample_date")
            Me.columnremark = MyBase.Columns("remark")
            Me.columncustom_field_1 = MyBase.Columns("custom_field_1")
            Me.columncustom_field_2 = MyBase.Columns("custom_field_2")
            Me.columncustom_field_3 = MyBase.Columns("custom_field_3")
            Me.columncustom_field_4 = MyBase.Columns("custom_field_4")
            Me.columncustom_field_5 = MyBase.Columns("custom_field_5")
            Me.columnebatch = MyBase.Columns("ebatch")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnfacility_id = New Global.System.Data.DataColumn("facility_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_id)
            Me.columnsample_id = New Global.System.Data.DataColumn("sample_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsample_id)
            Me.columnsys_sample_code = New Global.System.Data.DataColumn("sys_sample_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_sample_code)
            Me.columnsample_name = New Global.System.Data.DataColumn("sample_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsample_name)
            Me.columndata_provider = New Global.System.Data.DataColumn("data_provider", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata_provider)
            Me.columnsample_class = New Global.System.Data.DataColumn("sample_class", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsample_class)
            Me.columnsys_loc_code = New Global.System.Data.DataColumn("sys_loc_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsys_loc_code)
            Me.columnstart_depth = New Global.System.Data.DataColumn("start_depth", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstart_depth)
            Me.columnsample_source = New Global.System.Data.DataColumn("sample_source", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsample_source)
            Me.columndepth_unit = New Global.System.Data.DataColumn("depth_unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndepth_unit)
            Me.columnend_depth = New Global.System.Data.DataColumn("end_depth", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnend_depth)
            Me.columnsample_desc = New Global.System.Data.DataColumn("sample_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsample_desc)
            Me.columnsample_date = New Global.System.Data.DataColumn("sample_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsample_date)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columncustom_field_1 = New Global.System.Data.DataColumn("custom_field_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_1)
            Me.columncustom_field_2 = New Global.System.Data.DataColumn("custom_field_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_2)
            Me.columncustom_field_3 = New Global.System.Data.DataColumn("custom_field_3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_3)
            Me.columncustom_field_4 = New Global.System.Data.DataColumn("custom_field_4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_4)
            Me.columncustom_field_5 = New Global.System.Data.DataColumn("custom_field_5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustom_field_5)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfacility_id, Me.columnsample_id}, true))
            Me.columnfacility_id.AllowDBNull = false
            Me.columnsample_id.AllowDBNull = false
            Me.columnsys_sample_code.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdt_sampleRow() As dt_sampleRow
            Return CType(Me.NewRow,dt_sampleRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dt_sampleRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dt_sampleRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dt_sampleRowChangedEvent) Is Nothing) Then
                RaiseEvent dt_sampleRowChanged(Me, New dt_sampleRowChangeEvent(CType(e.Row,dt_sampleRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dt_sampleRowChangingEvent) Is Nothing) Then
                RaiseEvent dt_sampleRowChanging(Me, New dt_sampleRowChangeEvent(CType(e.Row,dt_sampleRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dt_sampleRowDeletedEvent) Is Nothing) Then
                RaiseEvent dt_sampleRowDeleted(Me, New dt_sampleRowChangeEvent(CType(e.Row,dt_sampleRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dt_sampleRowDeletingEvent) Is Nothing) Then
                RaiseEvent dt_sampleRowDeleting(Me, New dt_sampleRowChangeEvent(CType(e.Row,dt_sampleRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedt_sampleRow(ByVal row As dt_sampleRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "dt_sampleDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class rt_unitDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnunit_code As Global.System.Data.DataColumn
        
        Private columnunit_desc As Global.System.Data.DataColumn
        
        Private columnunit_type As Global.System.Data.DataColumn
        
        Private columnstatus_flag As Global.System.Data.DataColumn
        
        Private columnesri_xy As Global.System.Data.DataColumn
        
        Private columnesri_z As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_unitRowChanging As rt_unitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_unitRowChanged As rt_unitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_unitRowDeleting As rt_unitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_unitRowDeleted As rt_unitRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "rt_unit"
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
        Public ReadOnly Property unit_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunit_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property unit_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunit_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property unit_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunit_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property status_flagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_flag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property esri_xyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnesri_xy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property esri_zColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnesri_z
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As rt_unitRow
            Get
                Return CType(Me.Rows(index),rt_unitRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addrt_unitRow(ByVal row As rt_unitRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addrt_unitRow(ByVal unit_code As String, ByVal unit_desc As String, ByVal unit_type As String, ByVal status_flag As String, ByVal esri_xy As Integer, ByVal esri_z As Integer, ByVal ebatch As Integer) As rt_unitRow
            Dim rowrt_unitRow As rt_unitRow = CType(Me.NewRow,rt_unitRow)
            Dim columnValuesArray() As Object = New Object() {unit_code, unit_desc, unit_type, status_flag, esri_xy, esri_z, ebatch}
            rowrt_unitRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowrt_unitRow)
            Return rowrt_unitRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByunit_code(ByVal unit_code As String) As rt_unitRow
            Return CType(Me.Rows.Find(New Object() {unit_code}),rt_unitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rt_unitDataTable = CType(MyBase.Clone,rt_unitDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rt_unitDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnunit_code = MyBase.Columns("unit_code")
            Me.columnunit_desc = MyBase.Columns("unit_desc")
            Me.columnunit_type = MyBase.Columns("unit_type")
            Me.columnstatus_flag = MyBase.Columns("status_flag")
            Me.columnesri_xy = MyBase.Columns("esri_xy")
            Me.columnesri_z = MyBase.Columns("esri_z")
            Me.columnebatch = MyBase.Columns("ebatch")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnunit_code = New Global.System.Data.DataColumn("unit_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunit_code)
            Me.columnunit_desc = New Global.System.Data.DataColumn("unit_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunit_desc)
            Me.columnunit_type = New Global.System.Data.DataColumn("unit_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunit_type)
            Me.columnstatus_flag = New Global.System.Data.DataColumn("status_flag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_flag)
            Me.columnesri_xy = New Global.System.Data.DataColumn("esri_xy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnesri_xy)
            Me.columnesri_z = New Global.System.Data.DataColumn("esri_z", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnesri_z)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnunit_code}, true))
            Me.columnunit_code.AllowDBNull = false
            Me.columnunit_code.Unique = true
            Me.columnstatus_flag.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newrt_unitRow() As rt_unitRow
            Return CType(Me.NewRow,rt_unitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rt_unitRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rt_unitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.rt_unitRowChangedEvent) Is Nothing) Then
                RaiseEvent rt_unitRowChanged(Me, New rt_unitRowChangeEvent(CType(e.Row,rt_unitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.rt_unitRowChangingEvent) Is Nothing) Then
                RaiseEvent rt_unitRowChanging(Me, New rt_unitRowChangeEvent(CType(e.Row,rt_unitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.rt_unitRowDeletedEvent) Is Nothing) Then
                RaiseEvent rt_unitRowDeleted(Me, New rt_unitRowChangeEvent(CType(e.Row,rt_unitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.rt_unitRowDeletingEvent) Is Nothing) Then
                RaiseEvent rt_unitRowDeleting(Me, New rt_unitRowChangeEvent(CType(e.Row,rt_unitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removert_unitRow(ByVal row As rt_unitRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "rt_unitDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class rt_mth_anl_groupDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnmethod_analyte_group_code As Global.System.Data.DataColumn
        
        Private columnmethod_analyte_group_desc As Global.System.Data.DataColumn
        
        Private columnmethod_analyte_group_owner As Global.System.Data.DataColumn
        
        Private columnmethod_analyte_group_date As Global.System.Data.DataColumn
        
        Private columnshort_name As Global.System.Data.DataColumn
        
        Private columnmethod_yn As Global.System.Data.DataColumn
        
        Private columnstatus_flag As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columnfacility_id As Global.System.Data.DataColumn
        
        Private columngroup_type As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_groupRowChanging As rt_mth_anl_groupRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_groupRowChanged As rt_mth_anl_groupRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_groupRowDeleting As rt_mth_anl_groupRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_groupRowDeleted As rt_mth_anl_groupRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "rt_mth_anl_group"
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
        Public ReadOnly Property method_analyte_group_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmethod_analyte_group_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property method_analyte_group_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmethod_analyte_group_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property method_analyte_group_ownerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmethod_analyte_group_owner
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property method_analyte_group_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmethod_analyte_group_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property short_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshort_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property method_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmethod_yn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property status_flagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_flag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property facility_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfacility_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property group_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngroup_type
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As rt_mth_anl_groupRow
            Get
                Return CType(Me.Rows(index),rt_mth_anl_groupRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addrt_mth_anl_groupRow(ByVal row As rt_mth_anl_groupRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addrt_mth_anl_groupRow(ByVal method_analyte_group_code As String, ByVal method_analyte_group_desc As String, ByVal method_analyte_group_owner As String, ByVal method_analyte_group_date As Date, ByVal short_name As String, ByVal method_yn As String, ByVal status_flag As String, ByVal ebatch As Integer, ByVal facility_id As Integer, ByVal group_type As String) As rt_mth_anl_groupRow
            Dim rowrt_mth_anl_groupRow As rt_mth_anl_groupRow = CType(Me.NewRow,rt_mth_anl_groupRow)
            Dim columnValuesArray() As Object = New Object() {method_analyte_group_code, method_analyte_group_desc, method_analyte_group_owner, method_analyte_group_date, short_name, method_yn, status_flag, ebatch, facility_id, group_type}
            rowrt_mth_anl_groupRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowrt_mth_anl_groupRow)
            Return rowrt_mth_anl_groupRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBymethod_analyte_group_code(ByVal method_analyte_group_code As String) As rt_mth_anl_groupRow
            Return CType(Me.Rows.Find(New Object() {method_analyte_group_code}),rt_mth_anl_groupRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rt_mth_anl_groupDataTable = CType(MyBase.Clone,rt_mth_anl_groupDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rt_mth_anl_groupDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnmethod_analyte_group_code = MyBase.Columns("method_analyte_group_code")
            Me.columnmethod_analyte_group_desc = MyBase.Columns("method_analyte_group_desc")
            Me.columnmethod_analyte_group_owner = MyBase.Columns("method_analyte_group_owner")
            Me.columnmethod_analyte_group_date = MyBase.Columns("method_analyte_group_date")
            Me.columnshort_name = MyBase.Columns("short_name")
            Me.columnmethod_yn = MyBase.Columns("method_yn")
            Me.columnstatus_flag = MyBase.Columns("status_flag")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columnfacility_id = MyBase.Columns("facility_id")
            Me.columngroup_type = MyBase.Columns("group_type")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnmethod_analyte_group_code = New Global.System.Data.DataColumn("method_analyte_group_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_analyte_group_code)
            Me.columnmethod_analyte_group_desc = New Global.System.Data.DataColumn("method_analyte_group_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_analyte_group_desc)
            Me.columnmethod_analyte_group_owner = New Global.System.Data.DataColumn("method_analyte_group_owner", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_analyte_group_owner)
            Me.columnmethod_analyte_group_date = New Global.System.Data.DataColumn("method_analyte_group_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_analyte_group_date)
            Me.columnshort_name = New Global.System.Data.DataColumn("short_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshort_name)
            Me.columnmethod_yn = New Global.System.Data.DataColumn("method_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_yn)
            Me.columnstatus_flag = New Global.System.Data.DataColumn("status_flag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_flag)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columnfacility_id = New Global.System.Data.DataColumn("facility_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfacility_id)
            Me.columngroup_type = New Global.System.Data.DataColumn("group_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngroup_type)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnmethod_analyte_group_code}, true))
            Me.columnmethod_analyte_group_code.AllowDBNull = false
            Me.columnmethod_analyte_group_code.Unique = true
            Me.columnstatus_flag.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newrt_mth_anl_groupRow() As rt_mth_anl_groupRow
            Return CType(Me.NewRow,rt_mth_anl_groupRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rt_mth_anl_groupRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rt_mth_anl_groupRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.rt_mth_anl_groupRowChangedEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_groupRowChanged(Me, New rt_mth_anl_groupRowChangeEvent(CType(e.Row,rt_mth_anl_groupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.rt_mth_anl_groupRowChangingEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_groupRowChanging(Me, New rt_mth_anl_groupRowChangeEvent(CType(e.Row,rt_mth_anl_groupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.rt_mth_anl_groupRowDeletedEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_groupRowDeleted(Me, New rt_mth_anl_groupRowChangeEvent(CType(e.Row,rt_mth_anl_groupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.rt_mth_anl_groupRowDeletingEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_groupRowDeleting(Me, New rt_mth_anl_groupRowChangeEvent(CType(e.Row,rt_mth_anl_groupRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removert_mth_anl_groupRow(ByVal row As rt_mth_anl_groupRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "rt_mth_anl_groupDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class rt_mth_anl_group_memberDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnmethod_analyte_group_code As Global.System.Data.DataColumn
        
        Private columndisplay_order As Global.System.Data.DataColumn
        
        Private columncas_rn As Global.System.Data.DataColumn
        
        Private columnanalytic_method As Global.System.Data.DataColumn
        
        Private columntotal_or_dissolved As Global.System.Data.DataColumn
        
        Private columnmatrix As Global.System.Data.DataColumn
        
        Private columnreport_order As Global.System.Data.DataColumn
        
        Private columndefault_detect_limit As Global.System.Data.DataColumn
        
        Private columndefault_units As Global.System.Data.DataColumn
        
        Private columndefault_qualifier As Global.System.Data.DataColumn
        
        Private columnreporting_detect_limit As Global.System.Data.DataColumn
        
        Private columnreporting_units As Global.System.Data.DataColumn
        
        Private columnstatus_flag As Global.System.Data.DataColumn
        
        Private columnebatch As Global.System.Data.DataColumn
        
        Private columnchemical_name As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_group_memberRowChanging As rt_mth_anl_group_memberRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_group_memberRowChanged As rt_mth_anl_group_memberRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_group_memberRowDeleting As rt_mth_anl_group_memberRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event rt_mth_anl_group_memberRowDeleted As rt_mth_anl_group_memberRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "rt_mth_anl_group_member"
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
        Public ReadOnly Property method_analyte_group_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmethod_analyte_group_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property display_orderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndisplay_order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cas_rnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncas_rn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property analytic_methodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnanalytic_method
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_or_dissolvedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_or_dissolved
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property matrixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmatrix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property report_orderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreport_order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property default_detect_limitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndefault_detect_limit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property default_unitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndefault_units
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property default_qualifierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndefault_qualifier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property reporting_detect_limitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreporting_detect_limit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property reporting_unitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreporting_units
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property status_flagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_flag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ebatchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnebatch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property chemical_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnchemical_name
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As rt_mth_anl_group_memberRow
            Get
                Return CType(Me.Rows(index),rt_mth_anl_group_memberRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addrt_mth_anl_group_memberRow(ByVal row As rt_mth_anl_group_memberRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addrt_mth_anl_group_memberRow(ByVal method_analyte_group_code As String, ByVal display_order As Short, ByVal cas_rn As String, ByVal analytic_method As String, ByVal total_or_dissolved As String, ByVal matrix As String, ByVal report_order As Short, ByVal default_detect_limit As String, ByVal default_units As String, ByVal default_qualifier As String, ByVal reporting_detect_limit As String, ByVal reporting_units As String, ByVal status_flag As String, ByVal ebatch As Integer, ByVal chemical_name As String) As rt_mth_anl_group_memberRow
            Dim rowrt_mth_anl_group_memberRow As rt_mth_anl_group_memberRow = CType(Me.NewRow,rt_mth_anl_group_memberRow)
            Dim columnValuesArray() As Object = New Object() {method_analyte_group_code, display_order, cas_rn, analytic_method, total_or_dissolved, matrix, report_order, default_detect_limit, default_units, default_qualifier, reporting_detect_limit, reporting_units, status_flag, ebatch, chemical_name}
            rowrt_mth_anl_group_memberRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowrt_mth_anl_group_memberRow)
            Return rowrt_mth_anl_group_memberRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBymethod_analyte_group_codecas_rn(ByVal method_analyte_group_code As String, ByVal cas_rn As String) As rt_mth_anl_group_memberRow
            Return CType(Me.Rows.Find(New Object() {method_analyte_group_code, cas_rn}),rt_mth_anl_group_memberRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rt_mth_anl_group_memberDataTable = CType(MyBase.Clone,rt_mth_anl_group_memberDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rt_mth_anl_group_memberDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnmethod_analyte_group_code = MyBase.Columns("method_analyte_group_code")
            Me.columndisplay_order = MyBase.Columns("display_order")
            Me.columncas_rn = MyBase.Columns("cas_rn")
            Me.columnanalytic_method = MyBase.Columns("analytic_method")
            Me.columntotal_or_dissolved = MyBase.Columns("total_or_dissolved")
            Me.columnmatrix = MyBase.Columns("matrix")
            Me.columnreport_order = MyBase.Columns("report_order")
            Me.columndefault_detect_limit = MyBase.Columns("default_detect_limit")
            Me.columndefault_units = MyBase.Columns("default_units")
            Me.columndefault_qualifier = MyBase.Columns("default_qualifier")
            Me.columnreporting_detect_limit = MyBase.Columns("reporting_detect_limit")
            Me.columnreporting_units = MyBase.Columns("reporting_units")
            Me.columnstatus_flag = MyBase.Columns("status_flag")
            Me.columnebatch = MyBase.Columns("ebatch")
            Me.columnchemical_name = MyBase.Columns("chemical_name")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnmethod_analyte_group_code = New Global.System.Data.DataColumn("method_analyte_group_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmethod_analyte_group_code)
            Me.columndisplay_order = New Global.System.Data.DataColumn("display_order", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndisplay_order)
            Me.columncas_rn = New Global.System.Data.DataColumn("cas_rn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncas_rn)
            Me.columnanalytic_method = New Global.System.Data.DataColumn("analytic_method", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnanalytic_method)
            Me.columntotal_or_dissolved = New Global.System.Data.DataColumn("total_or_dissolved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_or_dissolved)
            Me.columnmatrix = New Global.System.Data.DataColumn("matrix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmatrix)
            Me.columnreport_order = New Global.System.Data.DataColumn("report_order", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreport_order)
            Me.columndefault_detect_limit = New Global.System.Data.DataColumn("default_detect_limit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndefault_detect_limit)
            Me.columndefault_units = New Global.System.Data.DataColumn("default_units", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndefault_units)
            Me.columndefault_qualifier = New Global.System.Data.DataColumn("default_qualifier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndefault_qualifier)
            Me.columnreporting_detect_limit = New Global.System.Data.DataColumn("reporting_detect_limit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreporting_detect_limit)
            Me.columnreporting_units = New Global.System.Data.DataColumn("reporting_units", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreporting_units)
            Me.columnstatus_flag = New Global.System.Data.DataColumn("status_flag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_flag)
            Me.columnebatch = New Global.System.Data.DataColumn("ebatch", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnebatch)
            Me.columnchemical_name = New Global.System.Data.DataColumn("chemical_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnchemical_name)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnmethod_analyte_group_code, Me.columncas_rn}, true))
            Me.columnmethod_analyte_group_code.AllowDBNull = false
            Me.columndisplay_order.AllowDBNull = false
            Me.columncas_rn.AllowDBNull = false
            Me.columnstatus_flag.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newrt_mth_anl_group_memberRow() As rt_mth_anl_group_memberRow
            Return CType(Me.NewRow,rt_mth_anl_group_memberRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rt_mth_anl_group_memberRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rt_mth_anl_group_memberRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.rt_mth_anl_group_memberRowChangedEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_group_memberRowChanged(Me, New rt_mth_anl_group_memberRowChangeEvent(CType(e.Row,rt_mth_anl_group_memberRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.rt_mth_anl_group_memberRowChangingEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_group_memberRowChanging(Me, New rt_mth_anl_group_memberRowChangeEvent(CType(e.Row,rt_mth_anl_group_memberRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.rt_mth_anl_group_memberRowDeletedEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_group_memberRowDeleted(Me, New rt_mth_anl_group_memberRowChangeEvent(CType(e.Row,rt_mth_anl_group_memberRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.rt_mth_anl_group_memberRowDeletingEvent) Is Nothing) Then
                RaiseEvent rt_mth_anl_group_memberRowDeleting(Me, New rt_mth_anl_group_memberRowChangeEvent(CType(e.Row,rt_mth_anl_group_memberRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removert_mth_anl_group_memberRow(ByVal row As rt_mth_anl_group_memberRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As EventDataSet = New EventDataSet()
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
            attribute2.FixedValue = "rt_mth_anl_group_memberDataTable"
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
    Partial Public Class dt_facilityRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledt_facility = CType(Me.Table,dt_facilityDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_id() As Integer
            Get
                Return CType(Me(Me.tabledt_facility.facility_idColumn),Integer)
            End Get
            Set
                Me(Me.tabledt_facility.facility_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_code() As String
            Get
                Return CType(Me(Me.tabledt_facility.facility_codeColumn),String)
            End Get
            Set
                Me(Me.tabledt_facility.facility_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property prp_agency() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.prp_agencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'prp_agency' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.prp_agencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data_provider() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.data_providerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'data_provider' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.data_providerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_type() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.facility_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'facility_type' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.facility_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property program_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.program_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'program_code' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.program_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.facility_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'facility_name' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.facility_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property address_1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.address_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'address_1' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.address_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property address_2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.address_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'address_2' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.address_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property city() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.cityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'city' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.cityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property county() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.countyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'county' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.countyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property state() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.stateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'state' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.stateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property country() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.countryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'country' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.countryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property postal_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.postal_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'postal_code' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.postal_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property coord_type_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.coord_type_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'coord_type_code' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.coord_type_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property phone_number() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.phone_numberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'phone_number' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.phone_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alt_phone_number() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.alt_phone_numberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alt_phone_number' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.alt_phone_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fax_number() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.fax_numberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fax_number' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.fax_numberColumn) = value
            End Set
        End Property
    End Class
    
End Class
