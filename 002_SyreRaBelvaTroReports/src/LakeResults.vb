' Builds a grid report of lake measurements for one facility. It declares filter parameters for
' locations, location groups, a date range, a depth range, lake layers, analytes, analyte groups
' and a reportable flag, and turns them into SQL filters. Execute runs the steps in order: it
' checks the depth text, swaps inverted dates, loads analyte definitions and runs up to three
' queries whose rows all land in one lake_results table. It then converts each analyte's rows to
' one unit. The location and analyte qualifiers return Nothing when nothing matches, which skips a
' query, and an empty string when no filter applies. The outcome is read through DataTable and
' Message.
Imports System.Text.RegularExpressions
Imports SyreRa.Common.Collections
Imports SyreRa.Common.Data
Imports SyreRa.Common.Extensions.DbCommandBuilderEx
Imports SyreRa.Common.Reports
Imports SyreRa.Reports
Imports System.ComponentModel

''' <summary>
''' GetReportInfo takes its description text from the first custom attribute returned for this
''' class, cast to DescriptionAttribute.
''' </summary>
<Description("Lake Results Report")> _
Public Class LakeResults : Implements Common.Reports.IUserReport, Common.Reports.IReportEvent, Common.Reports.IReportService, Common.Reports.IGridReport, Common.Reports.IExecutableReport
    ''' <summary>
    ''' Set by the connection constructor or the Connection property. Every query and list source
    ''' goes through it, and its runtime type chooses between the Oracle and non-Oracle SQL.
    ''' </summary>
    Protected m_connection As Connection
    Protected m_reportInfo As ReportInfo
    Protected m_userReportInfo As UserReportInfo
    ''' <summary>
    ''' Created by InitReportParameters, either from the connection constructor or on the first read
    ''' of Parameters.
    ''' </summary>
    Protected m_parameters As ParameterCollection
    Protected m_output As Output
    ''' <summary>
    ''' Holds a validation, empty-result, conversion or exception message. It is cleared at the
    ''' start of each Execute.
    ''' </summary>
    Protected m_message As String
    ''' <summary>
    ''' Rows of all three queries in one table, exposed by DataTable. It is set to Nothing when unit
    ''' conversion fails.
    ''' </summary>
    Private m_results As DataTable
    ''' <summary>
    ''' Facility id as text, captured by InitReportParameters and written into the WHERE clause and
    ''' group lookups of every query.
    ''' </summary>
    Private m_fid As String
    ''' <summary>
    ''' Analyte definitions with their standard units. The first Execute loads them and later runs
    ''' reuse them.
    ''' </summary>
    Private m_analytes As DataTable
    ''' <summary>
    ''' Created on the first Execute from the connection and reused afterwards. It converts result
    ''' values between units.
    ''' </summary>
    Private m_unit_converter As Units

    ''' <summary>
    ''' Chooses whether CopyValuesToList keeps every value in row order or only the first occurrence
    ''' of each value.
    ''' </summary>
    Private Enum CopyMode
        All
        Distinct
    End Enum

    ''' <summary>
    ''' Runs the parameterless constructor first and keeps the connection only if none is set yet.
    ''' It then builds the parameter list, which reads the facility id and list queries from that
    ''' connection.
    ''' </summary>
    Public Sub New(ByVal connection As Connection)
        Me.New()
        If Me.m_connection Is Nothing Then Me.m_connection = connection
        If m_parameters Is Nothing Then InitReportParameters()
    End Sub

    Public Sub New()
        ' Both writes go through the mutex held by canFire.
        canFire = False
        canFire = True
    End Sub

    Private m_canFire As Boolean
    ''' <summary>
    ''' A named system mutex, so every instance, and any process that opens the same name, waits on
    ''' the same lock when reading or writing m_canFire.
    ''' </summary>
    Private m_canFire_mutex As New System.Threading.Mutex(False, "LW_LakeResults")
    ''' <summary>
    ''' Each get and set waits for the mutex and releases it after its single read or write.
    ''' </summary>
    Private Property canFire() As Boolean
        Get
            m_canFire_mutex.WaitOne()
            Dim result As Boolean = m_canFire
            m_canFire_mutex.ReleaseMutex()
            Return result
        End Get
        Set(ByVal value As Boolean)
            m_canFire_mutex.WaitOne()
            m_canFire = value
            m_canFire_mutex.ReleaseMutex()
        End Set
    End Property
    ''' <summary>
    ''' Backing store for ReportEventInfo. This class only stores it and returns it.
    ''' </summary>
    Private _reportEventInfo As ReportEventInfo

    Public Property ReportEventInfo() As ReportEventInfo Implements Common.Reports.IReportEvent.ReportEventInfo
        Get
            Return _reportEventInfo
        End Get
        Set(ByVal value As ReportEventInfo)
            _reportEventInfo = value
        End Set
    End Property

    Public ReadOnly Property IReport As IReport Implements Common.Reports.IUserReport.IReport
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property IReportEvent As IReportEvent Implements Common.Reports.IUserReport.IReportEvent
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property IUserReport As IUserReport Implements Common.Reports.IReportService.IUserReport
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Setting a new connection does not rebuild the parameters or m_fid, which
    ''' InitReportParameters captured from the earlier connection.
    ''' </summary>
    Public Property Connection() As Connection Implements Common.Reports.IUserReport.Connection
        Get
            Return Me.m_connection
        End Get
        Set(ByVal value As Connection)
            Me.m_connection = value
        End Set
    End Property

    ''' <summary>
    ''' Text of the last Execute's validation, empty-result, conversion or exception outcome. It
    ''' stays Nothing after a run that ends without any of these.
    ''' </summary>
    Public ReadOnly Property Message() As String Implements Common.Reports.IUserReport.Message
        Get
            Return Me.m_message
        End Get
    End Property

    Public ReadOnly Property Output() As Output Implements Common.Reports.IUserReport.Output
        Get
            Return Me.m_output
        End Get
    End Property

    ''' <summary>
    ''' Reading builds the default parameters on first access. Setting replaces the whole collection
    ''' without rebuilding it.
    ''' </summary>
    Public Property Parameters() As Common.Reports.ParameterCollection Implements Common.Reports.IUserReport.Parameters
        Get
            If Me.m_parameters Is Nothing Then InitReportParameters()
            Return Me.m_parameters
        End Get
        Set(ByVal value As Common.Reports.ParameterCollection)
            Me.m_parameters = value
        End Set
    End Property

    Public Property ReportInfo() As ReportInfo Implements Common.Reports.IReportService.ReportInfo
        Get
            ' Built from this type on first read unless a caller has already set one.
            If Me.m_reportInfo Is Nothing Then Me.m_reportInfo = GetReportInfo()
            Return Me.m_reportInfo
        End Get
        Set(ByVal value As ReportInfo)
            Me.m_reportInfo = value
        End Set
    End Property

    Property UserReportInfo() As UserReportInfo Implements Common.Reports.IReportService.UserReportInfo
        Get
            Return Me.m_userReportInfo
        End Get
        Set(ByVal value As UserReportInfo)
            Me.m_userReportInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Builds report info from the type name, the executing assembly name joined to the full type
    ''' name as "assembly,type", and the class description. The -1 values and "class" are passed as
    ''' they stand.
    ''' </summary>
    Protected Overridable Function GetReportInfo() As ReportInfo
        Return New ReportInfo(-1, Me.GetType.Name, "class", String.Empty, -1, Reflection.Assembly.GetExecutingAssembly.GetName.Name & "," & Me.GetType.FullName, DirectCast(Me.GetType().GetCustomAttributes(False)(0), System.ComponentModel.DescriptionAttribute).Description)
    End Function

    ''' <summary>
    ''' Nothing before any run, when no query ran, or after a failed unit conversion. Otherwise it
    ''' holds the rows of the last run that reached lake_results.
    ''' </summary>
    Public ReadOnly Property DataTable() As DataTable Implements Common.Reports.IGridReport.DataTable
        Get
            Return m_results
        End Get
    End Property

#Region "Query Builders"
    ''' <summary>
    ''' Replaces a date parameter's value with the earliest or latest result_date for the facility
    ''' when p_dateSel is MIN or MAX, in any letter case. Any other selector keeps the default.
    ''' COALESCE falls back to the database's current date when the facility has no results.
    ''' </summary>
    Private Sub updateDateBounds(ByRef p_dateParam As DateParameter, ByVal p_dateSel As String)
        Dim sql As String
        Dim date_sel As String = p_dateSel.ToUpper

        Select Case date_sel
            Case "MIN", "MAX"
                Dim fid As String = Connection.FacilityId
                ' The selector itself becomes the SQL aggregate. For example, MAX gives SELECT
                ' COALESCE(MAX(RESULT_DATE),GETDATE()) FROM dt_basic_result WHERE
                ' facility_id=<id>.
                sql = String.Format("SELECT COALESCE({0}(RESULT_DATE),GETDATE()) FROM dt_basic_result WHERE facility_id={1}", _
                                    date_sel, fid)
                If TypeOf (Connection) Is OracleConnection Then
                    ' Oracle uses SYSDATE where other databases use GETDATE.
                    sql = sql.Replace("GETDATE()", "SYSDATE")
                End If
                p_dateParam.Value = Connection.ExecuteScalar(sql)
            Case Else
                'dont change the default value
        End Select
    End Sub

    'Are the user/default defined date terms (start < end) inverted?
    'ie end_date < start_date
    Private Sub swapInvertedDateTerms()
        Dim params As ParameterCollection = Me.Parameters
        If Not IsNothing(params) Then
            Dim start_date As DateParameter, end_date As DateParameter
            Dim start_date_value, end_date_value As DateTime
            Dim swap_data As Object

            start_date = params.FindParameter("start_date")
            end_date = params.FindParameter("end_date")
            ' The values are read as DateTime only for the comparison. The swap moves the raw
            ' parameter values.
            start_date_value = start_date.Value
            end_date_value = end_date.Value
            ' Only a strictly later start swaps; equal dates stay as they are. For example, a
            ' start in June and an end in January of the same year become January to June.
            If start_date_value > end_date_value Then
                swap_data = start_date.Value
                start_date.Value = end_date.Value
                end_date.Value = swap_data
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing for a null or empty row array, an empty column name, or a column missing
    ''' from the first row's table. Otherwise it returns each row's value as text, in row order, and
    ''' a DBNull cell becomes an empty string. Example: values A, B, A give A, B, A in All mode and
    ''' A, B in Distinct mode.
    ''' </summary>
    Private Function CopyValuesToList(ByRef givenRows() As DataRow, ByVal columnName As String, ByVal givenMode As CopyMode) As List(Of String)
        If IsNothing(givenRows) OrElse _
            givenRows.Count = 0 OrElse _
            Not (Not String.IsNullOrEmpty(columnName) AndAlso _
            givenRows(0).Table.Columns.Contains(columnName)) Then
            Return Nothing
        End If
        'creates a group of comma delimited Column values by using view definition
        Dim content_var As Object
        Dim content_vars As New List(Of String)

        Select Case givenMode
            Case CopyMode.Distinct
                For Each row As DataRow In givenRows
                    content_var = row(columnName).ToString
                    ' A linear search of the list, so the first occurrence of a value fixes its
                    ' position.
                    If Not content_vars.Contains(content_var) Then
                        content_vars.Add(content_var)
                    End If
                Next
            Case CopyMode.All
                For Each row As DataRow In givenRows
                    content_var = row(columnName).ToString
                    content_vars.Add(content_var)
                Next
        End Select
        Return content_vars
    End Function

    ''' <summary>
    ''' Table overload: Select() with no filter returns all rows, which then go through the array
    ''' overload.
    ''' </summary>
    Private Function CopyValuesToList(ByRef givenTable As DataTable, ByVal columnName As String, ByVal givenMode As CopyMode) As List(Of String)
        If IsNothing(givenTable) Then Return Nothing
        Return CopyValuesToList(givenTable.Select(), columnName, givenMode)
    End Function


    ''' <summary>
    ''' Quotes each item as an SQL string literal, doubling any embedded quote, and joins the items
    ''' with a comma and a space. A null or empty list gives Nothing. Example: O'Hara and X give
    ''' 'O''Hara', 'X'.
    ''' </summary>
    Private Function ListToCommaValues(ByRef p_list As List(Of String)) As String
        If (IsNothing(p_list)) OrElse (p_list.Count < 1) Then Return Nothing
        Dim sb As New System.Text.StringBuilder
        Dim idx, last As Integer
        idx = 0
        last = p_list.Count - 1
        For Each item As String In p_list
            sb.Append("'" & item.Replace("'", "''") & "'")
            ' The separator goes after every item except the last.
            If idx < last Then sb.Append(", ")
            idx += 1
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Formats the pairs as "key =&gt; value", joined by a comma and a space, in the list's sorted
    ''' key order. It builds the missing-conversions message. Example: mg/L mapped to ug/L and ft
    ''' mapped to m give "ft =&gt; m, mg/L =&gt; ug/L".
    ''' </summary>
    Private Function SortedListToCommaValues(ByRef sortedList As SortedList(Of String, String))
        If (IsNothing(sortedList)) OrElse sortedList.Count < 1 Then Return Nothing
        Dim sb As New System.Text.StringBuilder
        Dim idx, last As Integer
        idx = 0
        last = sortedList.Count - 1
        For Each key As String In sortedList.Keys
            Dim value As String = sortedList(key)
            sb.Append(key & " => " & value)
            If idx < last Then sb.Append(", ")
            idx += 1
        Next
        Return sb.ToString
    End Function


    ''' <summary>
    ''' Turns the chosen analytes and analyte groups into a quoted, comma-joined code list for an IN
    ''' clause. It returns an empty string when neither parameter has a value. It returns Nothing
    ''' when the lookups find no code for this facility. Otherwise it returns the codes from groups
    ''' and from direct picks combined. Multiple picks arrive pipe-separated, and an exception while
    ''' reading a parameter counts as no selection.
    ''' </summary>
    Public Function BuildAnalyteQualifier() As String
        Dim analytes As String

        ' Every lookup below fills the cas_rn table of this data set. The final read of that table
        ' decides whether any code was found.
        Dim ds As New DataSet
        Try
            analytes = Parameters.FindParameter("cas_rn").Value.ToString
        Catch
            analytes = Nothing
        End Try
        Dim analyte_groups As String
        Try
            analyte_groups = Parameters.FindParameter("analyte_groups").Value.ToString
        Catch
            analyte_groups = Nothing
        End Try
        If String.IsNullOrEmpty(analytes) AndAlso String.IsNullOrEmpty(analyte_groups) Then Return String.Empty

        If Not String.IsNullOrEmpty(analyte_groups) Then
            ' Pipe-separated picks become a quoted list, and a doubled pipe is first collapsed to
            ' one. Example: G1||G2 gives 'G1','G2'.
            Dim values As String = String.Concat("'", analyte_groups.Replace("'", "''").Replace("||", "|").Replace("|", "','"), "'")
            ' A group member counts only if its membership is active and the facility has basic
            ' results for that code.
            Dim sql As String = String.Format("SELECT DISTINCT br.cas_rn FROM dt_basic_result br " & _
                                              "INNER JOIN rt_mth_anl_group_member am on am.cas_rn=br.cas_rn " & _
                                              "WHERE br.facility_id = {1} AND am.method_analyte_group_code " & _
                                              "IN ({0}) AND am.status_flag='A'", values, m_fid)
            Connection.Fill(ds, "cas_rn", sql)
        End If
        Dim cas_rn_from_groups As New List(Of String)
        ' The group codes are copied here, before the direct-pick lookups fill the same table.
        Dim cas_ds As DataTable = ds.Tables("cas_rn")
        If Not IsNothing(cas_ds) AndAlso cas_ds.Rows.Count > 0 Then
            cas_rn_from_groups = CopyValuesToList(cas_ds, "cas_rn", CopyMode.All)
        End If

        If Not String.IsNullOrEmpty(analytes) Then
            ' Unlike the group list, a doubled pipe is not collapsed here. A||B gives 'A','','B'.
            Dim values As String = String.Concat("'", analytes.Replace("'", "''").Replace("|", "','"), "'")
            ' A direct pick is kept only if the facility has basic results under that code.
            Dim sql As String = String.Format("SELECT DISTINCT br.cas_rn FROM dt_basic_result br " & _
                                              "WHERE br.cas_rn IN ({0}) AND " & _
                                              "br.facility_id = {1}", values, m_fid)
            If String.IsNullOrEmpty(sql) = False Then
                Connection.Fill(ds, "cas_rn", sql)
            End If

            values = String.Concat("'", analytes.Replace("'", "''").Replace("|", "','"), "'")
            ' The same picks are also checked against location parameters, whose param_code is
            ' returned as cas_rn. A pick found only there still counts.
            sql = String.Format("SELECT DISTINCT lp.param_code as cas_rn FROM dt_location_parameter lp " & _
                                              "WHERE lp.param_code IN ({0}) AND " & _
                                              "lp.facility_id = {1}", values, m_fid)
            If String.IsNullOrEmpty(sql) = False Then
                Connection.Fill(ds, "cas_rn", sql)
            End If
        End If

        ' Read after all fills. An absent or empty table means that no selected code exists for
        ' this facility, so the method returns Nothing.
        Dim cas_rn As DataTable = ds.Tables("cas_rn")
        ds.Dispose()
        Dim cas_rn_list As New List(Of String)
        If Not IsNothing(cas_rn) AndAlso cas_rn.Rows.Count > 0 Then
            cas_rn_list = CopyValuesToList(cas_rn, "cas_rn", CopyMode.All)
        Else
            Return Nothing
        End If

        ' Adds the group codes first, then the table's codes, keeping only the first occurrence. A
        ' code that is both a group member and a direct pick appears once.
        Dim p_list As New List(Of String)
        For Each item In cas_rn_from_groups.Distinct
            If Not p_list.Contains(item) Then p_list.Add(item)
        Next
        For Each item In cas_rn_list.Distinct
            If Not p_list.Contains(item) Then p_list.Add(item)
        Next
        If cas_rn_from_groups.Count > 0 Then cas_rn_from_groups.Clear()
        If cas_rn_list.Count > 0 Then cas_rn_list.Clear()

        'transform the value list into a string delimited list
        analytes = ListToCommaValues(p_list)

        Return analytes
    End Function

    ''' <summary>
    ''' Matches a result to its measure datum by calendar day, ignoring the time. Oracle compares
    ''' dd/mm/yyyy text, and other databases compare CONVERT style 101 text, which is mm/dd/yyyy.
    ''' </summary>
    Public Function BuildDateJoinExpression() As String
        If TypeOf (Connection) Is OracleConnection Then
            Return "TO_CHAR(br.result_date,'dd/mm/yyyy')=TO_CHAR(m.start_date,'dd/mm/yyyy')"
        End If
        Return "CONVERT(varchar,br.result_date,101)=CONVERT(varchar,m.start_date,101)"
    End Function
    ''' <summary>
    ''' Works like BuildAnalyteQualifier, but for locations. It returns an empty string when nothing
    ''' is selected and Nothing when no picked location or group member has basic results for the
    ''' facility. Otherwise it returns a quoted list of sys_loc_code values.
    ''' </summary>
    Public Function BuildLocationQualifier() As String
        Dim locations As String

        Dim ds As New DataSet
        Try
            locations = Parameters.FindParameter("sys_loc_code").Value.ToString
        Catch
            locations = Nothing
        End Try
        Dim location_groups As String
        Try
            location_groups = Parameters.FindParameter("location_groups").Value.ToString
        Catch
            location_groups = Nothing
        End Try
        If String.IsNullOrEmpty(locations) AndAlso String.IsNullOrEmpty(location_groups) Then Return String.Empty

        If Not String.IsNullOrEmpty(location_groups) Then
            ' Group members count only when their rows are active, of member_type sys_loc_code, in
            ' this facility, and joined to basic results. A location without results therefore
            ' drops out.
            Dim values As String = String.Concat("'", location_groups.Replace("'", "''").Replace("||", "|").Replace("|", "','"), "'")
            Dim sql As String = String.Format("SELECT DISTINCT br.sys_loc_code FROM dt_basic_result br " & _
                                              "INNER JOIN rt_group_member gm ON " & _
                                              "gm.facility_id=br.facility_id AND " & _
                                              "gm.member_code=br.sys_loc_code " & _
                                              "WHERE br.facility_id = {1} AND gm.group_code " & _
                                              "IN ({0}) AND gm.member_type='sys_loc_code' AND " & _
                                              "gm.status_flag='A'", values, m_fid)
            Connection.Fill(ds, "sys_loc_code", sql)
        End If
        Dim locations_from_groups As New List(Of String)
        ' The group codes are copied before the direct picks fill the same table.
        Dim group_ds As DataTable = ds.Tables("sys_loc_code")
        If Not IsNothing(group_ds) AndAlso group_ds.Rows.Count > 0 Then
            locations_from_groups = CopyValuesToList(group_ds, "sys_loc_code", CopyMode.All)
        End If

        If Not String.IsNullOrEmpty(locations) Then
            ' As with analytes, only the group list collapses doubled pipes.
            Dim values As String = String.Concat("'", locations.Replace("'", "''").Replace("|", "','"), "'")
            Dim sql As String = String.Format("SELECT DISTINCT br.sys_loc_code FROM dt_basic_result br " & _
                                              "WHERE br.sys_loc_code IN ({0}) AND " & _
                                              "br.facility_id = {1}", values, m_fid)
            If String.IsNullOrEmpty(sql) = False Then
                Connection.Fill(ds, "sys_loc_code", sql)
            End If
        End If

        ' Locations are checked against basic results only. When none match, Nothing comes back,
        ' and the results, Secchi and location-parameter builders all return Nothing.
        Dim sys_loc_code As DataTable = ds.Tables("sys_loc_code")
        ds.Dispose()
        Dim sys_loc_list As New List(Of String)
        If Not IsNothing(sys_loc_code) AndAlso sys_loc_code.Rows.Count > 0 Then
            sys_loc_list = CopyValuesToList(sys_loc_code, "sys_loc_code", CopyMode.All)
        Else
            Return Nothing
        End If

        ' The same first-occurrence merge as for analytes, with group members first.
        Dim p_list As New List(Of String)
        For Each item In locations_from_groups.Distinct
            If Not p_list.Contains(item) Then p_list.Add(item)
        Next
        For Each item In sys_loc_list.Distinct
            If Not p_list.Contains(item) Then p_list.Add(item)
        Next
        If locations_from_groups.Count > 0 Then locations_from_groups.Clear()
        If sys_loc_list.Count > 0 Then sys_loc_list.Clear()

        'transform the value list into a string delimited list
        locations = ListToCommaValues(p_list)

        Return locations
    End Function
    ''' <summary>
    ''' Depth text goes into the SQL as typed, with a comma read as the decimal point, so
    ''' ValidateParameters must have passed first.
    ''' Example: start 2 with end empty gives " br.depth &gt;= 2". When both are given, BETWEEN
    ''' includes both ends.
    ''' </summary>
    Public Function BuildDepthQualifier() As String
        Dim start_depth As String
        Try
            start_depth = Parameters.FindParameter("start_depth").Value.ToString.Replace(",", ".")
        Catch
            start_depth = Nothing
        End Try
        Dim end_depth As String
        Try
            end_depth = Parameters.FindParameter("end_depth").Value.ToString.Replace(",", ".")
        Catch
            end_depth = Nothing
        End Try
        ' Empty text counts as not given, the same as an exception while reading the parameter.
        Dim startNull As Boolean = String.IsNullOrEmpty(start_depth)
        Dim endNull As Boolean = String.IsNullOrEmpty(end_depth)
        If startNull AndAlso endNull Then Return String.Empty
        If endNull Then
            Return String.Format(" br.depth >= {0}", start_depth)
        ElseIf startNull Then
            Return String.Format(" br.depth <= {0}", end_depth)
        Else
            Return String.Format(" br.depth BETWEEN {0} AND {1}", start_depth, end_depth)
        End If
    End Function

    ''' <summary>
    ''' Turns the picked layer names into a depth condition against the measure datum's epi_thermo
    ''' and thermo_hypo columns, the same boundaries BuildLayerCaseSelect uses. Picks are matched by
    ''' substring of the lower-cased text, and Surface sets no flag. Picking all three layers gives
    ''' an empty string; picking none, or only Surface, gives Nothing. Callers treat both as no
    ''' filter.
    ''' </summary>
    Public Function BuildLayerQualifier() As String

        Dim layers As String
        Try
            layers = Parameters.FindParameter("layer").Value.ToString.ToLower.Trim
        Catch
            layers = Nothing
        End Try
        ' Example: "Epilimnion|Thermocline" lower-cases to text containing epi and thermo, so it
        ' takes the depth <= thermo_hypo branch.
        Dim epi As Boolean = layers.Contains("epi")
        Dim therm As Boolean = layers.Contains("thermo")
        Dim hypo As Boolean = layers.Contains("hypo")

        If epi AndAlso therm AndAlso hypo Then
            Return String.Empty

        ElseIf therm AndAlso hypo Then
            ' Thermocline plus hypolimnion covers every depth from epi_thermo down, with
            ' epi_thermo itself included.
            Return " (br.depth>=m.epi_thermo)"

        ElseIf epi AndAlso therm Then
            ' Epilimnion plus thermocline covers depths up to and including thermo_hypo.
            Return " (br.depth<=m.thermo_hypo)"

        ElseIf epi AndAlso hypo Then
            ' The two outer layers, leaving out the band between the boundaries, including the
            ' boundaries themselves.
            Return " ((br.depth>m.thermo_hypo) OR (br.depth<m.epi_thermo))"

        ElseIf epi Then
            Return " (br.depth<m.epi_thermo)"

        ElseIf therm Then
            ' Inclusive at both boundaries, matching the Thermocline branch of the layer CASE.
            Return " (br.depth BETWEEN m.epi_thermo AND m.thermo_hypo)"

        ElseIf hypo Then
            Return " (br.depth>m.thermo_hypo)"
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Labels each basic result by comparing its depth with the joined measure datum's boundaries.
    ''' Because BETWEEN includes both ends, both boundary depths are labeled Thermocline. A row that
    ''' matches no branch, for example one with a null boundary, gets NULL. Example: boundaries 5
    ''' and 12 label depth 3 Epilimnion, depth 5 Thermocline and depth 13 Hypolimnion.
    ''' </summary>
    Public Function BuildLayerCaseSelect() As String
        Return "CASE WHEN (br.depth < m.epi_thermo) THEN 'Epilimnion' " & _
               "WHEN (br.depth BETWEEN m.epi_thermo AND m.thermo_hypo) THEN 'Thermocline' " & _
               "WHEN (br.depth > m.thermo_hypo) THEN 'Hypolimnion' ELSE NULL END AS layer "
    End Function

#End Region

#Region "Support Functions"
    ''' <summary>
    ''' Collects the named parameters into a new collection. It returns Nothing as soon as one name
    ''' is not found.
    ''' </summary>
    Private Function fetchParams(ByRef p_paramNames() As String) As ParameterCollection
        Dim params As New ParameterCollection

        For Each paramName As String In p_paramNames
            Dim param As Parameter = Parameters.FindParameter(paramName)
            If param Is Nothing Then Return Nothing
            params.Add(param)
        Next

        Return params
    End Function


    ''' <summary>
    ''' True only for a non-null table with at least one row.
    ''' </summary>
    Private Function hasResults(ByRef p_dt As DataTable) As Boolean
        Return Not (p_dt Is Nothing OrElse p_dt.Rows.Count <= 0)
    End Function

    ''' <summary>
    ''' Array forms of the same check.
    ''' </summary>
    Private Shared Function hasResults(ByRef p_array() As Object) As Boolean
        Return Not (p_array Is Nothing OrElse p_array.Count <= 0)
    End Function

    Private Shared Function hasResults(ByRef p_rows() As DataRow) As Boolean
        Return Not (p_rows Is Nothing OrElse p_rows.Count <= 0)
    End Function

    ''' <summary>
    ''' Adds the rows of a query builder's SQL to lake_results. Its date range comes as parameters:
    ''' from midnight of the start day up to, not including, midnight after the end day. Oracle SQL
    ''' holds its range as literals.
    ''' </summary>
    Private Sub fillLakeResults(ByVal p_dataSet As DataSet, ByVal p_sql As String)
        Dim command As IDbCommand = Connection.CreateCommand(p_sql)
        ' The Oracle SQL has no placeholders, so no parameters are added for it.
        If Not TypeOf (Connection) Is OracleConnection Then
            command.Parameters.Add(Connection.CreateDataParameter("@start_date", CDate(Parameters.FindParameter("start_date").Value).Date))
            ' Example: an end day D at 14:00 gives D+1 at midnight, so every time of day on D
            ' passes the less-than test.
            command.Parameters.Add(Connection.CreateDataParameter("@day_after_end", CDate(Parameters.FindParameter("end_date").Value).Date.AddDays(1)))
        End If
        Connection.PrepareTextCommand(command)
        Dim adapter As IDbDataAdapter = Connection.CreateDataAdapter()
        adapter.SelectCommand = command
        ' Maps the adapter's default table name to lake_results, so all three queries fill the
        ' same table of the shared data set. Their column lists agree in name and order.
        adapter.TableMappings.Add("Table", "lake_results")
        adapter.Fill(p_dataSet)
        command.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the default parameter set in display order. The facility id goes into m_fid before
    ''' the Try, so the connection must already be set. Any exception while adding parameters is
    ''' shown through Common.Message and leaves the collection with only the parameters added so
    ''' far.
    ''' </summary>
    Private Sub InitReportParameters()
        m_fid = Connection.FacilityId.ToString()
        If m_parameters Is Nothing Then m_parameters = New ParameterCollection()
        Try
            Dim param As Parameter = Nothing

            '@Facility_ID
            param = New Parameter("@facility_id", "facility_id", String.Empty, m_connection.FacilityId, String.Empty)
            param.IsVisible = Parameter.Visibility.Hidden
            m_parameters.Add(param)

            '@sys_loc_code
            param = New ListParameter("@sys_loc_code", "Location (Station)\Individual(s):", "Select one or more locations (stations).", String.Empty, String.Empty)
            With CType(param, ListParameter)
                ' Offers only locations that have at least one basic result, ordered by location
                ' name.
                .SetListSource(m_connection, _
                               "SELECT sys_loc_code, loc_name " & _
                               "FROM dt_location WHERE sys_loc_code IN " & _
                               "(SELECT DISTINCT sys_loc_code FROM dt_basic_result) " & _
                               "AND (facility_id=@facility_id) " & _
                               "ORDER BY loc_name")
            End With
            param.DisplayType = Parameter.DisplayTypes.ListControl
            m_parameters.Add(param)

            '@location_groups
            param = New ListParameter("@location_groups", "Location (Station)\Group(s):", "Select one or more location groups.", String.Empty, String.Empty)
            With CType(param, ListParameter)
                ' Active location groups of this facility, plus active groups with no facility.
                .SetListSource(m_connection, _
                                "SELECT group_code FROM rt_group " & _
                                "WHERE group_type = 'sys_loc_code' AND " & _
                                "(status_flag='A') AND (facility_id=@facility_id OR " & _
                                "facility_id IS NULL)")
            End With
            param.DisplayType = Parameter.DisplayTypes.ListControl
            m_parameters.Add(param)

            '@start_date
            Dim start_date As New DateParameter("@start_date", "Sample\Date Range\Start:", String.Empty, Date.Now.AddYears(-1), String.Empty)
            ' Runs a query at this point, so building the parameters needs a live connection.
            updateDateBounds(start_date, "MIN")
            m_parameters.Add(start_date)

            '@end_date
            Dim end_date As New DateParameter("@end_date", "Sample\Date Range\End:", String.Empty, Date.Now, String.Empty)
            updateDateBounds(end_date, "MAX")
            m_parameters.Add(end_date)

            '@start_depth
            param = New TextParameter("@start_depth", "Sample\Depth Range\Start:", "Select Minimum Sample Depth.", String.Empty, String.Empty)
            m_parameters.Add(param)

            '@end_depth
            param = New TextParameter("@end_depth", "Sample\Depth Range\End:", "Select Maximum Sample Depth.", String.Empty, String.Empty)
            m_parameters.Add(param)

            '@layer
            '->"Surface|Epilimnion|Thermocline|Hypolimnion"
            param = New ListParameter("@layer", "Sample\Depth Range\Layer(s):", "Select one or more layers.", "", String.Empty)
            ' BuildLayerQualifier reads the picks by substring, so only the words epi, thermo and
            ' hypo inside them affect the filter.
            CType(param, ListParameter).SetListSource("!Layer!Surface|Epilimnion|Thermocline|Hypolimnion")
            param.DisplayType = Parameter.DisplayTypes.ListControl
            m_parameters.Add(param)

            ' Oracle needs FROM DUAL for the constant Secchi row in the union below. Other
            ' databases select a constant row without a FROM.
            Dim oracle_epilogue As String
            If TypeOf (Connection) Is OracleConnection Then
                oracle_epilogue = "FROM DUAL"
            Else
                oracle_epilogue = String.Empty
            End If

            '@cas_rn
            param = New ListParameter("@cas_rn", "Result\Analyte (Variable)\Individual(s):", "Select one or more analytes (i.e. variables).", String.Empty, String.Empty)
            With CType(param, ListParameter)
                ' Lists the facility's analytes that have basic results, the facility's location
                ' parameters, and a fixed Secchi entry, ordered by display name. BuildSecchiQuery
                ' looks for the substring secchi in the picks.
                .SetListSource(m_connection, String.Format("" & _
                    "SELECT DISTINCT br.cas_rn AS analyte_code, COALESCE(a.chemical_name, br.cas_rn) AS analyte_name " & _
                    "FROM dt_basic_result br INNER JOIN rt_analyte a ON (br.cas_rn = a.cas_rn) WHERE (facility_id = @facility_id) " & _
                    "UNION " & _
                    "SELECT DISTINCT lp.param_code AS analyte_code, COALESCE(pt.param_desc, lp.param_code) as analyte_name " & _
                    "FROM dt_location_parameter lp INNER JOIN rt_location_param_type pt ON (lp.param_code = pt.param_code) WHERE (lp.facility_id = @facility_id) " & _
                    "UNION " & _
                    "SELECT 'Secchi' AS analyte_code, 'Secchi Depth' AS analyte_name {0} " & _
                    "ORDER BY analyte_name", oracle_epilogue))
            End With

            param.DisplayType = Parameter.DisplayTypes.ListControl
            m_parameters.Add(param)

            '@analyte_groups
            param = New ListParameter("@analyte_groups", "Result\Analyte (Variable)\Group(s):", "Select one or more analyte groups.", String.Empty, String.Empty)
            With CType(param, ListParameter)
                ' Active analyte groups of this facility, plus active groups with no facility.
                .SetListSource(m_connection, "" & _
                               "SELECT method_analyte_group_code FROM rt_mth_anl_group " & _
                               "WHERE (status_flag='A') " & _
                               "AND (facility_id=@facility_id OR facility_id IS NULL)")
            End With
            param.DisplayType = Parameter.DisplayTypes.ListControl
            m_parameters.Add(param)

            '@reportable_yn
            param = New ListParameter("@reportable_yn", "Result\Reportable:", "Select Reportable or Non-Reportable Filter.", "", String.Empty)
            With CType(param, ListParameter)
                .SetListSource("!Reportable!Y|N")
            End With
            param.DisplayType = Parameter.DisplayTypes.ComboBox
            m_parameters.Add(param)

        Catch ex As Exception
            Common.Message.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an error text for the first depth value that is neither empty nor a plain signed
    ''' decimal, or Nothing when both pass. The whole pattern is optional, so empty text passes. For
    ''' example, -2,5 and 10. pass, while 1e3 and 2.5.1 fail. An exception while reading either
    ''' value gives the combined message.
    ''' </summary>
    Private Function ValidateParameters() As String
        Dim numeric_pattern As String = "^([-+]?\d+([\.\,]\d*)?)?$"
        Dim regex As New System.Text.RegularExpressions.Regex(numeric_pattern, RegexOptions.Compiled Or RegexOptions.IgnoreCase Or RegexOptions.IgnorePatternWhitespace)

        Dim param_value As String
        Try
            param_value = Parameters.FindParameter("start_depth").Value.ToString
            If Not regex.IsMatch(param_value) Then
                Return "Sample\Depth Range\Start: Invalid numeric argument supplied."
            End If
            param_value = Parameters.FindParameter("end_depth").Value.ToString
            If Not regex.IsMatch(param_value) Then
                Return "Sample\Depth Range\End: Invalid numeric argument supplied."
            End If
        Catch ex As Exception
            Return "Sample\Depth Range: Invalid numeric arguments supplied."
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the main query over basic results, joined to analytes, to the measure datum of the
    ''' same location and day, and to the primary lat/long coordinate. It returns Nothing when the
    ''' location or analyte qualifier finds no match. Each optional filter ends in AND, so the WHERE
    ''' clause chains the reportable flag, layers, depths, analytes, date range, numeric checks and
    ''' locations, then the facility.
    ''' </summary>
    Private Function BuildResultsQuery() As String
        'sample date range
        Dim start_sample_date As Date = CDate(CDate(Parameters.FindParameter("start_date").Value).ToShortDateString)
        Dim end_sample_date As Date = CDate(CDate(Parameters.FindParameter("end_date").Value).ToShortDateString)
        Dim sample_date_qual As String
        Dim result_type_qual As String
        If TypeOf (Connection) Is OracleConnection Then
            ' Oracle gets explicit mm/dd/yyyy literals built from the date parts, so the client's
            ' date format does not matter here. The end is the last second of the end day.
            sample_date_qual = String.Format(" (br.result_date BETWEEN TO_DATE('{0}/{1}/{2}','mm/dd/yyyy') AND TO_DATE('{3}/{4}/{5} 23:59:59', 'mm/dd/yyyy hh24:mi:ss')) ", _
                                             start_sample_date.Month, start_sample_date.Day, start_sample_date.Year, _
                                             end_sample_date.Month, end_sample_date.Day, end_sample_date.Year)
            'sample content
            result_type_qual = " AND (REGEXP_LIKE(br.result_value, '^[-+]?\d+([\.\,]\d*)?$')) " & _
                               "AND (REGEXP_LIKE(br.depth, '^[-+]?\d+([\.\,]\d*)?$')) "
        Else
            ' fillLakeResults gives the range as parameters, so all of the end day is in it.
            sample_date_qual = " (br.result_date >= @start_date AND br.result_date < @day_after_end) "
            'sample content
            result_type_qual = " AND (ISNUMERIC(br.result_value)=1) AND (ISNUMERIC(br.depth)=1) "
        End If

        Dim locations As String = BuildLocationQualifier()
        ' Nothing means no selected location has data, so the whole query is skipped.
        If locations Is Nothing Then Return Nothing
        ' The empty branch leaves the qualifier empty, which means no location filter.
        If locations.Equals(String.Empty) Then
        Else
            locations = String.Concat(" AND br.sys_loc_code IN (", locations, ") ")
        End If

        Dim analytes As String = BuildAnalyteQualifier()
        If analytes Is Nothing Then Return Nothing
        ' As with locations, Nothing skips the query and an empty string means no analyte filter.
        If analytes.Equals(String.Empty) Then
        Else
            analytes = String.Concat("br.cas_rn IN (", analytes, ") AND ")
        End If

        Dim depths As String = BuildDepthQualifier()
        If Not String.IsNullOrEmpty(depths) Then depths &= " AND "

        Dim reportable_yn As String
        reportable_yn = Parameters.FindParameter("reportable_yn").Value.ToString
        ' Doubling any quote keeps the picked flag a valid SQL literal.
        If Not String.IsNullOrEmpty(reportable_yn) Then reportable_yn = String.Format("(br.reportable_yn = '{0}') AND ", reportable_yn.Replace("'", "''"))

        Dim layers As String = BuildLayerQualifier()
        If Not String.IsNullOrEmpty(layers) Then layers &= " AND "

        Dim caseselect As String = BuildLayerCaseSelect()
        Dim date_join_expr As String = BuildDateJoinExpression()

        ' The inner join drops results that have no measure datum on the same day at the same
        ' location, while the left join keeps results without coordinates. {8} inserts the layer
        ' CASE and {9} inserts the day match.
        Dim sql As String = String.Format("SELECT " & _
                        "br.facility_id," & _
                        "br.sys_loc_code," & _
                        "br.result_date," & _
                        "br.depth AS result_depth," & _
                        "br.result_value," & _
                        "c.y_coord AS latitude," & _
                        "c.x_coord AS longitude," & _
                        "COALESCE(a.chemical_name,br.cas_rn) AS analyte_name," & _
                        "br.result_unit," & _
                        "{8} " & _
                        "FROM dt_basic_result br " & _
                        "INNER JOIN rt_analyte a ON " & _
                        "(br.cas_rn=a.cas_rn) " & _
                        "INNER JOIN dt_measure_datum m ON " & _
                        "(br.sys_loc_code=m.sys_loc_code AND br.facility_id=m.facility_id AND {9}) " & _
                        "LEFT OUTER JOIN dt_coordinate c ON " & _
                        "(br.facility_id=c.facility_id AND br.sys_loc_code=c.sys_loc_code AND " & _
                        "c.identifier='PRIMARY' AND c.coord_type_code LIKE '%LAT%LONG%') " & _
                        "WHERE {1}{7}{6}{5}{4}{3}{2} AND br.facility_id='{0}' " & _
                        "ORDER BY br.result_date,br.depth", _
                        m_fid, reportable_yn, locations, result_type_qual, sample_date_qual, _
                        analytes, depths, layers, caseselect, date_join_expr)
        ' Writes the SQL to any attached debug listeners.
        System.Diagnostics.Debug.WriteLine(sql)
        Return sql
    End Function

    ''' <summary>
    ''' Reads Secchi depths from the measure datum table, one row per datum, labeled Secchi Depth at
    ''' the surface with no depth and no unit. It runs when no analyte is picked or any pick
    ''' contains secchi in any letter case, and it ignores analyte groups. It returns Nothing when
    ''' analytes are picked but none contains secchi, or when the location qualifier finds no match.
    ''' </summary>
    Private Function BuildSecchiQuery() As String
        Dim analytes As String
        Try
            analytes = Parameters.FindParameter("cas_rn").Value.ToString
        Catch
            analytes = Nothing
        End Try
        ' A substring test on the whole pipe-separated text, so A|Secchi qualifies.
        If String.IsNullOrEmpty(analytes) OrElse analytes.ToLower.Contains("secchi") Then
        Else
            Return Nothing
        End If

        'sample date range
        Dim start_sample_date As Date = CDate(Parameters.FindParameter("start_date").Value)
        start_sample_date = CDate(start_sample_date.ToShortDateString)
        Dim end_sample_date As Date = CDate(Parameters.FindParameter("end_date").Value)
        end_sample_date = CDate(end_sample_date.ToShortDateString)

        Dim sample_date_qual As String
        Dim result_type_qual As String
        If TypeOf (Connection) Is OracleConnection Then
            sample_date_qual = String.Format("(m.start_date BETWEEN " & _
                                             "TO_DATE('{0}/{1}/{2}','mm/dd/yyyy') AND " & _
                                             "TO_DATE('{3}/{4}/{5} 23:59:59', 'mm/dd/yyyy hh24:mi:ss'))",
                                             start_sample_date.Month, start_sample_date.Day, start_sample_date.Year, _
                                             end_sample_date.Month, end_sample_date.Day, end_sample_date.Year)
            'sample content
            result_type_qual = " AND (REGEXP_LIKE(m.secchi_depth, '^[-+]?\d+([\.\,]\d*)?$'))"
        Else
            ' The date range applies to the measure datum's start_date, with parameters bound by
            ' fillLakeResults.
            sample_date_qual = "(m.start_date >= @start_date AND m.start_date < @day_after_end)"
            'sample content
            result_type_qual = " AND (ISNUMERIC(m.secchi_depth)=1)"
        End If

        Dim locations As String = BuildLocationQualifier()
        If locations Is Nothing Then Return Nothing
        If locations.Equals(String.Empty) Then
        Else
            locations = String.Concat(" AND m.sys_loc_code IN (", locations, ")")
        End If

        Dim sql As String
        ' The columns match the results query by name and order so the rows join lake_results.
        ' NULL fills the depth and the unit.
        sql = String.Format("SELECT " & _
                        "m.facility_id," & _
                        "m.sys_loc_code," & _
                        "m.start_date AS result_date, " & _
                        "NULL AS result_depth, " & _
                        "m.secchi_depth AS result_value," & _
                        "c.y_coord AS latitude," & _
                        "c.x_coord AS longitude," & _
                        "'Secchi Depth' AS analyte_name," & _
                        "NULL AS result_unit," & _
                        "'Surface' AS layer " & _
                        "FROM dt_measure_datum m " & _
                        "LEFT OUTER JOIN dt_coordinate c ON " & _
                        "(m.facility_id=c.facility_id AND m.sys_loc_code=c.sys_loc_code AND " & _
                        "c.identifier='PRIMARY' AND c.coord_type_code LIKE '%LAT%LONG%') " & _
                        "WHERE {3}{2}{1} AND m.facility_id='{0}' " & _
                        "ORDER BY m.start_date", _
                        m_fid, locations, result_type_qual, sample_date_qual)
        System.Diagnostics.Debug.WriteLine(sql)
        Return sql
    End Function

    ''' <summary>
    ''' Reads location parameter values within the date range, labeled by their description or code,
    ''' at the surface with no depth. It uses the same location and analyte qualifiers as the
    ''' results query, so an analyte pick filters lp.param_code by the same code list.
    ''' </summary>
    Private Function BuildLocParamQuery() As String
        'sample date range
        Dim start_sample_date As Date = CDate(CDate(Parameters.FindParameter("start_date").Value).ToShortDateString)
        Dim end_sample_date As Date = CDate(CDate(Parameters.FindParameter("end_date").Value).ToShortDateString)
        Dim sample_date_qual As String
        Dim result_type_qual As String
        If TypeOf (Connection) Is OracleConnection Then
            sample_date_qual = String.Format("(lp.measurement_date BETWEEN " & _
                                             "TO_DATE('{0}/{1}/{2}','mm/dd/yyyy') AND " & _
                                             "TO_DATE('{3}/{4}/{5} 23:59:59', 'mm/dd/yyyy hh24:mi:ss'))",
                                             start_sample_date.Month, start_sample_date.Day, start_sample_date.Year, _
                                             end_sample_date.Month, end_sample_date.Day, end_sample_date.Year)
            'sample content
            result_type_qual = " AND (REGEXP_LIKE(lp.param_value, '^[-+]?\d+([\.\,]\d*)?$'))"
        Else
            sample_date_qual = "(lp.measurement_date >= @start_date AND lp.measurement_date < @day_after_end)"
            'sample content
            result_type_qual = " AND (ISNUMERIC(lp.param_value)=1)"
        End If

        Dim locations As String = BuildLocationQualifier()
        If locations Is Nothing Then Return Nothing
        If locations.Equals(String.Empty) Then
        Else
            locations = String.Concat(" AND lp.sys_loc_code IN (", locations, ")")
        End If

        Dim analytes As String = BuildAnalyteQualifier()
        If analytes Is Nothing Then Return Nothing
        If analytes.Equals(String.Empty) Then
        Else
            ' The prefix AND goes first here because this qualifier follows the date range in the
            ' WHERE clause.
            analytes = String.Concat(" AND lp.param_code IN (", analytes, ")")
        End If

        Dim sql As String
        ' The WHERE clause chains the date range, analytes, numeric check and locations, then the
        ' facility.
        sql = String.Format("SELECT " & _
                        "lp.facility_id," & _
                        "lp.sys_loc_code," & _
                        "lp.measurement_date AS result_date," & _
                        "NULL AS result_depth," & _
                        "lp.param_value AS result_value," & _
                        "c.y_coord AS latitude," & _
                        "c.x_coord AS longitude," & _
                        "COALESCE(pt.param_desc,lp.param_code) AS analyte_name," & _
                        "lp.param_unit AS result_unit," & _
                        "'Surface' AS layer " & _
                        "FROM dt_location_parameter lp " & _
                        "INNER JOIN rt_location_param_type pt ON " & _
                        "(lp.param_code=pt.param_code) " & _
                        "LEFT OUTER JOIN dt_coordinate c ON " & _
                        "(lp.facility_id=c.facility_id AND lp.sys_loc_code=c.sys_loc_code AND " & _
                        "c.identifier='PRIMARY' AND c.coord_type_code LIKE '%LAT%LONG%') " & _
                        "WHERE {4}{3}{2}{1} AND lp.facility_id='{0}' " & _
                        "ORDER BY lp.measurement_date", _
                        m_fid, locations, result_type_qual, analytes, sample_date_qual)
        System.Diagnostics.Debug.WriteLine(sql)
        Return sql
    End Function

    ''' <summary>
    ''' Makes every analyte's rows share one unit, changing them in place in m_results. An analyte
    ''' whose rows carry more than one distinct unit has all its rows converted to the standard unit
    ''' of the first matching definition. A definition matches by chemical name, CAS number or
    ''' user_var. It returns False, with m_message set, when such an analyte has no definition or
    ''' any conversion yields no value. Otherwise it returns True.
    ''' </summary>
    Private Function convertResultsToStandardUnit() As Boolean
        If (m_analytes Is Nothing) OrElse m_results Is Nothing Then Return False

        Dim conversion_msg As New SortedList(Of String, String)

        ''collect the distinct analytes from the result dataset
        Dim distinct_analytes As List(Of String) = _
            CopyValuesToList(m_results, "analyte_name", CopyMode.Distinct)

        ' Example: rows of one analyte in mg/L and ug/L, with standard unit mg/L, are all
        ' rewritten to mg/L. An analyte recorded only in mg/L is left untouched, even if its
        ' standard unit differs.
        For iter As Integer = 0 To distinct_analytes.Count - 1
            Dim analyte_name As String = distinct_analytes(iter)

            ''separate these results by the analyte
            Dim observations() As DataRow = m_results.Select(String.Format("analyte_name='{0}'", analyte_name.Replace("'", "''")))
            Dim result_units As List(Of String) = _
                CopyValuesToList(observations, "result_unit", CopyMode.Distinct)
            ' A null unit reads as an empty string, so single-unit and unit-less analytes such as
            ' Secchi Depth skip conversion.
            Dim no_conv_needed As Boolean = result_units.Count <= 1
            If Not no_conv_needed Then
                ''look for an analyte definition in the rt_analyte table
                Dim analyte_defs() As DataRow = m_analytes. _
                    Select(String.Format("chemical_name='{0}' OR cas_rn='{0}' OR user_var='{0}'", analyte_name.Replace("'", "''")))

                Dim standard_unit As String
                ' When several definitions match, the first one wins.
                If analyte_defs.Count > 0 Then
                    'convert the results to its standard unit
                    standard_unit = analyte_defs(0).Item("standard_unit").ToString
                Else
                    ' Execute discards the results and shows this message.
                    m_message = String.Format("The report output is missing a standard unit for {0}, which has results in several units.", analyte_name)
                    Return False
                End If

                ''perform unit conversion
                For Each observation In observations
                    Dim orig_unit As String = observation.Item("result_unit").ToString
                    Dim result_value As String = observation.Item("result_value").ToString
                    Dim new_result_value = m_unit_converter.ConvertValue_ToString(result_value, orig_unit, standard_unit)
                    ' A null or empty result records the failed unit pair. The row is still
                    ' rewritten with that result and the standard unit.
                    If String.IsNullOrEmpty(new_result_value) Then
                        ' The key is the source unit, so a later failure from the same source unit
                        ' to another target keeps the first entry.
                        If Not conversion_msg.ContainsKey(orig_unit) Then
                            conversion_msg.Add(orig_unit, standard_unit)
                        End If
                    End If
                    observation.Item("result_value") = new_result_value
                    observation.Item("result_unit") = standard_unit
                Next
            Else
                'no unit conversions were performed
            End If
        Next

        ' All failed pairs are reported together after every analyte has been processed.
        If conversion_msg.Count > 0 Then
            m_message = "The report output is missing these unit conversions: " & _
                        SortedListToCommaValues(conversion_msg)
            Return False
        Else
            Return True
        End If
    End Function
#End Region

    ''' <summary>
    ''' Validation must run before the queries because depth text is inserted as typed. The date
    ''' swap must also run first so that the date range gets start &lt;= end.
    ''' </summary>
    Public Sub Execute(ByVal p_facilityId As Integer, ByVal p_eBatch As Integer) Implements Common.Reports.IExecutableReport.Execute
        Try
            ' Clearing both first means a failed or empty run never shows an earlier run's
            ' message. m_results is not cleared here.
            m_message = Nothing
            m_output = Nothing

            Dim msg As String = ValidateParameters()
            If msg IsNot Nothing Then
                m_message = msg
                Return
            End If

            ' The query builders only read the dates, so they must see them already in order.
            swapInvertedDateTerms()

            Dim data_set As New DataSet
            ' Analyte definitions load once and stay in m_analytes for later runs. Only active
            ' analytes with active detail rows are included, and one analyte can have several
            ' detail rows.
            If m_analytes Is Nothing Then
                Dim sql As String = "SELECT a.cas_rn, a.chemical_name, ad.user_var, ad.standard_unit " & _
                                    "FROM rt_analyte a INNER JOIN rt_analyte_detail ad " & _
                                    "ON (a.cas_rn=ad.cas_rn) WHERE (a.status_flag='A') AND (ad.status_flag='A') " & _
                                    "ORDER BY a.chemical_name, a.cas_rn, ad.user_var"
                Connection.Fill(data_set, "lake_analytes", sql)
                m_analytes = data_set.Tables("lake_analytes")
            End If

            If m_unit_converter Is Nothing Then m_unit_converter = New Units(Connection)

            ' Each builder returns Nothing to skip its query. The rows that are filled collect in
            ' lake_results of this single data set.
            Dim query As String = BuildResultsQuery()
            If Not query Is Nothing Then fillLakeResults(data_set, query)

            query = BuildSecchiQuery()
            If Not query Is Nothing Then fillLakeResults(data_set, query)

            query = BuildLocParamQuery()
            If Not query Is Nothing Then fillLakeResults(data_set, query)

            ' When no query ran, the table is absent and hasResults fails.
            m_results = data_set.Tables("lake_results")
            data_set.Dispose()
            If Not hasResults(m_results) Then
                m_output = Nothing
                ' This message names the date range even when another filter emptied the result.
                m_message = "No results for selected date range."
                Return
            End If

            'perform a unit conversion 
            Dim status_valid As Boolean = convertResultsToStandardUnit()
            ' A failed conversion drops all rows, so no mixed-unit grid is shown. m_message
            ' already holds the reason.
            If Not status_valid Then
                m_output = Nothing
                If Not (m_results Is Nothing) Then
                    m_results.Clear()
                    m_results = Nothing
                End If
                Return
            End If

        Catch ex As Exception
            ' Any exception ends with no output and sets the exception text as the report message.
            m_output = Nothing
            m_message = ex.Message
        Finally
        End Try

    End Sub

    Public Sub Execute(ByVal p_facilityId As Integer) Implements Common.Reports.IExecutableReport.Execute
        ' The one-argument form passes -1 as the batch value.
        Execute(p_facilityId, -1)
    End Sub

End Class
