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
        
    End Class
    
End Class
