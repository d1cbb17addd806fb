' Builds an Excel workbook of N-month averages of lake analysis results, split by layer and
' analyte. Execute runs a saved lake analysis (LakeResults, picked by the user_report_id
' parameter) to get raw results. computeAverages then drives the rest: createAveragesTable cuts
' the results into fixed periods and averages them with unit conversion, crosstabAverages turns
' analytes into columns, displayLayer writes one block per layer onto the Report sheet, and
' mergeAverages builds the cross-layer All block. Connection must be set before Parameters or
' Execute is used, because its setter builds the unit converter and the parameter defaults are
' read from the database. The finished workbook lands in Output; otherwise Output is Nothing and
' Message says why.
Imports System.ComponentModel
Imports SyreRa.Common.Data

<Description("Lake N-monthly Averages Report")> Public Class AveragesReport
    Implements SyreRa.Common.Reports.IUserReport

    ''' <summary>
    ''' Filled on the first read of Parameters by InitializeParameters. GetAnalysisData and
    ''' NumberOfMonths read this field directly, so Parameters must have been read before they run,
    ''' as Execute does.
    ''' </summary>
    Protected _parameters As Common.Reports.ParameterCollection = Nothing
    ''' <summary>
    ''' Used by createAveragesTable to bring each result into one unit per analyte. It is rebuilt
    ''' every time Connection is assigned.
    ''' </summary>
    Protected m_UnitConverter As SyreRa.Common.Data.Units

#Region "IReport"

    ''' <summary>
    ''' IReport, IReportEvent and IUserReport all hand back this same instance.
    ''' </summary>
    Public ReadOnly Property IReport() As SyreRa.Common.Reports.IReport Implements SyreRa.Common.Reports.IUserReport.IReport
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property IReportEvent() As SyreRa.Common.Reports.IReportEvent Implements SyreRa.Common.Reports.IUserReport.IReportEvent
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property IUserReport() As SyreRa.Common.Reports.IUserReport Implements SyreRa.Common.Reports.IUserReport.IUserReport
        Get
            Return Me
        End Get
    End Property

#Region "IUserReport"
#Region "IService"
    Private _reportEventInfo As SyreRa.Common.Reports.ReportEventInfo
    Private _reportInfo As SyreRa.Common.Reports.ReportInfo

    Public Property ReportEventInfo() As SyreRa.Common.Reports.ReportEventInfo Implements SyreRa.Common.Reports.IReportService.ReportEventInfo
        Get
            Return _reportEventInfo
        End Get
        Set(ByVal value As SyreRa.Common.Reports.ReportEventInfo)
            _reportEventInfo = value
        End Set
    End Property

    Public Property ReportInfo() As SyreRa.Common.Reports.ReportInfo Implements SyreRa.Common.Reports.IReportService.ReportInfo
        Get
            ' Built once on first read and then cached; a value given to the setter replaces the
            ' cached one.
            If _reportInfo Is Nothing Then _reportInfo = GetReportInfo()
            Return _reportInfo
        End Get
        Set(ByVal value As SyreRa.Common.Reports.ReportInfo)
            _reportInfo = value
        End Set
    End Property

    Protected Overridable Function GetReportInfo() As SyreRa.Common.Reports.ReportInfo
        ' The type string is the executing assembly's name, a comma and this type's full name. The
        ' description comes from the first attribute on the class, read as a DescriptionAttribute,
        ' so the class-level Description text becomes the report's description.
        Return New SyreRa.Common.Reports.ReportInfo( _
            -1, _
            Me.GetType.Name, _
            "class", _
            String.Empty, _
            -1, _
            System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "," & Me.GetType.FullName, _
            CType(Me.GetType.GetCustomAttributes(False)(0), DescriptionAttribute).Description _
        )
    End Function
#End Region

    Public Overridable Property Parameters() As SyreRa.Common.Reports.ParameterCollection Implements SyreRa.Common.Reports.IUserReport.Parameters
        Get
            ' Lazily built defaults; these need a live Connection, because InitializeParameters
            ' queries the database.
            If _parameters Is Nothing Then InitializeParameters()
            Return _parameters
        End Get
        Set(ByVal Value As SyreRa.Common.Reports.ParameterCollection)
            _parameters = Value
        End Set
    End Property

    Public Property UserReportInfo() As SyreRa.Common.Reports.UserReportInfo Implements SyreRa.Common.Reports.IUserReport.UserReportInfo

    Public ReadOnly Property Message() As String Implements SyreRa.Common.Reports.IUserReport.Message
        Get
            Return _message
        End Get
    End Property
    Private _message As String

    Public ReadOnly Property Output() As SyreRa.Common.Reports.Output Implements SyreRa.Common.Reports.IUserReport.Output
        Get
            Return _output
        End Get
    End Property
    Private _output As Common.Reports.Output

    Public Property Connection() As SyreRa.Common.Data.Connection Implements SyreRa.Common.Reports.IUserReport.Connection
        Get
            Return _Connection
        End Get
        Set(ByVal Value As SyreRa.Common.Data.Connection)
            _Connection = Value
            ' The converter is tied to whichever connection was assigned last, so it follows a
            ' change of Connection.
            m_UnitConverter = New SyreRa.Common.Data.Units(Value)
        End Set
    End Property
    Private _Connection As SyreRa.Common.Data.Connection

    Public Sub Execute(ByVal facilityId As Integer) Implements SyreRa.Common.Reports.IUserReport.Execute
        ' -1 is handed on unchanged as the batch argument of the lake analysis.
        Execute(facilityId, -1)
    End Sub

    Public Sub Execute(ByVal facilityId As Integer, ByVal eBatch As Integer) Implements SyreRa.Common.Reports.IUserReport.Execute
        ' Reading Parameters here also builds the default collection if none was assigned yet.
        With Parameters
            If Not Parameters Is Nothing Then
                Dim sdParam As SyreRa.Common.Reports.DateParameter = Parameters.FindParameter("start_date")
                Dim edParam As SyreRa.Common.Reports.DateParameter = Parameters.FindParameter("end_date")
                Dim sDate As Date = sdParam.Value
                Dim eDate As Date = edParam.Value
                ' Swaps the two date parameters when start is later than end, so the lake analysis
                ' receives an ascending range.
                If sDate > eDate Then
                    Dim t As Object = sdParam.Value
                    sdParam.Value = edParam.Value
                    edParam.Value = t
                End If
            End If

        End With
        ' Raw results come first; computeAverages turns them into the workbook and sets Output and
        ' Message.
        Dim analysis As DataTable = GetAnalysisData(facilityId, eBatch)
        computeAverages(analysis, NumberOfMonths)
    End Sub

    Protected Overridable Function GetAnalysisData(ByVal facilityId As Integer, ByVal ebatch As Integer) As DataTable
        ' Copies the saved settings of the chosen lake analysis into LakeAnalysis's own
        ' parameters, then runs it for the facility and batch. The result is read back through its
        ' IGridReport view.
        ReportData.GetUserReportParameters(Convert.ToInt32(_parameters.FindParameter("user_report_id").Value), LakeAnalysis.Parameters)
        LakeAnalysis.Execute(facilityId, ebatch)
        Return CType(LakeAnalysis, SyreRa.Common.Reports.IGridReport).DataTable
    End Function

    Protected Overridable ReadOnly Property NumberOfMonths() As Integer
        Get
            ' Parsed with Convert.ToInt32, so non-numeric text throws here. A value of 12 selects
            ' the annual path in createAveragesTable.
            Return Convert.ToInt32(_parameters.FindParameter("number_of_months").Value)
        End Get
    End Property

    Private ReadOnly Property ReportData() As SyreRa.Common.Reports.ReportData
        Get
            ' Bound to the connection current at its first use; a later change of Connection does
            ' not reach it.
            If _reportData Is Nothing Then _reportData = New SyreRa.Common.Reports.ReportData(_Connection)
            Return _reportData
        End Get
    End Property
    Private _reportData As SyreRa.Common.Reports.ReportData

    Protected ReadOnly Property LakeAnalysis() As SyreRa.Common.Reports.IExecutableReport
        Get
            ' Created once and reused, so its parameters persist between runs of the same report
            ' object.
            If _lakeAnalysis Is Nothing Then _lakeAnalysis = New LakeResults(Connection)
            Return _lakeAnalysis
        End Get
    End Property
    Private _lakeAnalysis As SyreRa.Common.Reports.IExecutableReport

    Private Sub InitializeParameters()
        ' Requires _Connection to be set, for the facility id and the list queries.
        _parameters = New SyreRa.Common.Reports.ParameterCollection

        ' Facility id comes from the connection and is hidden from the user.
        Dim p As SyreRa.Common.Reports.Parameter = New SyreRa.Common.Reports.Parameter("@facility_id", "facility_id", String.Empty, _Connection.FacilityId.ToString, String.Empty)
        p.IsVisible = SyreRa.Common.Reports.Parameter.Visibility.Hidden
        _parameters.Add(p)

        ' With escape '_', each "__" matches one literal underscore, so this matches report names
        ' ending in lake_analysis with any prefix. It returns the highest saved id, or 0 when
        ' there are none.
        Dim sql As String = "select coalesce(max(u.user_report_id),0) from st_user_report u inner join st_report r on u.report_id = r.report_id where r.report_name like '%lake__analysis' escape '_'"
        Dim lp As New SyreRa.Common.Reports.ListParameter("@user_report_id", "Saved Lake Analysis:", _
                 "Select a saved Lake Analysis from the Pick List", "$" & sql, String.Empty)
        lp.SetListSource(_Connection, "select u.user_report_id, u.name from st_user_report u inner join st_report r on u.report_id = r.report_id where r.report_name like '%lake__analysis' escape '_' order by u.name")
        ' Defaults the pick list to the most recently saved lake analysis, by highest id.
        lp.Value = Connection.ExecuteScalar(sql)
        _parameters.Add(lp)

        ' Defaults to "12", which takes the annual path of averaging monthly averages.
        p = New SyreRa.Common.Reports.TextParameter("@number_of_months", "Number of months to average:", "Enter the number of months to average by (e.g. enter 12 for annual averages).", "12", String.Empty)
        _parameters.Add(p)

    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Returns the earlier of the two dates, or date1 when they are equal; used to clip a period's
    ''' end to the data's end.
    ''' </summary>
    Private Function minimumDate(ByVal date1 As Date, ByVal date2 As Date) As Date
        If (date1 > date2) Then
            Return date2
        End If
        Return date1
    End Function

    ''' <summary>
    ''' Returns one row per layer, analyte and period, holding the summed and counted results of
    ''' that period. Periods are numberOfMonths long, starting on the 1st of the first month with
    ''' data. Every layer and analyte shares the same period grid, which is what lets mergeAverages
    ''' line layers up by start_date.
    ''' </summary>
    Private Function createAveragesTable(ByVal analysis As DataTable, ByVal numberOfMonths As Integer) As DataTable
        Dim avg As DataTable = New DataTable("Averages")
        With avg
            .Columns.Add("start_date", GetType(Date))
            .Columns.Add("end_date", GetType(Date))
            .Columns.Add("layer", GetType(String))
            .Columns.Add("analyte_name", GetType(String))
            .Columns.Add("result_unit", GetType(String))
            ' A period with no matching results keeps sum 0 and count 1, giving average 0, which
            ' displayLayer shows as "-".
            .Columns.Add("count", GetType(Integer)).DefaultValue = 1
            .Columns.Add("sum", GetType(Double)).DefaultValue = 0
            Dim aCol As DataColumn = .Columns.Add("average", GetType(Double))
            ' Computed column, so it follows sum and count without being set by hand.
            aCol.Expression = "Sum / Count"

        End With

        Dim colname As String
        Dim endcolname As String
        Dim crit As String
        Dim sourceTable As DataTable
        Dim data As DataView
        Dim valueColumn As String

        ' Annual averages are averages of monthly averages: the method first calls itself with 1
        ' month and then averages those rows' "average" values. Months whose average is 0 are
        ' skipped by the zero test below, so empty months do not pull a year down.
        If (numberOfMonths = 12) Then 'Annual Average
            sourceTable = createAveragesTable(analysis, 1)
            colname = "start_date"
            endcolname = "end_date"
            valueColumn = "average"
        Else
            sourceTable = analysis
            colname = "result_date"
            endcolname = "result_date"
            valueColumn = "result_value"
        End If

        ' Sorted ascending on the date column, so the first row gives the earliest date and the
        ' first row of an analyte filter gives its earliest result.
        data = New DataView(sourceTable, String.Empty, String.Format("{0} ASC", colname), DataViewRowState.CurrentRows)

        ' data(0) needs at least one row; computeAverages returns before this point when the
        ' analysis is empty.
        Dim sd As Date = data(0).Item(colname)
        Dim ed As Date = data(data.Count - 1).Item(endcolname)

        ' The range starts on the 1st of the first month at midnight, so periods line up with
        ' calendar months. It ends at 23:59:59 on the last day so the last period takes in that
        ' day's results.
        sd = New Date(sd.Year, sd.Month, 1, 0, 0, 0)
        ed = New Date(ed.Year, ed.Month, ed.Day, 23, 59, 59)
        ' SelectDistinct yields one row per distinct value of the named column.
        Dim helper As DataSetHelper = New DataSetHelper()

        ' Distinct analytes across all layers, so an analyte found in any layer is tried in every
        ' layer.
        Dim params As DataTable = helper.SelectDistinct("params", analysis, "analyte_name")
        Dim analytedata As DataView
        Dim layerfilter As String
        Dim layers As List(Of String) = New List(Of String)()
        Dim datefilter As String
        Dim LayerTable As DataTable = helper.SelectDistinct("layers", analysis, "layer")
        Dim filter As String
        For Each lyr As DataRow In LayerTable.Rows
            Dim l As String = lyr.Item("layer").ToString

            ' Blank or null layer names are left out, so only named layers get averages.
            If (Not String.IsNullOrEmpty(l)) Then
                layers.Add(l)
            End If

        Next
        LayerTable.Dispose()
        LayerTable = Nothing

        Dim averageRow As DataRow = Nothing

        ' Rows come out grouped by layer, then analyte, then period.
        For Each layer As String In layers

            If (layer = String.Empty) Then
                layerfilter = " AND layer IS NULL "
            Else
                layerfilter = String.Format(" AND layer = '{0}' ", layer.Replace("'", "''"))
            End If
            ' The view's current filter, put back after each analyte so the next pass starts from
            ' the full data.
            filter = data.RowFilter

            For Each param As DataRow In params.Rows
                ' analytedata refers to the same DataView object as data, so setting its RowFilter
                ' also filters data; the restore below depends on that.
                analytedata = data

                Dim nsd As Date = sd
                ' With 3 months, a first result in month 2 and a last in month 8, periods start on
                ' the 1st of months 2, 5 and 8. The third end_date is clipped to the last result's
                ' day at 23:59:59, and the loop stops once the next start passes that end.
                Do
                    averageRow = avg.NewRow
                    If (Not String.IsNullOrEmpty(layer)) Then averageRow.Item("layer") = layer
                    averageRow.Item("start_date") = nsd
                    nsd = nsd.AddMonths(numberOfMonths)
                    ' The period's displayed end is clipped to the end of the data, while the
                    ' filter below still uses the unclipped next start.
                    averageRow.Item("end_date") = minimumDate(ed, nsd)

                    ' A null analyte name cannot be filtered on, so no rows are made for it.
                    If Not param("analyte_name") Is DBNull.Value Then
                        crit = String.Format(" analyte_name = '{0}' ", param("analyte_name").ToString.Replace("'", "''"))

                        analytedata.RowFilter = crit
                        ' This test filters on analyte only, so an analyte with data in some layer
                        ' gets a row for each period in every layer, even layers with none.
                        If analytedata.Count > 0 Then
                            averageRow.Item("analyte_name") = param("analyte_name")
                            ' The unit of the analyte's earliest result becomes the target unit;
                            ' every other result is converted into it.
                            averageRow.Item("result_unit") = analytedata(0)("result_unit")

                            ' A period runs up to, not including, the next period's start, so a
                            ' result at midnight on the 1st falls in one period only.
                            datefilter = String.Format(" {0} AND {3} >= #{1}# AND {3} < #{2}# ", layerfilter, _
                                                       CDate(averageRow.Item("start_date")).ToString(Globalization.CultureInfo.InvariantCulture), _
                                                       nsd.ToString(Globalization.CultureInfo.InvariantCulture), _
                                                       colname)
                            ' Narrows to this analyte, layer and period.
                            analytedata.RowFilter = crit & datefilter
                            If analytedata.Count > 0 Then
                                Dim count As Integer = 0
                                For Each val As DataRowView In analytedata
                                    ' In the annual pass this reads a monthly average rather than
                                    ' a raw result.
                                    Dim resultvalue As Double = val.Item(valueColumn)
                                    Dim fromUnit As String = val.Item("result_unit").ToString
                                    Dim toUnit As String = averageRow.Item("result_unit").ToString
                                    ' The value goes to the converter as a string together with
                                    ' its source and target units.
                                    Dim convertedvalue As Double = m_UnitConverter.ConvertValue_ToDouble(
                                        CStr(resultvalue), fromUnit, toUnit)

                                    ' An unconvertible unit stops the whole report;
                                    ' computeAverages catches the exception and reports its text
                                    ' in Message.
                                    If Double.IsNaN(convertedvalue) Then
                                        Throw New System.IO.InvalidDataException(String.Format("result_value: '{0}' provided in result_unit '{1}'; expecting result_unit '{2}'", resultvalue, fromUnit, toUnit))
                                    ElseIf (convertedvalue <> 0) Then
                                        averageRow.Item("sum") += convertedvalue
                                        count += 1
                                    End If
                                Next
                                ' Replaces the default of 1 with the real count. When every value
                                ' was zero, this leaves a count of 0.
                                averageRow.Item("count") = count
                            End If
                            ' Added even when the period had no results, so each layer and analyte
                            ' has a row for each period.
                            avg.Rows.Add(averageRow)
                        End If

                        ' Restores the unfiltered view before the next period or analyte.
                        analytedata.RowFilter = filter
                    End If

                Loop While nsd < ed
            Next
        Next

        Return avg

    End Function

    ''' <summary>
    ''' Turns the long averages table into one row per layer and period, with one "average" column
    ''' per analyte and unit pair. displayLayer expects layer, start_date and end_date as the first
    ''' three columns and reads data from index 3 on, which holds when separateLayers is True.
    ''' </summary>
    Private Function crosstabAverages(ByRef avg As DataTable, ByVal separateLayers As Boolean) As DataTable
        Dim results As DataTable = New DataTable
        Dim tab As SyreRa.Reports.Crosstab = New SyreRa.Reports.Crosstab(avg.DefaultView, avg, results)
        If (separateLayers) Then tab.RowHeadersTable.Rows.Add(New Object() {"layer", "Layer", "Asc", "Default"})
        tab.RowHeadersTable.Rows.Add(New Object() {"start_date", "Start Date", "Asc", "Default"})
        tab.RowHeadersTable.Rows.Add(New Object() {"end_date", "End Date", "Asc", "Default"})
        tab.ColumnHeadersTable.Rows.Add(New Object() {"analyte_name", "Analyte", "Asc", "Default"})
        tab.ColumnHeadersTable.Rows.Add(New Object() {"result_unit", "Unit", "Asc", "Default"})
        ' Only the average is shown; sum and count stay behind in avg.
        tab.TabbedDataTable.Rows.Add(New Object() {"average", "Result (Avg)", String.Empty, String.Empty, String.Empty})
        tab.TabbedDataMode = SyreRa.Reports.Crosstab.TabbedDataModes.Separate
        tab.Go()

        If (Not separateLayers) Then
            ' Without layer row headers, an empty layer column is added at position 0 so the
            ' layout keeps the same column positions.
            If Not results.Columns.Contains("layer") Then
                results.Columns.Add("layer", GetType(System.String))
                results.Columns("layer").SetOrdinal(0)
            End If
        End If

        tab.Dispose()
        tab = Nothing

        Return results

    End Function

    ''' <summary>
    ''' Fills Output with an .xls workbook, or sets Output to Nothing with a reason in Message. Any
    ''' exception ends as Message text instead of escaping.
    ''' </summary>
    Private Sub computeAverages(ByVal analysis As DataTable, ByVal numberOfMonths As Integer)
        Dim engine As New Syncfusion.XlsIO.ExcelEngine
        Try
            Try
                Dim rows As Integer = analysis.Rows.Count
                ' An empty analysis is reported, and the method stops before createAveragesTable
                ' would read a first row.
                If rows < 1 Then
                    _output = Nothing
                    _message = "No report data found."
                    Exit Sub
                End If

                'Preload analysis 
                Dim avgs As DataTable = createAveragesTable(analysis, numberOfMonths)
                Dim averages As DataTable = crosstabAverages(avgs, True)

                ' Creates two sheets: index 0 becomes the visible Report and index 1 the hidden
                ' Data sheet.
                Dim wb As Syncfusion.XlsIO.IWorkbook = engine.Excel.Workbooks.Create(2)
                Dim maxCols As Integer = 255
                ' The column limit is 255 unless the exporter's Excel version is OfficeXp, which
                ' allows 16384 columns; the workbook switches to the Excel 2007 format only when
                ' more than 255 columns are needed.
                If Common.Data.DataSetHelper.Exporter.ExcelVersion = Common.Data.DataSetHelper.Exporter.ExcelVersions.OfficeXp Then
                    maxCols = 16384
                    If averages.Columns.Count > 255 Then wb.Version = Syncfusion.XlsIO.ExcelVersion.Excel2007
                End If
                ' A crosstab too wide for the chosen format is reported instead of written.
                If averages.Columns.Count > maxCols Then
                    _output = Nothing
                    _message = String.Format("The current report contains {0} columns (above the {1} column limit).  Please change your selections to reduce the number of columns.", averages.Columns.Count, maxCols)
                    Exit Sub
                End If
                Dim ws As Syncfusion.XlsIO.IWorksheet = wb.Worksheets(1)
                ' The raw lake results are copied, with headers, onto the hidden Data sheet next
                ' to the report.
                ws.ImportDataTable(analysis, True, 1, 1)
                ws.Name = "Data"
                wb.Worksheets(1).Visibility = Syncfusion.XlsIO.WorksheetVisibility.Hidden

                ws = wb.Worksheets(0)
                ws.Name = "Report"
                ' Row 1 holds the title written later and row 2 stays blank, so the first layer
                ' block starts on row 3.
                Dim row As Integer = 3
                Dim lastrow As Integer = row
                Dim layerCount As Integer = 0

                ' Layers go out in this fixed order. displayLayer returns the row unchanged when
                ' it writes nothing, so a layer counts only if its block was written, and one
                ' blank row follows each written block.
                row = displayLayer(ws, row, "Surface", averages)
                If row > lastrow Then
                    layerCount += 1
                    row += 1
                    lastrow = row
                End If
                row = displayLayer(ws, row, "Epilimnion", averages)
                If row > lastrow Then
                    layerCount += 1
                    row += 1
                    lastrow = row
                End If
                row = displayLayer(ws, row, "Thermocline", averages)
                If row > lastrow Then
                    layerCount += 1
                    row += 1
                    lastrow = row
                End If
                row = displayLayer(ws, row, "Hypolimnion", averages)
                If row > lastrow Then
                    layerCount += 1
                    row += 1
                    lastrow = row
                End If

                ' The All block, averaging the layers for each period, appears only when at least
                ' two layer blocks were written.
                If layerCount > 1 Then
                    'crosstab 'All'
                    Dim merged As DataTable = mergeAverages(averages)
                    row = displayLayer(ws, row, "All", merged)
                    merged.Dispose()
                    merged = Nothing
                End If
                averages.Dispose()
                averages = Nothing

                avgs.Dispose()
                avgs = Nothing

                ' A row still at 3 means no block was written at all.
                If row = 3 Then
                    _output = Nothing
                    _message = "No data to average for given report criteria."
                    Exit Sub
                End If

                Try
                    ' Autofit failures are ignored; the workbook is still saved without fitted
                    ' columns.
                    ws.Range.AutofitColumns()
                Catch
                End Try
                Dim cs As Syncfusion.XlsIO.IRange = ws.Range(1, 1)
                cs.Text = String.Format("Averages Report For {0}", Connection.SelectedFacility.Name)
                cs.CellStyle.Font.Bold = True
                cs.CellStyle.Font.Size = 14

                ' The file name joins the type name, the facility code and a second-resolution
                ' timestamp.
                Dim outputFilename As String = String.Format("{2}_{0}_{1:yyyyMMddHHmmss}.xls", Connection.SelectedFacility.Code, DateTime.Now, Me.GetType.Name)
                Dim ms As IO.MemoryStream = New IO.MemoryStream
                ' The workbook is saved into memory, and that stream goes to Output.
                wb.SaveAs(ms)
                wb.Close()

                _output = New Common.Reports.Output(outputFilename, ms, "application/vnd.ms-excel")
                _message = String.Format("Attached file ({0}) contains report file(s).", Output.Name)

            Catch ex As Exception
                ' Every failure, including a unit mismatch from createAveragesTable, ends here,
                ' and the full exception text becomes Message.
                System.Console.WriteLine(ex.ToString)
                _output = Nothing
                _message = ex.ToString
            End Try
        Finally
            ' Runs on each early Exit Sub as well, so the engine is always disposed; the
            ' unsaved-workbook error is turned off first so disposal does not throw.
            engine.ThrowNotSavedOnDestroy = False
            engine.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Averages each analyte column across layers for every start_date and returns a table with the
    ''' same columns. Zero, NaN and unparsable values are ignored: 2.0 in one layer, 4.0 in another
    ''' and no value in a third give 3.0. A period where no layer has a value keeps 0.0, which
    ''' displayLayer shows as "-".
    ''' </summary>
    Private Function mergeAverages(ByRef avg As DataTable) As DataTable
        If avg Is Nothing OrElse avg.Rows.Count < 1 Then Return Nothing
        Dim c As Integer = avg.Columns.Count
        ' Clone copies only the columns, so merge starts empty with the crosstab's layout.
        Dim merge As DataTable = avg.Clone

        Dim helper As DataSetHelper = New DataSetHelper
        Dim dates As DataTable =
            helper.SelectDistinct("dates", avg, "start_date")
        Dim data As DataView = New DataView(avg, String.Empty, "start_date ASC", DataViewRowState.CurrentRows)

        For Each dateRow As DataRow In dates.Rows
            ' Dates are written in the invariant culture so the #...# literal parses the same on
            ' any locale.
            data.RowFilter = String.Format("start_date=#{0}#", CDate(dateRow("start_date")).ToString(Globalization.CultureInfo.InvariantCulture))
            If data.Count > 0 Then
                'process rows
                Dim newrow As DataRow = merge.NewRow
                newrow("start_date") = data(0).Item("start_date")
                ' Start and end come from the first layer's row; the shared period grid gives each
                ' layer the same start_date.
                newrow("end_date") = data(0).Item("end_date")

                ' Columns from index 3 on are the analyte columns; the layer column is left empty
                ' in merged rows.
                For col As Integer = 3 To c - 1
                    Dim count As Integer = 0
                    For Each dr As DataRowView In data
                        If newrow(col) Is Nothing OrElse IsDBNull(newrow(col)) Then newrow(col) = 0.0
                        Dim value As Double
                        Try
                            ' DBNull and other values that fail to parse throw and are skipped by
                            ' the empty Catch.
                            value = Double.Parse(dr(col))
                            If Not (Double.IsNaN(value)) AndAlso value <> 0 Then
                                newrow(col) += value
                                count += 1
                            End If
                        Catch
                        End Try
                    Next
                    If (count > 0) Then
                        ' Divides the running sum by the number of contributing layers.
                        newrow(col) /= count
                    End If
                Next
                merge.Rows.Add(newrow)
            End If
            data.RowFilter = String.Empty
        Next

        data.Dispose()
        data = Nothing
        Return merge

    End Function

    ''' <summary>
    ''' Writes one block for a layer at the given row and returns the row after it. The block has
    ''' two header rows (analyte and unit), one row per period, and a closing Averages row. When the
    ''' layer is filtered out or has no rows, the row comes back unchanged and nothing is written.
    ''' </summary>
    Private Function displayLayer(ByVal wks As Syncfusion.XlsIO.IWorksheet, ByVal row As Integer, ByVal layer As String, ByVal data As DataTable) As Integer
        Dim filter As String

        ' The layer choice is matched as a lowercase substring, so one text value can name several
        ' layers; an empty choice shows all layers. All is never filtered out.
        Dim chosenLayers As String = Parameters.FindParameter("layer").Value.ToString.ToLower.Trim
        If Not String.IsNullOrEmpty(chosenLayers) AndAlso _
           Not layer.ToLower.Equals("all") AndAlso _
           Not chosenLayers.Contains(layer.ToLower) Then
            Return row
        End If

        ' All shows every row of the table it was given, which for the All block is the merged
        ' table.
        If layer.ToLower.Equals("all") Then
            filter = String.Empty
        ElseIf layer.Equals(String.Empty) Then
            filter = " layer IS NULL "
        Else
            filter = String.Format(" layer = '{0}' ", layer)
        End If
        Dim averages As DataView = New DataView(data, filter, "start_date", DataViewRowState.CurrentRows)
        ' Returning here leaves the caller's row unchanged, so computeAverages does not count this
        ' layer.
        If averages.Count = 0 Then Return row

        Dim crng As Syncfusion.XlsIO.IRange

        ' Column A of the first header row carries the layer name. The borders frame the two-row
        ' header over the date columns.
        crng = wks.Range(row, 1)
        crng.Text = layer
        crng.CellStyle.Font.Bold = True
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        crng = wks.Range(row, 2)
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeRight).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        crng = wks.Range(row + 1, 1)
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        crng = wks.Range(row + 1, 2)
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeRight).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin

        ' Table column index doubles as the sheet column, so analyte data lands in column C onward
        ' and columns A and B hold the dates.
        For column As Integer = 3 To averages.Table.Columns.Count - 1
            'Display column header
            Dim dc As DataColumn = averages.Table.Columns(column)
            ' Captions are expected to hold two parts split by '|': the analyte goes on the first
            ' header row and the unit in brackets on the second.
            Dim header() As String = dc.Caption.Split("|"c)

            ' Running sum and count live on the column itself. They are reset here because the
            ' same table is written once per layer, and each block's Averages row must start from
            ' zero.
            If dc.ExtendedProperties.ContainsKey("sum") Then dc.ExtendedProperties(("sum")) = 0 Else dc.ExtendedProperties.Add("sum", 0)
            If dc.ExtendedProperties.ContainsKey("count") Then dc.ExtendedProperties(("count")) = 0 Else dc.ExtendedProperties.Add("count", 0)
            dc = Nothing

            'add column header information here
            crng = wks.Range(row, column)
            crng.Text = header(0)
            crng.HorizontalAlignment = Syncfusion.XlsIO.ExcelHAlign.HAlignRight
            crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin

            crng = wks.Range(row + 1, column)
            crng.Text = String.Format("({0})", header(1))
            crng.HorizontalAlignment = Syncfusion.XlsIO.ExcelHAlign.HAlignRight
            crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin

        Next
        ' Skips past the two header rows to the first data row.
        row += 2
        Dim value As Double
        For Each result As DataRowView In averages
            crng = wks.Range(row, 1)
            crng.DateTime = result.Item("start_date")
            crng.NumberFormat = "MMM yyyy"
            crng = wks.Range(row, 2)
            crng.DateTime = result.Item("end_date")
            crng.NumberFormat = "MMM yyyy"
            crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeRight).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
            For column As Integer = 3 To averages.Table.Columns.Count - 1
                Try
                    ' TryParse leaves 0 when the text is not a number, so such cells show "-".
                    Double.TryParse(result.Item(column), value)
                    If Not Double.IsNaN(value) Then
                        Dim dc As DataColumn = averages.Table.Columns(column)

                        ' Zeros stand for no data throughout, so they are kept out of the block's
                        ' average.
                        If value <> 0 Then
                            dc.ExtendedProperties("sum") += value
                            dc.ExtendedProperties("count") += 1
                        End If
                        dc = Nothing
                    End If
                    crng = wks.Range(row, column)
                    crng.HorizontalAlignment = Syncfusion.XlsIO.ExcelHAlign.HAlignRight
                    ' Shows real values to two decimals and a dash for zero or missing values.
                    If Not Double.IsNaN(value) AndAlso value <> 0 Then
                        crng.NumberFormat = "#0.00"
                        crng.Value = value
                    Else
                        crng.Text = "-"
                    End If
                Catch
                End Try
            Next
            row += 1
        Next

        ' Closing row: A and B are merged under an "Averages" label, and each analyte column gets
        ' the mean of the nonzero values shown above it; values of 2.0, "-" and 4.0 give 3.00.
        crng = wks.Range(row, 1, row, 2)
        crng.Merge()
        crng.Text = "Averages"
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeRight).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        Dim sum As Double
        Dim count As Double
        For column As Integer = 3 To averages.Table.Columns.Count - 1
            crng = wks.Range(row, column)
            ' Reads back the totals that the row loop stored on the column.
            Double.TryParse(averages.Table.Columns(column).ExtendedProperties("sum"), sum)
            Double.TryParse(averages.Table.Columns(column).ExtendedProperties("count"), count)
            If count > 0 Then
                crng.Value = sum / count
            Else
                crng.Text = "-"
            End If
            crng.HorizontalAlignment = Syncfusion.XlsIO.ExcelHAlign.HAlignRight
            crng.NumberFormat = "#0.00"
            crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
            crng.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
        Next
        ' The returned row is the one right after the Averages row.
        row += 1

        Return row

    End Function

    ''' <summary>
    ''' Turns a zero-based column index into spreadsheet letters: 0 gives A, 25 gives Z, 27 splits
    ''' into Int(27/26)-1 = 0 and 27 Mod 26 = 1 to give AB, and 52 gives BA.
    ''' </summary>
    Private Function GetColumnLabel(ByVal ci As Integer) As String
        If (ci > 25) Then
            Return GetColumnLabel(Int((ci / 26)) - 1) & GetColumnLabel(ci Mod 26)
        Else
            Return Chr(Asc("A") + ci)
        End If
    End Function
End Class
