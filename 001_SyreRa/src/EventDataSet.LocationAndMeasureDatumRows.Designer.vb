Partial Public Class EventDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dt_locationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_purposeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_purposeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_purposeNull()
            Me(Me.tabledt_location.loc_purposeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_type_2Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_type_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_type_2Null()
            Me(Me.tabledt_location.loc_type_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_major_basinNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_major_basinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_major_basinNull()
            Me(Me.tabledt_location.loc_major_basinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iswithin_facility_ynNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.within_facility_ynColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setwithin_facility_ynNull()
            Me(Me.tabledt_location.within_facility_ynColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_county_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_county_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_county_codeNull()
            Me(Me.tabledt_location.loc_county_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_district_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_district_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_district_codeNull()
            Me(Me.tabledt_location.loc_district_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_state_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_state_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_state_codeNull()
            Me(Me.tabledt_location.loc_state_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloc_minor_basinNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.loc_minor_basinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloc_minor_basinNull()
            Me(Me.tabledt_location.loc_minor_basinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_1Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.custom_field_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_1Null()
            Me(Me.tabledt_location.custom_field_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstream_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.stream_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstream_codeNull()
            Me(Me.tabledt_location.stream_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_2Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.custom_field_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_2Null()
            Me(Me.tabledt_location.custom_field_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstream_mileNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.stream_mileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstream_mileNull()
            Me(Me.tabledt_location.stream_mileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_3Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.custom_field_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_3Null()
            Me(Me.tabledt_location.custom_field_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_4Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.custom_field_4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_4Null()
            Me(Me.tabledt_location.custom_field_4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isphase_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.phase_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setphase_codeNull()
            Me(Me.tabledt_location.phase_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscustom_field_5Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.custom_field_5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcustom_field_5Null()
            Me(Me.tabledt_location.custom_field_5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isremark_1Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.remark_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setremark_1Null()
            Me(Me.tabledt_location.remark_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isbore_idNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.bore_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setbore_idNull()
            Me(Me.tabledt_location.bore_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isremark_2Null() As Boolean
            Return Me.IsNull(Me.tabledt_location.remark_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setremark_2Null()
            Me(Me.tabledt_location.remark_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstart_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.start_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstart_dateNull()
            Me(Me.tabledt_location.start_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isend_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.end_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setend_dateNull()
            Me(Me.tabledt_location.end_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdrilling_methodNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.drilling_methodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdrilling_methodNull()
            Me(Me.tabledt_location.drilling_methodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgeologistNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.geologistColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgeologistNull()
            Me(Me.tabledt_location.geologistColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issampling_methodNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.sampling_methodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsampling_methodNull()
            Me(Me.tabledt_location.sampling_methodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdrawing_checkerNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.drawing_checkerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdrawing_checkerNull()
            Me(Me.tabledt_location.drawing_checkerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdrawing_check_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.drawing_check_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdrawing_check_dateNull()
            Me(Me.tabledt_location.drawing_check_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdrawing_editorNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.drawing_editorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdrawing_editorNull()
            Me(Me.tabledt_location.drawing_editorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdrawing_edit_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.drawing_edit_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdrawing_edit_dateNull()
            Me(Me.tabledt_location.drawing_edit_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdrillerNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.drillerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdrillerNull()
            Me(Me.tabledt_location.drillerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsunitsNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.unitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetunitsNull()
            Me(Me.tabledt_location.unitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdepth_to_bedrockNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.depth_to_bedrockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdepth_to_bedrockNull()
            Me(Me.tabledt_location.depth_to_bedrockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islog_dateNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.log_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlog_dateNull()
            Me(Me.tabledt_location.log_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_depthNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.total_depthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_depthNull()
            Me(Me.tabledt_location.total_depthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbearingNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.bearingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbearingNull()
            Me(Me.tabledt_location.bearingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsapprovedNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.approvedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetapprovedNull()
            Me(Me.tabledt_location.approvedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsplungeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.plungeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetplungeNull()
            Me(Me.tabledt_location.plungeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdrilling_subcontractorNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.drilling_subcontractorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdrilling_subcontractorNull()
            Me(Me.tabledt_location.drilling_subcontractorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isengineer_subcontractorNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.engineer_subcontractorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setengineer_subcontractorNull()
            Me(Me.tabledt_location.engineer_subcontractorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsengineerNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.engineerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetengineerNull()
            Me(Me.tabledt_location.engineerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isestab_company_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.estab_company_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setestab_company_codeNull()
            Me(Me.tabledt_location.estab_company_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isexcav_company_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.excav_company_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setexcav_company_codeNull()
            Me(Me.tabledt_location.excav_company_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsinspectorNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.inspectorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetinspectorNull()
            Me(Me.tabledt_location.inspectorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isinspect_subcontractorNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.inspect_subcontractorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setinspect_subcontractorNull()
            Me(Me.tabledt_location.inspect_subcontractorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsebatchNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.ebatchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetebatchNull()
            Me(Me.tabledt_location.ebatchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismap_codeNull() As Boolean
            Return Me.IsNull(Me.tabledt_location.map_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmap_codeNull()
            Me(Me.tabledt_location.map_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getdt_measure_datumRows() As dt_measure_datumRow()
            If (Me.Table.ChildRelations("FK__dt_measure_datum__467D75B8") Is Nothing) Then
                Return New dt_measure_datumRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK__dt_measure_datum__467D75B8")),dt_measure_datumRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dt_measure_datumRow
        Inherits Global.System.Data.DataRow
        
        Private tabledt_measure_datum As dt_measure_datumDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledt_measure_datum = CType(Me.Table,dt_measure_datumDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property facility_id() As Integer
            Get
                Return CType(Me(Me.tabledt_measure_datum.facility_idColumn),Integer)
            End Get
            Set
                Me(Me.tabledt_measure_datum.facility_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sys_loc_code() As String
            Get
                Return CType(Me(Me.tabledt_measure_datum.sys_loc_codeColumn),String)
            End Get
            Set
                Me(Me.tabledt_measure_datum.sys_loc_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property start_date() As Date
            Get
                Return CType(Me(Me.tabledt_measure_datum.start_dateColumn),Date)
            End Get
            Set
                Me(Me.tabledt_measure_datum.start_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property datum_value() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.datum_valueColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'datum_value' in table 'dt_measure_datum' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.datum_valueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property datum_unit() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.datum_unitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'datum_unit' in table 'dt_measure_datum' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.datum_unitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property step_or_linear() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.step_or_linearColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'step_or_linear' in table 'dt_measure_datum' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.step_or_linearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property datum_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.datum_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'datum_desc' in table 'dt_measure_datum' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.datum_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ebatch() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.ebatchColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ebatch' in table 'dt_measure_datum' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.ebatchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property datum_collect_method_code() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.datum_collect_method_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'datum_collect_method_code' in table 'dt_measure_datu"& _ 
                            "m' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.datum_collect_method_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_depth() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.total_depthColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_depth' in table 'dt_measure_datum' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.total_depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property station_depth() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.station_depthColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'station_depth' in table 'dt_measure_datum' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.station_depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property secchi_depth() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.secchi_depthColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'secchi_depth' in table 'dt_measure_datum' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.secchi_depthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property epi_thermo() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.epi_thermoColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'epi_thermo' in table 'dt_measure_datum' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.epi_thermoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property thermo_hypo() As Single
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.thermo_hypoColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'thermo_hypo' in table 'dt_measure_datum' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.thermo_hypoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property isothermal_yn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledt_measure_datum.isothermal_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'isothermal_yn' in table 'dt_measure_datum' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledt_measure_datum.isothermal_ynColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dt_locationRowParent() As dt_locationRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK__dt_measure_datum__467D75B8")),dt_locationRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK__dt_measure_datum__467D75B8"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdatum_valueNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.datum_valueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdatum_valueNull()
            Me(Me.tabledt_measure_datum.datum_valueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdatum_unitNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.datum_unitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdatum_unitNull()
            Me(Me.tabledt_measure_datum.datum_unitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstep_or_linearNull() As Boolean
            Return Me.IsNull(Me.tabledt_measure_datum.step_or_linearColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstep_or_linearNull()
            Me(Me.tabledt_measure_datum.step_or_linearColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
