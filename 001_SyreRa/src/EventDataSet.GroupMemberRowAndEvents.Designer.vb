Option Strict Off
Option Explicit On

Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class rt_mth_anl_groupRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgroup_typeNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group.group_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgroup_typeNull()
            Me(Me.tablert_mth_anl_group.group_typeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_mth_anl_group_memberRow
        Inherits Global.System.Data.DataRow
        
        Private tablert_mth_anl_group_member As rt_mth_anl_group_memberDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablert_mth_anl_group_member = CType(Me.Table,rt_mth_anl_group_memberDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property method_analyte_group_code() As String
            Get
                Return CType(Me(Me.tablert_mth_anl_group_member.method_analyte_group_codeColumn),String)
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.method_analyte_group_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property display_order() As Short
            Get
                Return CType(Me(Me.tablert_mth_anl_group_member.display_orderColumn),Short)
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.display_orderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cas_rn() As String
            Get
                Return CType(Me(Me.tablert_mth_anl_group_member.cas_rnColumn),String)
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.cas_rnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property analytic_method() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.analytic_methodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'analytic_method' in table 'rt_mth_anl_group_member' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.analytic_methodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_or_dissolved() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.total_or_dissolvedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_or_dissolved' in table 'rt_mth_anl_group_member' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.total_or_dissolvedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property matrix() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.matrixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'matrix' in table 'rt_mth_anl_group_member' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.matrixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property report_order() As Short
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.report_orderColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'report_order' in table 'rt_mth_anl_group_member' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.report_orderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property default_detect_limit() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.default_detect_limitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'default_detect_limit' in table 'rt_mth_anl_group_member' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.default_detect_limitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property default_units() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.default_unitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'default_units' in table 'rt_mth_anl_group_member' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.default_unitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property default_qualifier() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.default_qualifierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'default_qualifier' in table 'rt_mth_anl_group_member' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.default_qualifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property reporting_detect_limit() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.reporting_detect_limitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reporting_detect_limit' in table 'rt_mth_anl_group_member' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.reporting_detect_limitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property reporting_units() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.reporting_unitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reporting_units' in table 'rt_mth_anl_group_member' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.reporting_unitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status_flag() As String
            Get
                Return CType(Me(Me.tablert_mth_anl_group_member.status_flagColumn),String)
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.status_flagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'rt_mth_anl_group_member' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property chemical_name() As String
            Get
                Try 
                    Return CType(Me(Me.tablert_mth_anl_group_member.chemical_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'chemical_name' in table 'rt_mth_anl_group_member' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablert_mth_anl_group_member.chemical_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isanalytic_methodNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.analytic_methodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setanalytic_methodNull()
            Me(Me.tablert_mth_anl_group_member.analytic_methodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_or_dissolvedNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.total_or_dissolvedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_or_dissolvedNull()
            Me(Me.tablert_mth_anl_group_member.total_or_dissolvedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmatrixNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.matrixColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmatrixNull()
            Me(Me.tablert_mth_anl_group_member.matrixColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isreport_orderNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.report_orderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setreport_orderNull()
            Me(Me.tablert_mth_anl_group_member.report_orderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdefault_detect_limitNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.default_detect_limitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdefault_detect_limitNull()
            Me(Me.tablert_mth_anl_group_member.default_detect_limitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdefault_unitsNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.default_unitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdefault_unitsNull()
            Me(Me.tablert_mth_anl_group_member.default_unitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdefault_qualifierNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.default_qualifierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdefault_qualifierNull()
            Me(Me.tablert_mth_anl_group_member.default_qualifierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isreporting_detect_limitNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.reporting_detect_limitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setreporting_detect_limitNull()
            Me(Me.tablert_mth_anl_group_member.reporting_detect_limitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isreporting_unitsNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.reporting_unitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setreporting_unitsNull()
            Me(Me.tablert_mth_anl_group_member.reporting_unitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tablert_mth_anl_group_member.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ischemical_nameNull() As Boolean
            Return Me.IsNull(Me.tablert_mth_anl_group_member.chemical_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setchemical_nameNull()
            Me(Me.tablert_mth_anl_group_member.chemical_nameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dt_facilityRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dt_facilityRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dt_facilityRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dt_facilityRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dt_locationRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dt_locationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dt_locationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dt_locationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dt_measure_datumRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dt_measure_datumRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dt_measure_datumRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dt_measure_datumRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dt_location_parameterRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dt_location_parameterRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dt_location_parameterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dt_location_parameterRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dt_basic_resultRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dt_basic_resultRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dt_basic_resultRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dt_basic_resultRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_analyteRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As rt_analyteRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As rt_analyteRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As rt_analyteRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_analyte_detailRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As rt_analyte_detailRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As rt_analyte_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As rt_analyte_detailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_location_param_typeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As rt_location_param_typeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As rt_location_param_typeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As rt_location_param_typeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dt_sampleRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dt_sampleRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dt_sampleRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dt_sampleRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_unitRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As rt_unitRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As rt_unitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As rt_unitRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_mth_anl_groupRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As rt_mth_anl_groupRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As rt_mth_anl_groupRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As rt_mth_anl_groupRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class rt_mth_anl_group_memberRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As rt_mth_anl_group_memberRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As rt_mth_anl_group_memberRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As rt_mth_anl_group_memberRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub dt_basic_resultRowChangeEventHandler(ByVal sender As Object, ByVal e As dt_basic_resultRowChangeEvent)
    
    Public Delegate Sub dt_facilityRowChangeEventHandler(ByVal sender As Object, ByVal e As dt_facilityRowChangeEvent)
    
    Public Delegate Sub dt_locationRowChangeEventHandler(ByVal sender As Object, ByVal e As dt_locationRowChangeEvent)
    
    Public Delegate Sub dt_location_parameterRowChangeEventHandler(ByVal sender As Object, ByVal e As dt_location_parameterRowChangeEvent)
    
    Public Delegate Sub dt_measure_datumRowChangeEventHandler(ByVal sender As Object, ByVal e As dt_measure_datumRowChangeEvent)
    
    Public Delegate Sub dt_sampleRowChangeEventHandler(ByVal sender As Object, ByVal e As dt_sampleRowChangeEvent)
    
    Public Delegate Sub rt_analyteRowChangeEventHandler(ByVal sender As Object, ByVal e As rt_analyteRowChangeEvent)
    
    Public Delegate Sub rt_analyte_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As rt_analyte_detailRowChangeEvent)
    
    Public Delegate Sub rt_location_param_typeRowChangeEventHandler(ByVal sender As Object, ByVal e As rt_location_param_typeRowChangeEvent)
    
    Public Delegate Sub rt_mth_anl_groupRowChangeEventHandler(ByVal sender As Object, ByVal e As rt_mth_anl_groupRowChangeEvent)
    
    Public Delegate Sub rt_mth_anl_group_memberRowChangeEventHandler(ByVal sender As Object, ByVal e As rt_mth_anl_group_memberRowChangeEvent)
    
    Public Delegate Sub rt_unitRowChangeEventHandler(ByVal sender As Object, ByVal e As rt_unitRowChangeEvent)
End Class
