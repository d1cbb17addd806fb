Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports App.Tests.MainWindowHarness
Imports EventData = SyreRa.BelvaTro.Forms.EventData
Imports DOCalculator = SyreRa.BelvaTro.Forms.DOCalculator

' The event data form's jobs, driven through the form's own handlers on a lake
' made for the run.
Public Class EventDataTests
    Implements IDisposable

    ''' <summary>
    ''' Every row this class inserts carries this facility id, so its data stays apart from other
    ''' tests' data in the shared database.
    ''' </summary>
    Private Const Lake As Integer = 51
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' Shared, so the lake's rows are inserted only once, however many test instances are built.
    ''' </summary>
    Private Shared _Made As Boolean
    Private _Form As EventData

    Public Sub New()
        If Not _Made Then
            ' start_of_summer is kept as month-day text; 05-15 is what cboMonth and cboDay show as
            ' 5 and 15.
            TestDatabase.Insert("dt_facility", "facility_id", Lake, "facility_code", "LAKE51", "elev_unit", "m", "z_max", 300.0F, "start_of_summer", "05-15")
            Row("dt_location", "ST1") : Row("dt_location", "ST2")
            ' ST1 gets three events over two years and ST2 two events. The second ST1 event
            ' carries no measured fields.
            Row("dt_measure_datum", "ST1", "start_date", #6/15/2023#, "epi_thermo", 2.0F, "thermo_hypo", 4.0F, "secchi_depth", 1.5F, "total_depth", 6.0F)
            Row("dt_measure_datum", "ST1", "start_date", #8/10/2023#)
            Row("dt_measure_datum", "ST1", "start_date", #7/1/2022#, "epi_thermo", 3.0F, "thermo_hypo", 5.0F)
            Row("dt_measure_datum", "ST2", "start_date", #6/15/2023#, "datum_value", 250.0F)
            Row("dt_measure_datum", "ST2", "start_date", #5/1/2024#)
            ' The depth-1 temperature is in deg F: 64.4 converts to (64.4 - 32) * 5 / 9 = 18 deg
            ' C, the value the profile grid is expected to show.
            Result("ST1", #6/15/2023#, "TEMP", 0D, "20", "deg C") : Result("ST1", #6/15/2023#, "TEMP", 1D, "64.4", "deg F")
            Result("ST1", #6/15/2023#, "TEMP", 2D, "12", "deg C") : Result("ST1", #6/15/2023#, "DO", 0D, "9", "mg/L")
            ' Sample fields end_depth and sys_sample_code ride on the chlorophyll row only; the TP
            ' row at the same depth has neither.
            Result("ST1", #6/15/2023#, "CHLA", 0D, "3500", "ug/L", "end_depth", 2.0F, "sys_sample_code", "S1") : Result("ST1", #6/15/2023#, "TP", 0D, "0.02", "mg/L")
            Result("ST2", #6/15/2023#, "TEMP", 0D, "20", "deg C") : Result("ST2", #6/15/2023#, "TEMP", 1D, "10", "deg C")
            Result("ST2", #6/15/2023#, "DO", 0D, "9", "mg/L") : Result("ST2", #6/15/2023#, "DO_SAT", 1D, "80", "%")
            ' A temperature in K has no conversion to deg C, which the warning test relies on.
            Result("ST2", #5/1/2024#, "TEMP", 0D, "290", "K")
            Row("dt_location_parameter", "ST1", "param_code", "WSE", "measurement_date", #6/15/2023#, "param_value", "301", "param_unit", "m")
            _Made = True
        End If
        ' The facility is selected again for each test because other tests may select a different
        ' one.
        TestDatabase.Connection().SelectFacility(Lake)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _Form IsNot Nothing Then _Form.Dispose()
    End Sub

    Private Shared Sub Row(table As String, station As String, ParamArray more() As Object)
        ' Each row starts with the facility id and station, followed by the caller's column and
        ' value pairs.
        TestDatabase.Insert(table, New Object() {"facility_id", Lake, "sys_loc_code", station}.Concat(more).ToArray())
    End Sub

    Private Shared Sub Result(station As String, day As DateTime, casRn As String, depth As Decimal, value As String, unit As String, ParamArray more() As Object)
        Row("dt_basic_result", station, New Object() {"result_date", day, "cas_rn", casRn, "depth", depth, "result_value", value, "result_unit", unit}.Concat(more).ToArray())
    End Sub

    Private Shared Function Scalar(sql As String) As Object
        Return TestDatabase.Connection().ExecuteScalar(sql)
    End Function

    Private Shared Function Value(casRn As String, depth As String, Optional station As String = "ST1") As Object
        ' The result comes back as stored text. The depth is spliced in as written, so "7.5"
        ' matches a decimal depth of 7.5.
        Return Scalar(String.Format("SELECT result_value FROM dt_basic_result WHERE facility_id = {0} AND sys_loc_code = '{1}' AND result_date = '2023-06-15' AND cas_rn = '{2}' AND depth = {3}", Lake, station, casRn, depth))
    End Function

    Private Function Member(name As String) As Object
        Dim p As PropertyInfo = GetType(EventData).GetProperty(name, Flags)
        ' A property is tried first, then a field of the same name. If neither exists, GetField
        ' returns Nothing and the call throws.
        Return If(p IsNot Nothing, p.GetValue(_Form), GetType(EventData).GetField(name, Flags).GetValue(_Form))
    End Function

    ''' <summary>Builds the form as the tool does and shows it on its own; the lake's series cache starts empty.</summary>
    Private Sub OpenForm()
        _Form = New EventData(TestDatabase.Connection())
        _Form.Show()
        ' The cache file the form itself names is deleted after the form is shown, so chart series
        ' start empty for the test.
        File.Delete(CStr(Invoke(_Form, "CacheFileName")))
    End Sub

    ''' <summary>Expands the tree along the node texts; the last node is activated. Returns the dialogs seen.</summary>
    Private Function Activate(ParamArray path() As String) As List(Of String)
        ' The first path element chooses the root: "Stations ..." the location tree, anything else
        ' the date tree. The rest are child texts matched in order.
        Dim node As UltraTreeNode = CType(Member("ultraTree"), UltraTree).Nodes(If(path(0) = "Stations ...", "location", "date"))
        ' The walk runs inside Answering, so any dialog raised by expanding or activating is
        ' captured and returned.
        Return Answering(Nothing, Sub()
                                      For Each text As String In path.Skip(1)
                                          node.Expanded = True
                                          node = node.Nodes.First(Function(n) n.Text = text)
                                      Next
                                      CType(Member("ultraTree"), UltraTree).ActiveNode = node
                                  End Sub)
    End Function

    ''' <summary>
    ''' Returns the texts of the node's children in tree order, joined with commas.
    ''' </summary>
    Private Shared Function Texts(node As UltraTreeNode) As String
        node.Expanded = True
        Return String.Join(",", node.Nodes.Select(Function(n) n.Text))
    End Function

    ''' <summary>
    ''' Calls a protected On… method with empty arguments, in the way the control itself raises that
    ''' event.
    ''' </summary>
    Private Shared Sub Raise(target As Object, method As String)
        target.GetType().GetMethod(method, Flags).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    Private Function ToolClick(manager As String, key As String, Optional responder As Action(Of Form) = Nothing) As List(Of String)
        Dim m As UltraToolbarsManager = CType(Member(manager), UltraToolbarsManager)
        ' Calls the form's own handler named after the manager, passing the tool found by key, and
        ' collects the dialogs it opens.
        Return Answering(responder, Sub() Invoke(_Form, manager & "_ToolClick", m, New ToolClickEventArgs(m.Tools(key), Nothing)))
    End Function

    ''' <summary>Opens a menu of the grid toolbar over the profile table, as a right click on its grid does.</summary>
    Private Function Popup(key As String) As UltraToolbarsManager
        ' The profile tab is made active first, so the dropdown handler prepares the menu for the
        ' profile grid.
        CType(Member("ultraTabControl"), UltraWinTabControl.UltraTabControl).ActiveTab = CType(Member("tabProfileTable"), UltraWinTabControl.UltraTabPageControl).Tab
        Dim manager As UltraToolbarsManager = CType(Member("toolbarManager"), UltraToolbarsManager)
        Invoke(_Form, "toolbarManager_BeforeToolDropdown", manager, New BeforeToolDropdownEventArgs(manager.Tools(key)))
        Return manager
    End Function

    <Fact>
    Public Sub Tool_OpensFormWithStationAndDateTree_ClosingHidesIt_ExitLetsItClose()
        Dim window As SyreRa.BelvaTro.Forms.Application = Open()
        TestDatabase.Connection().SelectFacility(Lake)
        Try
            Assert.Empty(Answering(Nothing, Sub() Click(window, "Limno.EventData")))
            _Form = window.MdiChildren.OfType(Of EventData).Single()
            Dim tree As UltraTree = CType(Member("ultraTree"), UltraTree)
            Dim stations As New List(Of String)
            Dim dates As New List(Of String)
            Assert.Empty(Answering(Nothing, Sub()
                                                ' Station root, then ST1's years, then the days of
                                                ' ST1's first year.
                                                stations.AddRange({Texts(tree.Nodes("location")), Texts(tree.Nodes("location").Nodes(0)), Texts(tree.Nodes("location").Nodes(0).Nodes(0))})
                                                ' Date root, then the days of its second year, then
                                                ' the stations of that year's first day.
                                                dates.AddRange({Texts(tree.Nodes("date")), Texts(tree.Nodes("date").Nodes(1)), Texts(tree.Nodes("date").Nodes(1).Nodes(0))})
                                            End Sub))

            ' Years are listed newest first and days in calendar order: ST1's years give 2023,2022
            ' and the days of 2023 give Jun-15,Aug-10.
            Assert.Equal({"ST1,ST2", "2023,2022", "Jun-15,Aug-10"}, stations)
            Assert.Equal({"2024,2023,2022", "Jun-15,Aug-10", "ST1,ST2"}, dates)
            ' Closing raises no dialog, and the form stays alive but hidden, so it can be shown
            ' again.
            Assert.Empty(Answering(Nothing, Sub() _Form.Close()))
            Assert.False(_Form.Visible)
            Assert.False(_Form.IsDisposed)
            ' Application.Exit (the Exit tool) asks each open form to close with this reason.
            Dim closing As New FormClosingEventArgs(CloseReason.ApplicationExitCall, False)
            ' With the application-exit reason the form must not cancel, or closing the main
            ' window would be blocked.
            Invoke(_Form, "OnFormClosing", closing)
            Assert.False(closing.Cancel)
            Answering(Nothing, Sub() window.Close())
            Assert.True(window.IsDisposed)
        Finally
            window.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SelectingEvent_FillsEventFieldsParameterAndResultGrids()
        OpenForm()
        ' An empty list means selecting the event raised no dialog.
        Assert.Empty(Activate("Stations ...", "ST1", "2023", "Jun-15"))

        Assert.Equal("ST1", CType(Member("txtStation"), Control).Text)
        Assert.Equal("2", CType(Member("numEpiThermo"), Control).Text)
        Assert.Equal("1.5", CType(Member("numSecchiDepth"), Control).Text)
        Dim parameters As UltraGrid = CType(Member("gridEvent"), UltraGrid)
        ' Parameters are listed by code. WSE carries the stored 301, while AIR_TEMP has a row
        ' without a stored value.
        Assert.Equal({"AIR_TEMP", "WSE"}, parameters.Rows.Select(Function(r) CStr(r.Cells("param_code").Value)).ToArray())
        Assert.Equal("301", parameters.Rows(1).Cells("param_value").Value)
        Dim profile As DataTable = CType(CType(Member("gridProfile"), UltraGrid).DataSource, DataTable)
        ' The profile table is keyed on depth, so Find(1D) reaches the depth-1 row, which holds
        ' the deg F reading converted to deg C.
        Assert.Equal(18.0F, CSng(profile.Rows.Find(1D)("TEMP")), 3)
        Dim sample As DataRow = CType(CType(Member("gridSample"), UltraGrid).DataSource, DataTable).Rows.Find(0D)
        Assert.Equal({3500.0F, 2D, "S1"}, {sample("CHLA"), sample("end_depth"), sample("sys_sample_code")})
        ' The chart header joins the facility code, the station and the event date as shown in the
        ' date box.
        Assert.Equal("LAKE51 - ST1 - " & CType(Member("dtEventDate"), Control).Text, CType(Member("chartControl"), SyreRa.Reports.Graphs.ChartControl).tChart.Header.Text)
    End Sub

    <Fact>
    Public Sub ResultInUnitWithoutConversion_IsLeftOutWithWarning()
        OpenForm()
        ' The single dialog names the missing conversion from K to deg C.
        Assert.EndsWith("table 'rt_unit_conversion_factor': 'K' => 'deg C'", Activate("Stations ...", "ST2", "2024", "May-01").Single())

        ' The unconvertible value is left out, so the depth-0 cell stays null.
        Assert.True(CType(Member("_ProfileTable"), DataTable).Rows.Find(0D).IsNull("TEMP"))
    End Sub

    <Fact>
    Public Sub EditedFacilityAndEventFields_AreSaved()
        OpenForm()
        Activate("Stations ...", "ST1", "2023", "Aug-10")
        Dim month As UltraWinEditors.UltraComboEditor = CType(Member("cboMonth"), UltraWinEditors.UltraComboEditor)
        Dim day As UltraWinEditors.UltraComboEditor = CType(Member("cboDay"), UltraWinEditors.UltraComboEditor)
        ' Month and day come from the facility's start_of_summer of 05-15.
        Assert.Equal({5, 15}, {CInt(month.Value), CInt(day.Value)})

        Assert.Empty(Answering(Nothing, Sub()
                                            ' Each edit is followed by the event after which the
                                            ' database is checked: Leave for numeric boxes,
                                            ' DropDownClosed on a combo's inner box, Click for the
                                            ' checkbox.
                                            CType(Member("numAltitude"), Control).Text = "320"
                                            Raise(Member("numAltitude"), "OnLeave")
                                            month.Value = 6
                                            Raise(GetField(month, "box"), "OnDropDownClosed")
                                            CType(Member("cboElevUnit"), UltraCombo).Value = "ft"
                                            Raise(GetField(Member("cboElevUnit"), "box"), "OnDropDownClosed")
                                            Raise(Member("chkIsothermal"), "OnClick")
                                            CType(Member("numSecchiDepth"), Control).Text = "2.5"
                                            Raise(Member("numSecchiDepth"), "OnLeave")
                                        End Sub))

        Dim facility As String = "SELECT z_max || ' ' || start_of_summer || ' ' || elev_unit FROM dt_facility WHERE facility_id = " & Lake
        ' Expected values joined with spaces: altitude 320, month 6 with the unchanged day 15
        ' giving 06-15, and ft.
        Assert.Equal("320 06-15 ft", Scalar(facility))
        ' The day alone changes, so 06-15 becomes 06-20.
        day.Value = 20
        Assert.Empty(Answering(Nothing, Sub() Raise(GetField(day, "box"), "OnDropDownClosed")))
        Assert.Equal("320 06-20 ft", Scalar(facility))
        CType(Member("cboElevUnit"), UltraCombo).Value = "m"
        Assert.Empty(Answering(Nothing, Sub() Raise(GetField(Member("cboElevUnit"), "box"), "OnDropDownClosed")))
        ' Only the unit is checked after switching back to m.
        Assert.EndsWith(" m", CStr(Scalar(facility)))
        ' One click on the isothermal box stores Y for the event. The Secchi depth is read back as
        ' text.
        Assert.Equal({"Y", "2.5"}, {Scalar("SELECT isothermal_yn FROM dt_measure_datum WHERE sys_loc_code = 'ST1' AND start_date = '2023-08-10'"), CStr(Scalar("SELECT secchi_depth FROM dt_measure_datum WHERE sys_loc_code = 'ST1' AND start_date = '2023-08-10'"))})
    End Sub

    <Fact>
    Public Sub EditedParameterProfileAndSampleValues_AreSaved_AlsoAtNewDepth()
        OpenForm()
        Activate("Stations ...", "ST1", "2023", "Jun-15")
        Dim profile As UltraGrid = CType(Member("gridProfile"), UltraGrid)

        ' Profile row 2 is the depth-2 row. Its depth is set to 7.5 before DO is entered, and DO
        ' is then expected at depth 7.5.
        Assert.Empty(Answering(Nothing, Sub()
                                            CType(Member("gridEvent"), UltraGrid).Rows(0).Cells("param_value").Value = "18"
                                            profile.Rows(0).Cells("DO").Value = 9.5F
                                            profile.Rows(2).Cells("depth").Value = 7.5D
                                            profile.Rows(2).Cells("DO").Value = 6.0F
                                            CType(Member("gridSample"), UltraGrid).Rows(0).Cells("TP").Value = 0.03F
                                            CType(Member("gridSample"), UltraGrid).Rows(0).Cells("end_depth").Value = 3D
                                            CType(Member("gridSample"), UltraGrid).Rows(0).Cells("sys_sample_code").Value = "S2"
                                        End Sub))

        Assert.Equal("18", Scalar("SELECT param_value FROM dt_location_parameter WHERE sys_loc_code = 'ST1' AND param_code = 'AIR_TEMP' AND measurement_date = '2023-06-15'"))
        Assert.Equal({"9.5", "6", "0.03"}, {Value("DO", "0"), Value("DO", "7.5"), Value("TP", "0")})
        ' The depth-1 temperature, stored as 64.4 deg F, is expected back as 18 deg C, the value
        ' and unit the grid shows.
        Assert.Equal("18 deg C", Scalar("SELECT result_value || ' ' || result_unit FROM dt_basic_result WHERE sys_loc_code = 'ST1' AND result_date = '2023-06-15' AND cas_rn = 'TEMP' AND depth = 1"))
        ' The sample row's new end_depth and code are expected on both depth-0 results, CHLA and
        ' TP, listed in cas_rn order.
        Assert.Equal("CHLA 3 S2,TP 3 S2", Scalar("SELECT string_agg(cas_rn || ' ' || end_depth || ' ' || sys_sample_code, ',' ORDER BY cas_rn) FROM dt_basic_result WHERE sys_loc_code = 'ST1' AND result_date = '2023-06-15' AND depth = 0 AND cas_rn IN ('CHLA', 'TP', 'end_depth', 'sys_sample_code')"))
    End Sub

    <Fact>
    Public Sub ExcludeAndInclude_FlipReportable()
        OpenForm()
        Activate("Stations ...", "ST1", "2023", "Jun-15")
        Dim profile As UltraGrid = CType(Member("gridProfile"), UltraGrid)
        Dim reportable As String = "SELECT reportable_yn FROM dt_basic_result WHERE sys_loc_code = 'ST1' AND result_date = '2023-06-15' AND cas_rn = 'TEMP' AND depth = 0"
        ' The menu is opened first; then the active cell is set and editing begins on it, so
        ' Exclude and Include act on that single result.
        Popup("Grid.Popup")
        profile.ActiveCell = profile.Rows(0).Cells("TEMP")
        CType(GetField(profile, "View"), DataGridView).BeginEdit(False)

        Assert.Empty(ToolClick("toolbarManager", "Exclude"))
        Assert.Equal("N", Scalar(reportable).ToString())
        ' An excluded cell is drawn struck out.
        Assert.Equal(DefaultableBoolean.True, profile.ActiveCell.Appearance.FontData.Strikeout)
        Assert.Empty(ToolClick("toolbarManager", "Include"))
        Assert.Equal("Y", Scalar(reportable).ToString())
    End Sub

    <Fact>
    Public Sub SendToExcel_WritesWorkbookOfTheGrid()
        OpenForm()
        Activate("Stations ...", "ST1", "2023", "Jun-15")
        ' Expected path: the working folder, then the grid name, then the event date with slashes
        ' turned into dashes, then .xls.
        Dim file As String = SyreRa.Common.Settings.GetLocalWorkingFolder(TestDatabase.Connection()) & "gridProfile_" & CType(Member("dtEventDate"), Control).Text.Replace("/", "-") & ".xls"
        Popup("SendTo")

        ' The save dialog keeps its proposed name; opening the workbook afterwards needs a program
        ' for .xls files, which this machine lacks (its message is the second window).
        Dim seen As List(Of String) = ToolClick("toolbarManager", "SendTo.Excel", Sub(f)
                                                                                       Press(f, "Save")
                                                                                       f.Hide()
                                                                                   End Sub)
        Assert.Equal("Save As", seen(0))
        Using stream As FileStream = System.IO.File.OpenRead(file)
            Dim sheet As NPOI.SS.UserModel.ISheet = New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheet("gridProfile")
            Assert.Equal({"Depth" & Environment.NewLine & "(m)", "Temperature" & Environment.NewLine & "(deg C)"}, {sheet.GetRow(0).GetCell(0).StringCellValue, sheet.GetRow(0).GetCell(1).StringCellValue})
            Assert.Equal({"0", "20"}, {sheet.GetRow(1).GetCell(0).ToString(), sheet.GetRow(1).GetCell(1).ToString()})
        End Using
        ' Removes the folder the workbook was written to.
        Directory.Delete(Path.GetDirectoryName(file), True)
    End Sub

    Private Function Series() As String()
        ' Untitled series are skipped, so only the series the user added are returned.
        Return CType(Member("chartControl"), SyreRa.Reports.Graphs.ChartControl).tChart.Series.Where(Function(x) x.Title <> "").Select(Function(x) x.Title).ToArray()
    End Function

    Private Function SeriesClick(key As String) As List(Of String)
        Dim list As ComboBoxTool = CType(CType(Member("toolbarManagerChart"), UltraToolbarsManager).Tools("Profile.Series.List"), ComboBoxTool)
        ' TEMP is selected in the list so that Add, Clear and Reset act on temperature.
        list.SelectedItem = list.ValueList.ValueListItems.First(Function(i) CStr(i.DataValue) = "TEMP")
        Return ToolClick("toolbarManagerChart", key)
    End Function

    <Fact>
    Public Sub ChartSeries_AddClearReset_CacheReloads_AndDraggedLineIsSaved()
        OpenForm()
        Activate("Stations ...", "ST1", "2023", "Jun-15")
        Assert.Empty(SeriesClick("Profile.Series.Add.Top"))
        Assert.Equal({"Temperature (deg C)"}, Series())
        _Form.Dispose()
        ' The form is rebuilt here without OpenForm, which would delete the cache; the series seen
        ' next must therefore come from that cache.
        _Form = New EventData(TestDatabase.Connection())
        _Form.Show()
        Activate("Stations ...", "ST1", "2023", "Jun-15")
        Assert.Equal({"Temperature (deg C)"}, Series())

        Assert.Empty(SeriesClick("Profile.Series.Clear"))
        Assert.Empty(Series())
        Assert.Empty(SeriesClick("Profile.Series.Add.Bottom"))
        ' After Add.Bottom, Reset leaves no user series on the chart.
        Assert.Empty(SeriesClick("Profile.Series.Reset"))
        Assert.Empty(Series())

        Activate("Stations ...", "ST1", "2022", "Jul-01")
        ' The line for the epilimnion boundary is held in the numeric box's Tag. This event starts
        ' with an epi_thermo of 3.
        Dim line As Steema.TeeChart.Tools.DrawLine = CType(CType(Member("numEpiThermo"), Control).Tag, Steema.TeeChart.Tools.DrawLine)
        Assert.Empty(Answering(Nothing, Sub() line.DragTo(line.Lines(0), 3.5)))
        ' Dragging the line to 3.5 must write 3.5 to the event's row.
        Assert.Equal("3.5", CStr(Scalar("SELECT epi_thermo FROM dt_measure_datum WHERE sys_loc_code = 'ST1' AND start_date = '2022-07-01'")))
    End Sub

    <Fact>
    Public Sub CachedSeriesOfAnAnalyteNoLongerInTheProfile_IsShownUnderItsCode()
        OpenForm()
        Activate("Stations ...", "ST1", "2023", "Jun-15")
        SeriesClick("Profile.Series.Add.Top")
        ' On an event without temperatures the series is left off the chart, so a change of the
        ' chart caches it without its drawing.
        Activate("Stations ...", "ST1", "2023", "Aug-10")
        ' The chart's property-grid handler is called directly, with a Nothing argument, so the
        ' chart is cached while the temperature series is off the chart.
        Answering(Nothing, Sub() Invoke(_Form, "chartControl_AfterPropertyGrid", New Object() {Nothing}))
        _Form.Dispose()
        ' Marking TEMP inactive removes it from the profile's analytes. Finally restores the flag
        ' because the database is shared between tests.
        Scalar("UPDATE rt_mth_anl_group_member SET status_flag = 'I' WHERE cas_rn = 'TEMP'")
        Try
            _Form = New EventData(TestDatabase.Connection())
            _Form.Show()

            Assert.Empty(Activate("Stations ...", "ST1", "2023", "Jun-15"))
            ' With no analyte left to name it, the cached series is titled by its bare code.
            Assert.Equal({"TEMP"}, Series())
        Finally
            Scalar("UPDATE rt_mth_anl_group_member SET status_flag = 'A' WHERE cas_rn = 'TEMP'")
        End Try
    End Sub

    <Fact>
    Public Sub AnalyteTypeUnset_TemperatureFoundByItsCode_ShowsCalculation()
        ' Temperature is normally typed 1. With the type NULL, the profile tools must still find
        ' temperature by its code, and Finally restores type 1.
        Scalar("UPDATE rt_analyte SET analyte_type = NULL WHERE cas_rn = 'TEMP'")
        Try
            OpenForm()

            ' The first toolbar of the profile tools holds the calculation, and it must be
            ' visible.
            Assert.True(CType(Member("toolbarManagerProfile"), UltraToolbarsManager).Toolbars(0).Visible)
        Finally
            Scalar("UPDATE rt_analyte SET analyte_type = 1 WHERE cas_rn = 'TEMP'")
        End Try
    End Sub

    <Fact>
    Public Sub CalculateDO_WritesValuesOfTheCalculatorFormulas()
        OpenForm()
        Activate("Stations ...", "ST2", "2023", "Jun-15")
        ' ST2's datum_value of 250 serves as the altitude, and the factor is shown with two
        ' decimals.
        Assert.Equal(String.Format("{0:#0.00}", DOCalculator.GetAltitudeFactor(250)), CType(CType(Member("toolbarManagerProfile"), UltraToolbarsManager).Tools("Altitude.Factor"), TextBoxTool).Text)

        Assert.Empty(ToolClick("toolbarManagerProfile", "Calculate.pc"))
        Assert.Empty(ToolClick("toolbarManagerProfile", "Calculate.mg"))

        ' Saturation at depth 0 comes from altitude 250, 20 deg C and 9 mg/L. DO at depth 1 comes
        ' from 10 deg C and 80 %. Both are compared as text.
        Assert.Equal(CStr(DOCalculator.DOpc(250, 20, 9)), Value("DO_SAT", "0", "ST2"))
        Assert.Equal(CStr(DOCalculator.DOmg(250, 10, 80)), Value("DO", "1", "ST2"))
    End Sub

End Class
