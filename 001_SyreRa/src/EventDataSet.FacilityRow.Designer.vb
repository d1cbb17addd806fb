Option Strict Off
Option Explicit On

Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dt_facilityRow
        Inherits Global.System.Data.DataRow
        
        Private tabledt_facility As dt_facilityDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email_address() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.email_addressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'email_address' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.email_addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remark() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.remarkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remark' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.remarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property client() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.clientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'client' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.clientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property identifier() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.identifierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'identifier' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.identifierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_region_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.sys_region_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sys_region_code' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.sys_region_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property project_manager() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.project_managerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'project_manager' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.project_managerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property start_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.start_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'start_date' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.start_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property coord_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.coord_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'coord_unit' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.coord_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property elev_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.elev_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'elev_unit' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.elev_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property x_min() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.x_minColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'x_min' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.x_minColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property x_max() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.x_maxColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'x_max' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.x_maxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property y_min() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.y_minColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'y_min' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.y_minColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property y_max() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.y_maxColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'y_max' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.y_maxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property z_min() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.z_minColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'z_min' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.z_minColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property z_max() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.z_maxColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'z_max' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.z_maxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property start_of_summer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_facility.start_of_summerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'start_of_summer' in table 'dt_facility' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_facility.start_of_summerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isprp_agencyNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.prp_agencyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setprp_agencyNull()
            Me(Me.tabledt_facility.prp_agencyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdata_providerNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.data_providerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdata_providerNull()
            Me(Me.tabledt_facility.data_providerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfacility_typeNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.facility_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfacility_typeNull()
            Me(Me.tabledt_facility.facility_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isprogram_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.program_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setprogram_codeNull()
            Me(Me.tabledt_facility.program_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfacility_nameNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.facility_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfacility_nameNull()
            Me(Me.tabledt_facility.facility_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isaddress_1Null() As Boolean
            Return Me.IsNull(Me.tabledt_facility.address_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setaddress_1Null()
            Me(Me.tabledt_facility.address_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isaddress_2Null() As Boolean
            Return Me.IsNull(Me.tabledt_facility.address_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setaddress_2Null()
            Me(Me.tabledt_facility.address_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscityNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.cityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcityNull()
            Me(Me.tabledt_facility.cityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscountyNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.countyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcountyNull()
            Me(Me.tabledt_facility.countyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstateNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.stateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstateNull()
            Me(Me.tabledt_facility.stateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscountryNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.countryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcountryNull()
            Me(Me.tabledt_facility.countryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispostal_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.postal_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpostal_codeNull()
            Me(Me.tabledt_facility.postal_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscoord_type_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.coord_type_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcoord_type_codeNull()
            Me(Me.tabledt_facility.coord_type_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isphone_numberNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.phone_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setphone_numberNull()
            Me(Me.tabledt_facility.phone_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalt_phone_numberNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.alt_phone_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalt_phone_numberNull()
            Me(Me.tabledt_facility.alt_phone_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfax_numberNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.fax_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfax_numberNull()
            Me(Me.tabledt_facility.fax_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemail_addressNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.email_addressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemail_addressNull()
            Me(Me.tabledt_facility.email_addressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsremarkNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.remarkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetremarkNull()
            Me(Me.tabledt_facility.remarkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsclientNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.clientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetclientNull()
            Me(Me.tabledt_facility.clientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidentifierNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.identifierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidentifierNull()
            Me(Me.tabledt_facility.identifierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issys_region_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.sys_region_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsys_region_codeNull()
            Me(Me.tabledt_facility.sys_region_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isproject_managerNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.project_managerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setproject_managerNull()
            Me(Me.tabledt_facility.project_managerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstart_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.start_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstart_dateNull()
            Me(Me.tabledt_facility.start_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tabledt_facility.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscoord_unitNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.coord_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcoord_unitNull()
            Me(Me.tabledt_facility.coord_unitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iselev_unitNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.elev_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setelev_unitNull()
            Me(Me.tabledt_facility.elev_unitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isx_minNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.x_minColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setx_minNull()
            Me(Me.tabledt_facility.x_minColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isx_maxNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.x_maxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setx_maxNull()
            Me(Me.tabledt_facility.x_maxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isy_minNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.y_minColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sety_minNull()
            Me(Me.tabledt_facility.y_minColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isy_maxNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.y_maxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sety_maxNull()
            Me(Me.tabledt_facility.y_maxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isz_minNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.z_minColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setz_minNull()
            Me(Me.tabledt_facility.z_minColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isz_maxNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.z_maxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setz_maxNull()
            Me(Me.tabledt_facility.z_maxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstart_of_summerNull() As Boolean
            Return Me.IsNull(Me.tabledt_facility.start_of_summerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstart_of_summerNull()
            Me(Me.tabledt_facility.start_of_summerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getdt_locationRows() As dt_locationRow()
            If (Me.Table.ChildRelations("FK__dt_locati__facil__2F10007B") Is Nothing) Then
                Return New dt_locationRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK__dt_locati__facil__2F10007B")),dt_locationRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dt_locationRow
        Inherits Global.System.Data.DataRow
        
        Private tabledt_location As dt_locationDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledt_location = CType(Me.Table,dt_locationDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_id() As Integer
            Get
                Return CType(Me(Me.tabledt_location.facility_idColumn),Integer)
            End Get
            Set
                Me(Me.tabledt_location.facility_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_loc_code() As String
            Get
                Return CType(Me(Me.tabledt_location.sys_loc_codeColumn),String)
            End Get
            Set
                Me(Me.tabledt_location.sys_loc_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_name() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_name' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data_provider() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.data_providerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'data_provider' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.data_providerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property subfacility_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.subfacility_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subfacility_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.subfacility_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_desc' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_type() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_type' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_purpose() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_purposeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_purpose' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_purposeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_type_2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_type_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_type_2' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_type_2Column) = value
            End Set
        End Property
        
    End Class
    
End Class
