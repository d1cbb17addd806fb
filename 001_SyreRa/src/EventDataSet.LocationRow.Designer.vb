Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dt_locationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_major_basin() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_major_basinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_major_basin' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_major_basinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property within_facility_yn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.within_facility_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'within_facility_yn' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.within_facility_ynColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_county_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_county_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_county_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_county_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_district_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_district_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_district_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_district_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_state_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_state_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_state_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_state_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loc_minor_basin() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.loc_minor_basinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loc_minor_basin' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.loc_minor_basinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.custom_field_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_1' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.custom_field_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stream_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.stream_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stream_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.stream_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.custom_field_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_2' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.custom_field_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stream_mile() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.stream_mileColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stream_mile' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.stream_mileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_3() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.custom_field_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_3' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.custom_field_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_4() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.custom_field_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_4' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.custom_field_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property phase_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.phase_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'phase_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.phase_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property custom_field_5() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.custom_field_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custom_field_5' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.custom_field_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remark_1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.remark_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remark_1' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.remark_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property bore_id() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.bore_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'bore_id' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.bore_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remark_2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.remark_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remark_2' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.remark_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property start_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.start_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'start_date' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.start_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property end_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.end_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'end_date' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.end_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property drilling_method() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.drilling_methodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'drilling_method' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.drilling_methodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property geologist() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.geologistColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'geologist' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.geologistColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sampling_method() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.sampling_methodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sampling_method' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.sampling_methodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property drawing_checker() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.drawing_checkerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'drawing_checker' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.drawing_checkerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property drawing_check_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.drawing_check_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'drawing_check_date' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.drawing_check_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property drawing_editor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.drawing_editorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'drawing_editor' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.drawing_editorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property drawing_edit_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.drawing_edit_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'drawing_edit_date' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.drawing_edit_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property driller() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.drillerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'driller' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.drillerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property units() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.unitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'units' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.unitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property depth_to_bedrock() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.depth_to_bedrockColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'depth_to_bedrock' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.depth_to_bedrockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property log_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.log_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'log_date' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.log_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_depth() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.total_depthColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_depth' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.total_depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property bearing() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.bearingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'bearing' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.bearingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property approved() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.approvedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'approved' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.approvedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property plunge() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.plungeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'plunge' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.plungeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property drilling_subcontractor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.drilling_subcontractorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'drilling_subcontractor' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.drilling_subcontractorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property engineer_subcontractor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.engineer_subcontractorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'engineer_subcontractor' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.engineer_subcontractorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property engineer() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.engineerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'engineer' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.engineerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property estab_company_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.estab_company_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'estab_company_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.estab_company_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property excav_company_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.excav_company_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'excav_company_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.excav_company_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property inspector() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.inspectorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'inspector' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.inspectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property inspect_subcontractor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.inspect_subcontractorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'inspect_subcontractor' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.inspect_subcontractorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property map_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_location.map_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'map_code' in table 'dt_location' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_location.map_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dt_facilityRow() As dt_facilityRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK__dt_locati__facil__2F10007B")),dt_facilityRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK__dt_locati__facil__2F10007B"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_nameNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_nameNull()
            Me(Me.tabledt_location.loc_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdata_providerNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.data_providerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdata_providerNull()
            Me(Me.tabledt_location.data_providerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issubfacility_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.subfacility_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsubfacility_codeNull()
            Me(Me.tabledt_location.subfacility_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_descNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_descNull()
            Me(Me.tabledt_location.loc_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_typeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_typeNull()
            Me(Me.tabledt_location.loc_typeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
