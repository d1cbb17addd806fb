Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dt_sampleRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property depth_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.depth_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'depth_unit' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.depth_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property end_depth() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.end_depthColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'end_depth' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.end_depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sample_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.sample_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sample_desc' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.sample_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sample_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.sample_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sample_date' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.sample_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remark() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.remarkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remark' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.remarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.custom_field_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_1' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.custom_field_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.custom_field_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_2' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.custom_field_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_3() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.custom_field_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_3' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.custom_field_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_4() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.custom_field_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_4' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.custom_field_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_5() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.custom_field_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_5' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.custom_field_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issample_nameNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.sample_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsample_nameNull()
            Me(Me.tabledt_sample.sample_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdata_providerNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.data_providerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdata_providerNull()
            Me(Me.tabledt_sample.data_providerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issample_classNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.sample_classColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsample_classNull()
            Me(Me.tabledt_sample.sample_classColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issys_loc_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.sys_loc_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsys_loc_codeNull()
            Me(Me.tabledt_sample.sys_loc_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstart_depthNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.start_depthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstart_depthNull()
            Me(Me.tabledt_sample.start_depthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issample_sourceNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.sample_sourceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsample_sourceNull()
            Me(Me.tabledt_sample.sample_sourceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdepth_unitNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.depth_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdepth_unitNull()
            Me(Me.tabledt_sample.depth_unitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isend_depthNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.end_depthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setend_depthNull()
            Me(Me.tabledt_sample.end_depthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issample_descNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.sample_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsample_descNull()
            Me(Me.tabledt_sample.sample_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issample_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.sample_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsample_dateNull()
            Me(Me.tabledt_sample.sample_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsremarkNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.remarkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetremarkNull()
            Me(Me.tabledt_sample.remarkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_1Null() As Boolean
            Return Me.IsNull(Me.tabledt_sample.custom_field_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_1Null()
            Me(Me.tabledt_sample.custom_field_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_2Null() As Boolean
            Return Me.IsNull(Me.tabledt_sample.custom_field_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_2Null()
            Me(Me.tabledt_sample.custom_field_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_3Null() As Boolean
            Return Me.IsNull(Me.tabledt_sample.custom_field_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_3Null()
            Me(Me.tabledt_sample.custom_field_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_4Null() As Boolean
            Return Me.IsNull(Me.tabledt_sample.custom_field_4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_4Null()
            Me(Me.tabledt_sample.custom_field_4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_5Null() As Boolean
            Return Me.IsNull(Me.tabledt_sample.custom_field_5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_5Null()
            Me(Me.tabledt_sample.custom_field_5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tabledt_sample.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tabledt_sample.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_unitRow
        Inherits Global.System.Data.DataRow
        
        Private tablert_unit As rt_unitDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablert_unit = CType(Me.Table,rt_unitDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unit_code() As String
            Get
                Return CType(Me(Me.tablert_unit.unit_codeColumn),String)
            End Get
            Set
                Me(Me.tablert_unit.unit_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unit_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_unit.unit_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unit_desc' in table 'rt_unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_unit.unit_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unit_type() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_unit.unit_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unit_type' in table 'rt_unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_unit.unit_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status_flag() As String
            Get
                Return CType(Me(Me.tablert_unit.status_flagColumn),String)
            End Get
            Set
                Me(Me.tablert_unit.status_flagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property esri_xy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_unit.esri_xyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'esri_xy' in table 'rt_unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_unit.esri_xyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property esri_z() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_unit.esri_zColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'esri_z' in table 'rt_unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_unit.esri_zColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_unit.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'rt_unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_unit.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isunit_descNull() As Boolean
            Return Me.IsNull(Me.tablert_unit.unit_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setunit_descNull()
            Me(Me.tablert_unit.unit_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isunit_typeNull() As Boolean
            Return Me.IsNull(Me.tablert_unit.unit_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setunit_typeNull()
            Me(Me.tablert_unit.unit_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isesri_xyNull() As Boolean
            Return Me.IsNull(Me.tablert_unit.esri_xyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setesri_xyNull()
            Me(Me.tablert_unit.esri_xyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isesri_zNull() As Boolean
            Return Me.IsNull(Me.tablert_unit.esri_zColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setesri_zNull()
            Me(Me.tablert_unit.esri_zColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tablert_unit.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tablert_unit.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class rt_mth_anl_groupRow
        Inherits Global.System.Data.DataRow
        
        Private tablert_mth_anl_group As rt_mth_anl_groupDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablert_mth_anl_group = CType(Me.Table,rt_mth_anl_groupDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property method_analyte_group_code() As String
            Get
                Return CType(Me(Me.tablert_mth_anl_group.method_analyte_group_codeColumn),String)
            End Get
            Set
                Me(Me.tablert_mth_anl_group.method_analyte_group_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property method_analyte_group_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.method_analyte_group_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'method_analyte_group_desc' in table 'rt_mth_anl_group' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.method_analyte_group_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property method_analyte_group_owner() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.method_analyte_group_ownerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'method_analyte_group_owner' in table 'rt_mth_anl_group' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.method_analyte_group_ownerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property method_analyte_group_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.method_analyte_group_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'method_analyte_group_date' in table 'rt_mth_anl_group' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.method_analyte_group_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property short_name() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.short_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'short_name' in table 'rt_mth_anl_group' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.short_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property method_yn() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.method_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'method_yn' in table 'rt_mth_anl_group' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.method_ynColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status_flag() As String
            Get
                Return CType(Me(Me.tablert_mth_anl_group.status_flagColumn),String)
            End Get
            Set
                Me(Me.tablert_mth_anl_group.status_flagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'rt_mth_anl_group' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.facility_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'facility_id' in table 'rt_mth_anl_group' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.facility_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property group_type() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group.group_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'group_type' in table 'rt_mth_anl_group' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group.group_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismethod_analyte_group_descNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.method_analyte_group_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmethod_analyte_group_descNull()
            Me(Me.tablert_mth_anl_group.method_analyte_group_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismethod_analyte_group_ownerNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.method_analyte_group_ownerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmethod_analyte_group_ownerNull()
            Me(Me.tablert_mth_anl_group.method_analyte_group_ownerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismethod_analyte_group_dateNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.method_analyte_group_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmethod_analyte_group_dateNull()
            Me(Me.tablert_mth_anl_group.method_analyte_group_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshort_nameNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.short_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshort_nameNull()
            Me(Me.tablert_mth_anl_group.short_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismethod_ynNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.method_ynColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmethod_ynNull()
            Me(Me.tablert_mth_anl_group.method_ynColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tablert_mth_anl_group.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfacility_idNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.facility_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfacility_idNull()
            Me(Me.tablert_mth_anl_group.facility_idColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
