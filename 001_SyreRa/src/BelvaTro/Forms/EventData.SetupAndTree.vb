' Sets up an event-data form and drives it from a navigation tree. The constructor stores the
' connection, and Setup fills lookup, facility and location tables into EventDataSet, wires
' bindings and save handlers, and builds the profile and sample grid tables. The tree loads
' children lazily on expand, nesting locations, years and dates under a "location" or "date" root,
' and each node's Tag holds a location row, a year Integer or a DateTime. Activating a node walks
' up its ancestors to find the location and date, reloads that event's measure datum, location
' parameter and basic result rows, and then refreshes the chart and grids. Month and day combo
' boxes split and rejoin a "MM-dd" facility string through binding Format and Parse handlers, and
' edits to facility or event fields are saved back through the connection as soon as they are
' committed.
#Region "Imports"

Imports SyreRa.Common.Data
Imports SyreRa.Common.UI
Imports SyreRa.Common.UI.Windows
Imports SyreRa.Common.UI.Windows.Forms
Imports SyreRa.Common.Reports
Imports System
Imports System.Threading
Imports System.IO.Path
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Imports Infragistics.Shared
Imports Steema.TeeChart.Styles
Imports SyreRa.EventDataSet
Imports System.Data

#End Region

Namespace BelvaTro.Forms

    Partial Public Class EventData
        Inherits System.Windows.Forms.Form

#Region "Properties/Fields"

        ''' <summary>
        ''' Appends the ten pointer styles to m_SampleSymbols in a fixed order, creating the list
        ''' first if it is Nothing. It appends rather than replaces, so nextSampleSymbol only calls
        ''' it once the list is empty to avoid duplicates.
        ''' </summary>
        Private Sub initSampleSymbols()
            If (m_SampleSymbols Is Nothing) Then
                m_SampleSymbols = New List(Of PointerStyles)
            End If
            m_SampleSymbols.Add(PointerStyles.Circle)
            m_SampleSymbols.Add(PointerStyles.Diamond)
            m_SampleSymbols.Add(PointerStyles.Down)
            m_SampleSymbols.Add(PointerStyles.Left)
            m_SampleSymbols.Add(PointerStyles.Pentagon)
            m_SampleSymbols.Add(PointerStyles.Rectangle)
            m_SampleSymbols.Add(PointerStyles.Star)
            m_SampleSymbols.Add(PointerStyles.Up)
            m_SampleSymbols.Add(PointerStyles.RotatedSquare)
            m_SampleSymbols.Add(PointerStyles.HorizLine)
        End Sub

        ''' <summary>
        ''' Hands out styles in queue order by taking item 0 and removing it. When the list is used
        ''' up it is refilled, so the eleventh call returns Circle again and the ten shapes repeat
        ''' in cycle.
        ''' </summary>
        Private Function nextSampleSymbol() As PointerStyles
            If (m_SampleSymbols Is Nothing OrElse m_SampleSymbols.Count = 0) Then
                initSampleSymbols()
            End If
            ' The Circle default is overwritten at once, because the list is guaranteed non-empty
            ' after the refill check.
            Dim rv As PointerStyles = PointerStyles.Circle
            rv = m_SampleSymbols.Item(0)
            m_SampleSymbols.RemoveAt(0)
            Return rv
        End Function

#End Region

#Region "Methods"

#Region "Setup"

        ''' <summary>
        ''' InitializeComponent must run first because Setup reads the designer's bindings and
        ''' controls. _Connection must also be set before Setup, since every fill in Setup goes
        ''' through it.
        ''' </summary>
        Public Sub New(ByVal cn As Connection)
            InitializeComponent()

            _Connection = cn
            Setup()

        End Sub

        ''' <summary>
        ''' Perform misc form setup tasks
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub Setup()

            ' create cross-process (i.e. instance) mutex object
            m_EventMutex = New Mutex(False, "EQ5_BelvaTro_eventDataMutex")

            '----- fill lookup tables -----
            _Connection.Fill(EventDataSet, EventDataSet.rt_unit.TableName, Connection.FillModes.Lookup)
            m_UnitConverter = New Units(_Connection)

            ' Only analyte groups whose code contains SAMPLE or PROFILE, in any letter case, are
            ' loaded. The member query below repeats the same filter as a subquery so that members
            ' match exactly these groups.
            _Connection.Fill(EventDataSet, EventDataSet.rt_mth_anl_group.TableName, "SELECT * FROM rt_mth_anl_group WHERE (UPPER(method_analyte_group_code) LIKE '%SAMPLE%' OR UPPER(method_analyte_group_code) LIKE '%PROFILE%')")
            ' The chemical name falls back from the member's name to the analyte's name to the CAS
            ' number, and the units prefer the analyte's standard unit. The inner join drops
            ' members with no rt_analyte row, while the left join keeps analytes that have no
            ' detail row.
            _Connection.Fill(EventDataSet, EventDataSet.rt_mth_anl_group_member.TableName, "SELECT gm.method_analyte_group_code, gm.display_order, gm.cas_rn, COALESCE(gm.chemical_name,a.chemical_name,gm.cas_rn) AS chemical_name, COALESCE(ad.standard_unit,gm.default_units) AS default_units, gm.status_flag FROM rt_mth_anl_group_member gm INNER JOIN rt_analyte a ON gm.cas_rn = a.cas_rn LEFT OUTER JOIN rt_analyte_detail ad ON a.cas_rn = ad.cas_rn WHERE gm.status_flag = 'A' AND gm.method_analyte_group_code IN (SELECT method_analyte_group_code FROM rt_mth_anl_group WHERE (UPPER(method_analyte_group_code) LIKE '%SAMPLE%' OR UPPER(method_analyte_group_code) LIKE '%PROFILE%'))")

            '---- fill all other tables ----
            ' cboDay gets its days before dt_facility is filled, so the stored day finds its item
            ' and cboMonth_ValueChanged keeps it.
            For d As Integer = 1 To 31
                Me.cboDay.Items.Add(d, d.ToString("00"))
            Next
            _Connection.Fill(EventDataSet, EventDataSet.dt_facility.TableName, Connection.FillModes.All)
            ' Locations are limited to the connection's current facility and sorted by
            ' sys_loc_code, and this order becomes the order of location nodes under the
            ' "location" root.
            _Connection.Fill(EventDataSet, EventDataSet.dt_location.TableName, String.Concat("SELECT facility_id, sys_loc_code, loc_name FROM dt_location where facility_id = ", _Connection.FacilityId, " ORDER BY sys_loc_code ASC"))
            '----- facility bindings -----
            ' necessary to split start date of sampling conveniently under ultramonthpicker
            For Each b As System.Windows.Forms.Binding In Me.BindingContext(EventDataSet, EventDataSet.dt_facility.TableName).Bindings
                ' Only the month and day bindings get the SoS converters; every other facility
                ' binding passes its value through unchanged.
                If b.Control Is cboMonth OrElse b.Control Is cboDay Then
                    AddHandler b.Format, AddressOf BindingFormat_SoS
                    AddHandler b.Parse, AddressOf BindingParse_SoS
                End If
            Next

            '----- MEASURE DATUM bindings -----
            For Each b As System.Windows.Forms.Binding In Me.BindingContext(EventDataSet, EventDataSet.dt_measure_datum.TableName).Bindings
                ' The isothermal checkbox is bound to a string column, so the yn handlers
                ' translate between "Y"/"N" and Boolean.
                If b.Control Is chkIsothermal Then
                    AddHandler b.Format, AddressOf BindingFormat_yn
                    AddHandler b.Parse, AddressOf BindingParse_yn
                End If
            Next
            ' Facility fields save when the user leaves edit mode or closes a dropdown, not on
            ' each intermediate value change.
            AddHandler numAltitude.AfterExitEditMode, AddressOf SaveFacility
            AddHandler cboElevUnit.AfterCloseUp, AddressOf SaveFacility
            AddHandler cboMonth.AfterCloseUp, AddressOf SaveFacility
            AddHandler cboDay.AfterCloseUp, AddressOf SaveFacility
            ' The checkbox saves on Click, while the numeric event fields save on leaving edit
            ' mode.
            AddHandler chkIsothermal.Click, AddressOf SaveEvent
            AddHandler numEpiThermo.AfterExitEditMode, AddressOf SaveEvent
            AddHandler numThermoHypo.AfterExitEditMode, AddressOf SaveEvent
            AddHandler numLakeHeight.AfterExitEditMode, AddressOf SaveEvent
            AddHandler numLakeDepth.AfterExitEditMode, AddressOf SaveEvent
            AddHandler numStationDepth.AfterExitEditMode, AddressOf SaveEvent
            AddHandler numSecchiDepth.AfterExitEditMode, AddressOf SaveEvent

            '----- grid event handlers -----
            AddHandler gridEvent.AfterCellUpdate, AddressOf Me.SaveEventData
            ' Both grids share one layout handler and one row initialiser.
            AddHandler gridProfile.InitializeLayout, AddressOf grid_InitializeLayout
            AddHandler gridProfile.InitializeRow, AddressOf grid_InitializeRow
            AddHandler gridSample.InitializeLayout, AddressOf grid_InitializeLayout
            AddHandler gridSample.InitializeRow, AddressOf grid_InitializeRow

            '----- chart event handlers -----
            AddHandler numEpiThermo.ValueChanged, AddressOf Me.numberLine_ValueChanged
            AddHandler numThermoHypo.ValueChanged, AddressOf Me.numberLine_ValueChanged

            '----- init grid tables -----
            CreateProfileSampleTable(_ProfileTable, "PROFILE")
            CreateProfileSampleTable(_SampleTable, "SAMPLE")
            setupDOColumns(_ProfileTable)

            ResetCache()

        End Sub

#End Region 'end Setup Methods

#Region "Ultratree methods"

        ''' <summary>
        ''' Loads everything for the selected event. It resolves the location and date from the
        ''' node's ancestry, re-queries the three event tables with the same three parameters, then
        ''' repositions bindings, refills both grids and enables the editing panels.
        ''' </summary>
        Private Sub ultraTree_AfterActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles ultraTree.AfterActivate
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim location As EventDataSet.dt_locationRow
                Dim eventDate As DateTime
                ' A Return inside Try still runs Finally, so the wait cursor is always reset.
                If e.TreeNode Is Nothing Then Return

                ' Both lookups search upward, so a date node under a location, or a location under
                ' a date, yields both values. A location node on its own yields a MinValue date.
                location = getNodeLocation(e.TreeNode)
                eventDate = getNodeDate(e.TreeNode)

                If Not location Is Nothing Then
                    ' Moves the dt_location currency position so controls bound to that table
                    ' follow the tree selection, even when no date is chosen yet.
                    Me.BindingContext(EventDataSet, EventDataSet.dt_location.TableName).Position = EventDataSet.dt_location.Rows.IndexOf(location)
                End If

                ' A year node, a root, or a location without a date lands here and leaves the
                ' editing panels disabled.
                If location Is Nothing OrElse eventDate = DateTime.MinValue Then
                    'disable child windows
                    Me.groupBoxEvent.Enabled = False
                    Me.ultraTabControl.Enabled = False
                    Return 'Only event selected
                End If

                'get event data
                'measure_datum
                EventDataSet.dt_measure_datum.Clear()
                ' All four event tables are cleared first so rows from the previously selected
                ' event cannot mix with the new ones.
                EventDataSet.dt_sample.Clear()
                EventDataSet.dt_location_parameter.Clear()
                EventDataSet.dt_basic_result.Clear()

                Dim cmd As IDbCommand
                Dim da As IDbDataAdapter
                Dim SQLText As String

                SQLText = "SELECT * FROM dt_measure_datum WHERE facility_id = @facility_id AND sys_loc_code = @sys_loc_code AND start_date = @start_date"
                cmd = _Connection.CreateCommand(SQLText)
                cmd.Parameters.Add(_Connection.CreateDataParameter("@facility_id", location.facility_id))
                cmd.Parameters.Add(_Connection.CreateDataParameter("@sys_loc_code", location.sys_loc_code))
                cmd.Parameters.Add(_Connection.CreateDataParameter("@start_date", eventDate))
                _Connection.PrepareTextCommand(cmd)
                da = _Connection.CreateDataAdapter()
                da.SelectCommand = cmd
                ' Maps the adapter's default result name "Table" onto the typed table, so Fill
                ' merges rows into it instead of creating a new table.
                da.TableMappings.Add("Table", EventDataSet.dt_measure_datum.TableName)
                da.Fill(EventDataSet)
                cmd.Dispose()

                'location_parameter
                SQLText = "SELECT @facility_id AS facility_id, @sys_loc_code AS sys_loc_code, lpt.param_code, " & _
                    "COALESCE(lp.measurement_date,@start_date) AS measurement_date, lp.param_value, " & _
                    "COALESCE(lp.param_unit,lpt.standard_unit) AS param_unit, lp.remark " & _
                    "FROM rt_location_param_type lpt LEFT OUTER JOIN dt_location_parameter lp ON lpt.param_code = lp.param_code " & _
                    "AND @facility_id = COALESCE(lp.facility_id,@facility_id) " & _
                    "AND @sys_loc_code = COALESCE(lp.sys_loc_code,@sys_loc_code) " & _
                    "AND @start_date = COALESCE(lp.measurement_date,@start_date) " & _
                    "WHERE lpt.status_flag = 'A' " & _
                    "ORDER BY lpt.param_code"
                ' Starts from every active parameter type and left-joins any stored value. The
                ' COALESCE terms in the join let a type with no matching row still produce one
                ' row, stamped with the selected facility, location and date, with a null value
                ' and its standard unit. For example, a type with no measurement on that date
                ' returns one row whose param_value is null.
                cmd = _Connection.CreateCommand(SQLText)
                cmd.Parameters.Add(_Connection.CreateDataParameter("@facility_id", location.facility_id))
                cmd.Parameters.Add(_Connection.CreateDataParameter("@sys_loc_code", location.sys_loc_code))
                cmd.Parameters.Add(_Connection.CreateDataParameter("@start_date", eventDate))
                _Connection.PrepareTextCommand(cmd)
                da = _Connection.CreateDataAdapter()
                da.SelectCommand = cmd
                da.TableMappings.Add("Table", EventDataSet.dt_location_parameter.TableName)
                da.Fill(EventDataSet)
                cmd.Dispose()

                'basic_result
                SQLText = "SELECT * FROM dt_basic_result br " & _
                    "WHERE br.facility_id = @facility_id AND br.sys_loc_code = @sys_loc_code " & _
                    "AND br.result_date = @start_date " & _
                    "AND br.cas_rn IN (SELECT cas_rn FROM rt_mth_anl_group_member WHERE (UPPER(method_analyte_group_code) LIKE '%SAMPLE%' OR UPPER(method_analyte_group_code) LIKE '%PROFILE%')) " & _
                    "order by br.facility_id, br.sys_loc_code, br.result_date, br.depth"
                ' Results are limited to this event date and to CAS numbers in SAMPLE or PROFILE
                ' groups, and are ordered so depths ascend within the event.
                cmd = _Connection.CreateCommand(SQLText)
                cmd.Parameters.Add(_Connection.CreateDataParameter("@facility_id", location.facility_id))
                cmd.Parameters.Add(_Connection.CreateDataParameter("@sys_loc_code", location.sys_loc_code))
                cmd.Parameters.Add(_Connection.CreateDataParameter("@start_date", eventDate))
                _Connection.PrepareTextCommand(cmd)
                da = _Connection.CreateDataAdapter()
                da.SelectCommand = cmd
                da.TableMappings.Add("Table", EventDataSet.dt_basic_result.TableName)
                da.Fill(EventDataSet)
                cmd.Dispose()

                'setup chart
                Me.SetupChart()

                ' display first set of data
                Me.BindingContext(EventDataSet, EventDataSet.dt_measure_datum.TableName).Position = 0

                'push data into grids
                'fill grids with data from dt_basic_result

                gridProfile.BeginUpdate()
                gridSample.BeginUpdate()

                ' Runs between BeginUpdate and EndUpdate so the grids do not repaint while rows
                ' are filled. It must come after dt_basic_result has been loaded.
                FillProfileSampleTables()
                gridProfile.DataSource = _ProfileTable
                gridProfile.EndUpdate()

                gridSample.DataSource = _SampleTable
                gridSample.EndUpdate()

                'enable group
                Me.groupBoxEvent.Enabled = True
                'enable tabcontrol
                Me.ultraTabControl.Enabled = True
                ' Calls the tab handler directly, with the active tab as both the new and the
                ' previous tab, so the current tab refreshes as if it had just been selected.
                ultraTabControl_ActiveTabChanged(Nothing, New ActiveTabChangedEventArgs(Me.ultraTabControl.ActiveTab, Me.ultraTabControl.ActiveTab))

                setupDOAltitude()

                ReloadChartFromCache()

                ' Built from the text boxes after the binding positions have moved, so the header
                ' shows the newly selected lake, station and date.
                Me.chartControl.tChart.Header.Text = Me.txtLake.Text & " - " & Me.txtStation.Text & " - " & Me.dtEventDate.Text


            Catch ex As Exception
                ' Any failure during loading is reported and ends the handler; the panels keep
                ' whatever state was reached before the error.
                SyreRa.Common.Message.Show(ex)
            Finally
                Cursor.Current = Cursors.Default
            End Try

        End Sub

        'BeforeExpand
        Private Sub ultraTree_BeforeExpand(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.CancelableNodeEventArgs) Handles ultraTree.BeforeExpand

            ' Children are loaded only on the first expansion of a node. The Tag type decides what
            ' the children are, which gives the paths location → year → date and date → year →
            ' date → location.
            Try
                Cursor.Current = Cursors.WaitCursor

                'already loaded this node
                If e.TreeNode.Nodes.Count > 0 Then
                    Return
                End If

                ' Roots are told apart by key, and a root whose key is neither "location" nor
                ' "date" gets no children.
                If e.TreeNode.Level = 0 Then
                    'root
                    Dim key As String = e.TreeNode.Key
                    'add year nodes

                    If key = "location" Then
                        Dim locRow As EventDataSet.dt_locationRow

                        ' One node per loaded location, tagged with its row so descendants can
                        ' find it through getNodeLocation.
                        For Each locRow In EventDataSet.dt_location
                            Dim node As UltraTreeNode = e.TreeNode.Nodes.Add(String.Empty, locRow.sys_loc_code)
                            ' CheckOnExpand shows an expander until the first expansion finds no
                            ' children.
                            node.Override.ShowExpansionIndicator = ShowExpansionIndicator.CheckOnExpand
                            node.Tag = locRow
                            node.Override.NodeAppearance.Image = 6
                            node = Nothing
                        Next
                    ElseIf key = "date" Then
                        addYearNodes(e.TreeNode)
                    End If

                Else

                    ' These tests are not exclusive in syntax, but a Tag holds only one type, so
                    ' at most one branch runs.
                    If TypeOf e.TreeNode.Tag Is EventDataSet.dt_locationRow Then
                        'add year nodes
                        addYearNodes(e.TreeNode)
                    End If
                    If TypeOf e.TreeNode.Tag Is Integer Then
                        'add date nodes
                        addDateNodes(e.TreeNode)
                    End If
                    If TypeOf e.TreeNode.Tag Is DateTime Then
                        'add location nodes
                        addLocationNodes(e.TreeNode)
                    End If


                End If

            Catch ex As Exception
                SyreRa.Common.Message.Show(ex)
            Finally
                Cursor.Current = Cursors.Default
            End Try

        End Sub

        Private Sub addYearNodes(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode)
            Dim cmd As IDbCommand
            Dim facilityId As Integer = _Connection.FacilityId
            Dim row As EventDataSet.dt_locationRow
            ' Stays DBNull when no ancestor holds a location, so the "@sys_loc_code is null"
            ' branch returns years across every location of the facility.
            Dim sysLocCode As Object = DBNull.Value
            Dim SQLText As String
            Dim yearSQL As String = " year(start_date) "

            row = getNodeLocation(node)
            If Not row Is Nothing Then
                facilityId = row.facility_id
                sysLocCode = row.sys_loc_code
            End If

            ' Oracle has no year() function, so the year is taken from the formatted date and
            ' converted to a number so that GetInt32 can read it.
            If (TypeOf (_Connection) Is OracleConnection) Then
                yearSQL = " to_number(to_char(start_date,'YYYY')) "
            End If

            ' The same year expression is used in the select list and in the order by; years are
            ' listed newest first.
            SQLText = String.Format("select distinct {0} from dt_measure_datum where facility_id = @facility_id and (@sys_loc_code is null or sys_loc_code = @sys_loc_code) order by {0} desc", yearSQL)
            cmd = _Connection.CreateCommand(SQLText)
            cmd.Parameters.Add(_Connection.CreateDataParameter("@facility_id", facilityId))
            ' The type is given explicitly so the parameter still has a string type when its value
            ' is DBNull.
            cmd.Parameters.Add(_Connection.CreateDataParameter("@sys_loc_code", sysLocCode, DbType.String))
            _Connection.PrepareTextCommand(cmd)
            Dim reader As IDataReader = cmd.ExecuteReader()
            Dim yearNum As Integer
            Dim newnode As UltraTreeNode

            ' The Try/Finally closes the reader and disposes the command even if adding a node
            ' throws.
            Try
                Do While reader.Read()
                    yearNum = reader.GetInt32(0)
                    newnode = node.Nodes.Add(String.Empty, (yearNum).ToString())
                    newnode.Override.ShowExpansionIndicator = ShowExpansionIndicator.CheckOnExpand
                    newnode.Tag = yearNum
                    newnode.Override.NodeAppearance.Image = 5
                    newnode = Nothing
                Loop
            Finally
                reader.Close()
                reader = Nothing
                cmd.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' Requires a year node, whose Tag is an Integer. It lists the distinct event dates in that
        ''' year, for one location when an ancestor holds one, otherwise for the whole facility.
        ''' </summary>
        Private Sub addDateNodes(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode)
            Dim cmd As IDbCommand
            Dim row As EventDataSet.dt_locationRow

            If Not TypeOf node.Tag Is Integer Then
                Throw New ArgumentException("node.Tag <> Integer")
            End If

            Dim facilityId As Integer = _Connection.FacilityId
            Dim sysLocCode As Object = DBNull.Value

            Dim yr As Integer
            Dim yearStart As DateTime

            row = getNodeLocation(node)
            If Not row Is Nothing Then
                'do specific node
                facilityId = row.facility_id
                sysLocCode = row.sys_loc_code
            End If

            yr = CType(node.Tag, Integer)
            yearStart = New DateTime(yr, 1, 1, 0, 0, 0)

            cmd = _Connection.CreateCommand("select distinct start_date " & _
                "from dt_measure_datum where facility_id = @facility_id and " & _
                "(@sys_loc_code is null or sys_loc_code = @sys_loc_code) and start_date >= @start_date and start_date < @end_date order by start_date asc")
            cmd.Parameters.Add(_Connection.CreateDataParameter("@facility_id", facilityId))
            cmd.Parameters.Add(_Connection.CreateDataParameter("@sys_loc_code", sysLocCode, DbType.String))
            cmd.Parameters.Add(_Connection.CreateDataParameter("@start_date", yearStart))
            ' For year node 2021 the range is 2021-01-01 00:00 up to, but not including, 2022-01-01
            ' 00:00, so an event at midnight on January 1 is listed under its own year only.
            cmd.Parameters.Add(_Connection.CreateDataParameter("@end_date", yearStart.AddMonths(12)))
            _Connection.PrepareTextCommand(cmd)

            Dim reader As IDataReader = cmd.ExecuteReader()
            Dim eventDate As DateTime
            Dim newnode As UltraTreeNode
            Do While reader.Read()
                eventDate = reader.GetDateTime(0)
                ' The text shows only month and day, for example "Mar-05", but the Tag keeps the
                ' full DateTime so later queries match start_date exactly.
                newnode = node.Nodes.Add(String.Empty, eventDate.ToString("MMM-dd"))
                newnode.Tag = eventDate
                newnode.Override.NodeAppearance.Image = 5
                'if row is null then add location to node
                If row Is Nothing Then
                    ' Under the date root, a date node expands to its locations; under a location,
                    ' the date already identifies a full event, so it becomes a leaf.
                    newnode.Override.ShowExpansionIndicator = ShowExpansionIndicator.CheckOnExpand
                Else
                    newnode.Override.ShowExpansionIndicator = ShowExpansionIndicator.Never
                End If
                newnode = Nothing
            Loop

            reader.Close()
            reader = Nothing
            cmd.Dispose()

        End Sub

        ''' <summary>
        ''' Lists the locations that have a measure datum on the ancestor's exact start date for the
        ''' connection's facility.
        ''' </summary>
        Private Sub addLocationNodes(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode)
            Dim cmd As IDbCommand
            Dim nodeDate As DateTime
            Dim facilityId As Integer = _Connection.FacilityId
            Dim startDate As Object = DBNull.Value
            nodeDate = getNodeDate(node)

            ' startDate stays DBNull when no ancestor node holds a date.
            If nodeDate <> DateTime.MinValue Then
                startDate = nodeDate
            End If

            cmd = _Connection.CreateCommand("select distinct sys_loc_code from dt_measure_datum where facility_id = @facility_id and start_date = @start_date order by sys_loc_code asc")
            cmd.Parameters.Add(_Connection.CreateDataParameter("@facility_id", facilityId))
            cmd.Parameters.Add(_Connection.CreateDataParameter("@start_date", startDate, DbType.DateTime))
            _Connection.PrepareTextCommand(cmd)
            Dim reader As IDataReader = cmd.ExecuteReader()
            Dim newnode As UltraTreeNode
            Dim sysLocationCode As String

            Do While reader.Read()
                sysLocationCode = reader.GetString(0)
                newnode = node.Nodes.Add(String.Empty, sysLocationCode)
                ' The Tag comes from the loaded dt_location rows. If no row matches, the Tag is
                ' Nothing and activation treats the node as having no location.
                newnode.Tag = Me.EventDataSet.dt_location.FindByfacility_idsys_loc_code(facilityId, sysLocationCode)
                newnode.Override.NodeAppearance.Image = 6
                ' A date ancestor means location plus date form a complete event, so these nodes
                ' are leaves.
                If nodeDate <> DateTime.MinValue Then
                    newnode.Override.ShowExpansionIndicator = ShowExpansionIndicator.Never
                Else
                    newnode.Override.ShowExpansionIndicator = ShowExpansionIndicator.CheckOnExpand
                End If
                newnode = Nothing
            Loop
            reader.Close()
            reader = Nothing
            cmd.Dispose()


        End Sub

        ''' <summary>
        ''' Walks from the node itself up to the root and returns the nearest location row found, or
        ''' Nothing. The node passed in must not be Nothing, because its Tag is read before any
        ''' check.
        ''' </summary>
        Private Function getNodeLocation(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode) As EventDataSet.dt_locationRow
            Dim rv As EventDataSet.dt_locationRow = Nothing
            Dim n As Infragistics.Win.UltraWinTree.UltraTreeNode = node

            Do
                If TypeOf n.Tag Is EventDataSet.dt_locationRow Then
                    rv = CType(n.Tag, EventDataSet.dt_locationRow)
                    Exit Do
                End If
                n = n.Parent
            Loop While n IsNot Nothing

            Return rv
        End Function

        ''' <summary>
        ''' Same upward walk as getNodeLocation but for a DateTime Tag, with DateTime.MinValue
        ''' returned when no date is found.
        ''' </summary>
        Private Function getNodeDate(ByVal node As Infragistics.Win.UltraWinTree.UltraTreeNode) As DateTime
            Dim rv As DateTime = DateTime.MinValue
            Dim n As Infragistics.Win.UltraWinTree.UltraTreeNode = node

            Do
                If TypeOf n.Tag Is DateTime Then
                    rv = CType(n.Tag, DateTime)
                    Exit Do
                End If
                n = n.Parent
            Loop While n IsNot Nothing

            Return rv
        End Function

#End Region 'end UltraTreeMethods

#Region "Custom Date box modifications"

        ''' <summary>
        ''' Rebuilds the day list to the length of the chosen month in the current year. For
        ''' example, February gives 29 days in 2024 and 28 in 2023.
        ''' </summary>
        Private Sub cboMonth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.ValueChanged
            ' The month item's DataValue must be 1 to 12, or the DateTime constructor throws.
            Dim m As DateTime = New DateTime(DateTime.Now.Year, CInt(Me.cboMonth.SelectedItem.DataValue), 1)
            Dim mEnd As DateTime = m.AddMonths(1).AddDays(-1.0)
            ' The index is read before Clear, because clearing the list drops the selection.
            Dim i As Integer = cboDay.SelectedIndex
            Me.cboDay.Items.Clear()
            For d As Integer = 1 To mEnd.Day
                Me.cboDay.Items.Add(d, d.ToString("00"))
            Next
            ' Keeps the same day when it still exists. If day 31 (index 30) is selected and the
            ' month changes to April (30 days), the selection falls back to index 0, day "01".
            If i >= 0 AndAlso i < cboDay.Items.Count Then
                Me.cboDay.SelectedIndex = i
            Else
                Me.cboDay.SelectedIndex = 0
            End If
        End Sub

        'formats m_isothermal to boolean for display
        Private Sub BindingFormat_yn(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
            ' Null and DBNull show as unchecked. Only the exact, case-sensitive "Y" checks the
            ' box, and values that are not strings pass through unchanged.
            If (e.Value Is Nothing OrElse e.Value Is DBNull.Value) Then
                e.Value = False
            ElseIf (TypeOf e.Value Is String) Then
                If (e.Value.ToString.Equals("Y")) Then
                    e.Value = True
                Else
                    e.Value = False
                End If
            End If
        End Sub

        Private Sub BindingParse_yn(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
            ' Converts only a Boolean going to a string column, writing "Y" for True and "N" for
            ' anything else.
            If (TypeOf e.Value Is Boolean AndAlso e.DesiredType Is GetType(String)) Then
                Dim b As Boolean = CBool(e.Value)
                If (b) Then
                    e.Value = "Y"
                Else
                    e.Value = "N"
                End If
            End If
        End Sub

        'formats the m_sample_start_day to separate integers
        Private Sub BindingFormat_SoS(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
            ' Splits the stored "MM-dd" string; for example "06-15" gives month 6 and day 15. Both
            ' parts must be numeric and a dash must be present, otherwise Convert.ToInt32 or the
            ' index throws.
            If (TypeOf e.Value Is String) Then
                Dim temp() As String = e.Value.ToString.Split(New Char() {"-"c})
                'should automatically be integers or death

                Dim b As Binding = CType(sender, Binding)
                ' One handler serves both bindings, and the sending Binding tells which part to
                ' return.
                If b.Control Is cboMonth Then
                    e.Value = Convert.ToInt32(temp(0))
                End If
                If b.Control Is cboDay Then
                    e.Value = Convert.ToInt32(temp(1))
                End If
                b = Nothing
            End If
        End Sub

        'joins SoS back together as VARCHAR after parsing
        Private Sub BindingParse_SoS(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
            ' Rebuilds the string from both combo boxes' current selections, whichever control
            ' triggered the parse. For example, month 6 and day 5 give "06-05".
            If (e.DesiredType Is GetType(String)) Then
                'recombine
                e.Value = String.Format("{0:00}-{1:00}", Me.cboMonth.SelectedItem.DataValue, Me.cboDay.SelectedItem.DataValue)
            End If

        End Sub

#End Region 'end Custom Date box modifications

#Region "Save on change"

        ''' <summary>
        ''' Saves the facility fields (altitude, elevation unit and sampling start date) whenever a change is made to them.
        ''' </summary>
        ''' <param name="sender">control that raised the event</param>
        ''' <remarks></remarks>
        Private Sub SaveFacility(ByVal sender As Object, ByVal e As System.EventArgs)
            ' EndCurrentEdit must come first so the pending control value reaches the row before
            ' Save writes dt_facility.
            Try
                Cursor.Current = Cursors.WaitCursor
                'Apply the change to the row
                Me.BindingContext(EventDataSet, EventDataSet.dt_facility.TableName).EndCurrentEdit()
                'If valid then save changes
                _Connection.Save(EventDataSet.dt_facility, Nothing)
                ' Runs after the save so it sees the committed altitude and units.
                setupDOAltitude()
            Catch ex As Exception
                SyreRa.Common.Message.Show(ex)
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Saves a change made to one of the event measure fields back to the dt_measure_datum table
        ''' </summary>
        ''' <param name="sender">control that raised the event</param>
        ''' <remarks></remarks>
        Private Sub SaveEvent(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Same order as SaveFacility: commit the bound edit to dt_measure_datum, then save
            ' that table.
            Try
                Cursor.Current = Cursors.WaitCursor
                'Apply the change to the row
                Me.BindingContext(EventDataSet, EventDataSet.dt_measure_datum.TableName).EndCurrentEdit()
                'If valid then save changes
                _Connection.Save(EventDataSet.dt_measure_datum, Nothing)
                ' Runs again here because event fields such as the depths are edited in this path.
                setupDOAltitude()
            Catch ex As Exception
                SyreRa.Common.Message.Show(ex)
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End Sub

#End Region

#End Region 'End Methods

    End Class 'End class

End Namespace
