Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dt_measure_datumRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdatum_descNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.datum_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdatum_descNull()
            Me(Me.tabledt_measure_datum.datum_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tabledt_measure_datum.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdatum_collect_method_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.datum_collect_method_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdatum_collect_method_codeNull()
            Me(Me.tabledt_measure_datum.datum_collect_method_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_depthNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.total_depthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_depthNull()
            Me(Me.tabledt_measure_datum.total_depthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstation_depthNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.station_depthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstation_depthNull()
            Me(Me.tabledt_measure_datum.station_depthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issecchi_depthNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.secchi_depthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsecchi_depthNull()
            Me(Me.tabledt_measure_datum.secchi_depthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isepi_thermoNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.epi_thermoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setepi_thermoNull()
            Me(Me.tabledt_measure_datum.epi_thermoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isthermo_hypoNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.thermo_hypoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setthermo_hypoNull()
            Me(Me.tabledt_measure_datum.thermo_hypoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isisothermal_ynNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.isothermal_ynColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setisothermal_ynNull()
            Me(Me.tabledt_measure_datum.isothermal_ynColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dt_location_parameterRow
        Inherits Global.System.Data.DataRow
        
        Private tabledt_location_parameter As dt_location_parameterDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledt_location_parameter = CType(Me.Table,dt_location_parameterDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.facility_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'facility_id' in table 'dt_location_parameter' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.facility_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_loc_code() As String
            Get
                Return CType(Me(Me.tabledt_location_parameter.sys_loc_codeColumn),String)
            End Get
            Set
                Me(Me.tabledt_location_parameter.sys_loc_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property param_code() As String
            Get
                Return CType(Me(Me.tabledt_location_parameter.param_codeColumn),String)
            End Get
            Set
                Me(Me.tabledt_location_parameter.param_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property measurement_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.measurement_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'measurement_date' in table 'dt_location_parameter' is DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.measurement_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property param_value() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.param_valueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'param_value' in table 'dt_location_parameter' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.param_valueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property measurement_method() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.measurement_methodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'measurement_method' in table 'dt_location_parameter' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.measurement_methodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property param_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.param_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'param_unit' in table 'dt_location_parameter' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.param_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'dt_location_parameter' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remark() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.remarkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remark' in table 'dt_location_parameter' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.remarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property task_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location_parameter.task_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'task_code' in table 'dt_location_parameter' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location_parameter.task_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfacility_idNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.facility_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfacility_idNull()
            Me(Me.tabledt_location_parameter.facility_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismeasurement_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.measurement_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmeasurement_dateNull()
            Me(Me.tabledt_location_parameter.measurement_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isparam_valueNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.param_valueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setparam_valueNull()
            Me(Me.tabledt_location_parameter.param_valueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismeasurement_methodNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.measurement_methodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmeasurement_methodNull()
            Me(Me.tabledt_location_parameter.measurement_methodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isparam_unitNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.param_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setparam_unitNull()
            Me(Me.tabledt_location_parameter.param_unitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tabledt_location_parameter.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsremarkNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.remarkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetremarkNull()
            Me(Me.tabledt_location_parameter.remarkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istask_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location_parameter.task_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settask_codeNull()
            Me(Me.tabledt_location_parameter.task_codeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dt_basic_resultRow
        Inherits Global.System.Data.DataRow
        
        Private tabledt_basic_result As dt_basic_resultDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledt_basic_result = CType(Me.Table,dt_basic_resultDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_id() As Integer
            Get
                Return CType(Me(Me.tabledt_basic_result.facility_idColumn),Integer)
            End Get
            Set
                Me(Me.tabledt_basic_result.facility_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_loc_code() As String
            Get
                Return CType(Me(Me.tabledt_basic_result.sys_loc_codeColumn),String)
            End Get
            Set
                Me(Me.tabledt_basic_result.sys_loc_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cas_rn() As String
            Get
                Return CType(Me(Me.tabledt_basic_result.cas_rnColumn),String)
            End Get
            Set
                Me(Me.tabledt_basic_result.cas_rnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property depth() As Decimal
            Get
                Return CType(Me(Me.tabledt_basic_result.depthColumn),Decimal)
            End Get
            Set
                Me(Me.tabledt_basic_result.depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property result_date() As Date
            Get
                Return CType(Me(Me.tabledt_basic_result.result_dateColumn),Date)
            End Get
            Set
                Me(Me.tabledt_basic_result.result_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property result_value() As String
            Get
                Return CType(Me(Me.tabledt_basic_result.result_valueColumn),String)
            End Get
            Set
                Me(Me.tabledt_basic_result.result_valueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property result_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.result_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'result_unit' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.result_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.custom_field_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_1' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.custom_field_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.custom_field_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_2' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.custom_field_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_3() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.custom_field_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_3' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.custom_field_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property source() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.sourceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'source' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.sourceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property source_method() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.source_methodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'source_method' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.source_methodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_4() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.custom_field_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_4' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.custom_field_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property source_extent() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.source_extentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'source_extent' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.source_extentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_5() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.custom_field_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_5' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.custom_field_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property end_depth() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.end_depthColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'end_depth' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.end_depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_sample_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.sys_sample_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sys_sample_code' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.sys_sample_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property reportable_yn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.reportable_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reportable_yn' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.reportable_ynColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property depth_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_basic_result.depth_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'depth_unit' in table 'dt_basic_result' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_basic_result.depth_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isresult_unitNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.result_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setresult_unitNull()
            Me(Me.tabledt_basic_result.result_unitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_1Null() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.custom_field_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_1Null()
            Me(Me.tabledt_basic_result.custom_field_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_2Null() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.custom_field_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_2Null()
            Me(Me.tabledt_basic_result.custom_field_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_3Null() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.custom_field_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_3Null()
            Me(Me.tabledt_basic_result.custom_field_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssourceNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.sourceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsourceNull()
            Me(Me.tabledt_basic_result.sourceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issource_methodNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.source_methodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsource_methodNull()
            Me(Me.tabledt_basic_result.source_methodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_4Null() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.custom_field_4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_4Null()
            Me(Me.tabledt_basic_result.custom_field_4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issource_extentNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.source_extentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsource_extentNull()
            Me(Me.tabledt_basic_result.source_extentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_5Null() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.custom_field_5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_5Null()
            Me(Me.tabledt_basic_result.custom_field_5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tabledt_basic_result.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isend_depthNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.end_depthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setend_depthNull()
            Me(Me.tabledt_basic_result.end_depthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issys_sample_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_basic_result.sys_sample_codeColumn)
        End Function
        
    End Class
    
End Class
