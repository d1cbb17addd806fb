Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dt_basic_resultRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsys_sample_codeNull()
            Me(Me.tabledt_basic_result.sys_sample_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isreportable_ynNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.reportable_ynColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setreportable_ynNull()
            Me(Me.tabledt_basic_result.reportable_ynColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdepth_unitNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.depth_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdepth_unitNull()
            Me(Me.tabledt_basic_result.depth_unitColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_analyteRow
        Inherits Global.System.Data.DataRow
        
        Private tablert_analyte As rt_analyteDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablert_analyte = CType(Me.Table,rt_analyteDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cas_rn() As String
            Get
                Return CType(Me(Me.tablert_analyte.cas_rnColumn),String)
            End Get
            Set
                Me(Me.tablert_analyte.cas_rnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property chemical_name() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte.chemical_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'chemical_name' in table 'rt_analyte' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte.chemical_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sort_order() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte.sort_orderColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sort_order' in table 'rt_analyte' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte.sort_orderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property analyte_type() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte.analyte_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'analyte_type' in table 'rt_analyte' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte.analyte_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status_flag() As String
            Get
                Return CType(Me(Me.tablert_analyte.status_flagColumn),String)
            End Get
            Set
                Me(Me.tablert_analyte.status_flagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property organic_yn() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte.organic_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'organic_yn' in table 'rt_analyte' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte.organic_ynColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property anl_short_name() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte.anl_short_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'anl_short_name' in table 'rt_analyte' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte.anl_short_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'rt_analyte' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ischemical_nameNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte.chemical_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setchemical_nameNull()
            Me(Me.tablert_analyte.chemical_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issort_orderNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte.sort_orderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsort_orderNull()
            Me(Me.tablert_analyte.sort_orderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isanalyte_typeNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte.analyte_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setanalyte_typeNull()
            Me(Me.tablert_analyte.analyte_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isorganic_ynNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte.organic_ynColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setorganic_ynNull()
            Me(Me.tablert_analyte.organic_ynColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isanl_short_nameNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte.anl_short_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setanl_short_nameNull()
            Me(Me.tablert_analyte.anl_short_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tablert_analyte.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_analyte_detailRow
        Inherits Global.System.Data.DataRow
        
        Private tablert_analyte_detail As rt_analyte_detailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablert_analyte_detail = CType(Me.Table,rt_analyte_detailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cas_rn() As String
            Get
                Return CType(Me(Me.tablert_analyte_detail.cas_rnColumn),String)
            End Get
            Set
                Me(Me.tablert_analyte_detail.cas_rnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property specific_gravity() As Single
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.specific_gravityColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'specific_gravity' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.specific_gravityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property formula_weight() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.formula_weightColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'formula_weight' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.formula_weightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property acidic_yn() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.acidic_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'acidic_yn' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.acidic_ynColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status_flag() As String
            Get
                Return CType(Me(Me.tablert_analyte_detail.status_flagColumn),String)
            End Get
            Set
                Me(Me.tablert_analyte_detail.status_flagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property standard_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.standard_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'standard_unit' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.standard_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property intercept() As Single
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.interceptColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'intercept' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.interceptColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property coefficient() As Single
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.coefficientColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'coefficient' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.coefficientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property user_var() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.user_varColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'user_var' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.user_varColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property equivalent_weight() As Single
            Get
                Try 
                    Return CType(Me(Me.tablert_analyte_detail.equivalent_weightColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'equivalent_weight' in table 'rt_analyte_detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_analyte_detail.equivalent_weightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isspecific_gravityNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.specific_gravityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setspecific_gravityNull()
            Me(Me.tablert_analyte_detail.specific_gravityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isformula_weightNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.formula_weightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setformula_weightNull()
            Me(Me.tablert_analyte_detail.formula_weightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isacidic_ynNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.acidic_ynColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setacidic_ynNull()
            Me(Me.tablert_analyte_detail.acidic_ynColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstandard_unitNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.standard_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstandard_unitNull()
            Me(Me.tablert_analyte_detail.standard_unitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tablert_analyte_detail.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsinterceptNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.interceptColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetinterceptNull()
            Me(Me.tablert_analyte_detail.interceptColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscoefficientNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.coefficientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcoefficientNull()
            Me(Me.tablert_analyte_detail.coefficientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isuser_varNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.user_varColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setuser_varNull()
            Me(Me.tablert_analyte_detail.user_varColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isequivalent_weightNull() As Boolean
            Return Me.IsNull(Me.tablert_analyte_detail.equivalent_weightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setequivalent_weightNull()
            Me(Me.tablert_analyte_detail.equivalent_weightColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_location_param_typeRow
        Inherits Global.System.Data.DataRow
        
        Private tablert_location_param_type As rt_location_param_typeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablert_location_param_type = CType(Me.Table,rt_location_param_typeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property param_code() As String
            Get
                Return CType(Me(Me.tablert_location_param_type.param_codeColumn),String)
            End Get
            Set
                Me(Me.tablert_location_param_type.param_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property param_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_location_param_type.param_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'param_desc' in table 'rt_location_param_type' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_location_param_type.param_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status_flag() As String
            Get
                Return CType(Me(Me.tablert_location_param_type.status_flagColumn),String)
            End Get
            Set
                Me(Me.tablert_location_param_type.status_flagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_location_param_type.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'rt_location_param_type' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_location_param_type.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property user_var() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_location_param_type.user_varColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'user_var' in table 'rt_location_param_type' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_location_param_type.user_varColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property standard_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_location_param_type.standard_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'standard_unit' in table 'rt_location_param_type' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_location_param_type.standard_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isparam_descNull() As Boolean
            Return Me.IsNull(Me.tablert_location_param_type.param_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setparam_descNull()
            Me(Me.tablert_location_param_type.param_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tablert_location_param_type.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tablert_location_param_type.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isuser_varNull() As Boolean
            Return Me.IsNull(Me.tablert_location_param_type.user_varColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setuser_varNull()
            Me(Me.tablert_location_param_type.user_varColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstandard_unitNull() As Boolean
            Return Me.IsNull(Me.tablert_location_param_type.standard_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstandard_unitNull()
            Me(Me.tablert_location_param_type.standard_unitColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dt_sampleRow
        Inherits Global.System.Data.DataRow
        
        Private tabledt_sample As dt_sampleDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledt_sample = CType(Me.Table,dt_sampleDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_id() As Integer
            Get
                Return CType(Me(Me.tabledt_sample.facility_idColumn),Integer)
            End Get
            Set
                Me(Me.tabledt_sample.facility_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sample_id() As Integer
            Get
                Return CType(Me(Me.tabledt_sample.sample_idColumn),Integer)
            End Get
            Set
                Me(Me.tabledt_sample.sample_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_sample_code() As String
            Get
                Return CType(Me(Me.tabledt_sample.sys_sample_codeColumn),String)
            End Get
            Set
                Me(Me.tabledt_sample.sys_sample_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sample_name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.sample_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sample_name' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.sample_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data_provider() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.data_providerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'data_provider' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.data_providerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sample_class() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.sample_classColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sample_class' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.sample_classColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_loc_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.sys_loc_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sys_loc_code' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.sys_loc_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property start_depth() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.start_depthColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'start_depth' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.start_depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sample_source() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_sample.sample_sourceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sample_source' in table 'dt_sample' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_sample.sample_sourceColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
