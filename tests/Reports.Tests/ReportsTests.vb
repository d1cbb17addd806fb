Imports NPOI.SS.UserModel
Imports SyreRa.BelvaTro.Reports
Imports SyreRa.Common.Data

' The reports of the Reports tools, each run through its own code on the results of
' ReportsData.sql in the test database.
Public Class ReportsTests

    ''' <summary>
    ''' Set once the shared ReportsData.sql script has run, so the test data goes into the database
    ''' a single time for the whole test process.
    ''' </summary>
    Private Shared _loaded As Boolean

    Private Shared Function Connect() As Connection
        Dim cn As Connection = TestDatabase.Connection()
        If Not _loaded Then
            ' The whole script is sent as a single command text.
            cn.ExecuteScalar(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReportsData.sql")))
            _loaded = True
        End If
        ' Facility 1 is selected on every call because the connection is shared and a test may
        ' switch it, as the HVOD start-of-summer test does with facility 2.
        cn.SelectFacility(1)
        Return cn
    End Function

    Private Shared Function Sheet(ByVal report As SyreRa.Common.Reports.IUserReport, ByVal name As String) As ISheet
        ' A report that produced no output fails here, with its own Message as the failure text.
        Assert.True(report.Output IsNot Nothing, report.Message)
        ' The bytes of the output stream are reopened as a workbook, so the cells can be read back
        ' as they were written.
        Return WorkbookFactory.Create(New MemoryStream(report.Output.Stream.ToArray())).GetSheet(name)
    End Function

    Private Shared Function Cell(ByVal sheet As ISheet, ByVal address As String) As ICell
        ' CellReference turns an address such as E5 into zero-based row 4 and column 4.
        Dim a As New NPOI.SS.Util.CellReference(address)
        Return sheet.GetRow(a.Row).GetCell(a.Col)
    End Function

    <Fact>
    Public Sub LakeResults_GivesLayersSecchiAndLocationParametersInStandardUnits()
        Dim report As New LakeResults(Connect())
        report.Execute(1)

        Dim rows As DataTable = report.DataTable
        Assert.Null(report.Message)
        Assert.Equal(6, rows.Select("analyte_name = 'Secchi Depth' AND layer = 'Surface'").Length)
        Assert.Equal(3, rows.Select("analyte_name = 'Water Surface Elevation'").Length)
        Assert.Equal("Hypolimnion", rows.Select("analyte_name = 'Dissolved Oxygen' AND result_depth = 8")(0)("layer"))
        ' Total phosphorus comes in mg/L and ug/L, so it is given in its standard unit, mg/L.
        Assert.Equal("0.1", rows.Select("analyte_name = 'Total Phosphorus' AND sys_loc_code = 'S2'")(0)("result_value"))
    End Sub

    <Fact>
    Public Sub LakeResults_ReportsADepthThatIsNotANumber()
        Dim report As New LakeResults(Connect())
        ' A start depth that is not a number must stop the run with the parameter's path in the
        ' message and leave DataTable as Nothing.
        report.Parameters.FindParameter("start_depth").Value = "abc"
        report.Execute(1)

        Assert.Equal("Sample\Depth Range\Start: Invalid numeric argument supplied.", report.Message)
        Assert.Null(report.DataTable)
    End Sub

    <Theory>
    <InlineData("analyte_groups", "METALS", "cas_rn", "DO")>
    <InlineData("location_groups", "INLET", "sys_loc_code", "S1")>
    Public Sub LakeResults_TakesAChoiceBesideAGroupWithoutResults(ByVal group As String, ByVal groupCode As String, ByVal individual As String, ByVal code As String)
        Dim report As New LakeResults(Connect())
        report.Parameters.FindParameter(group).Value = groupCode
        report.Parameters.FindParameter(individual).Value = code
        report.Execute(1)

        Assert.Null(report.Message)
        Assert.Equal(6, report.DataTable.Select("analyte_name = 'Dissolved Oxygen'").Length)
    End Sub

    <Fact>
    Public Sub LakeResults_TakesInAllOfTheEndDay()
        Dim report As New LakeResults(Connect())
        report.Parameters.FindParameter("start_date").Value = New Date(2020, 1, 1)
        ' The end date is a Date at midnight, yet the report is expected to count the whole of
        ' that day.
        report.Parameters.FindParameter("end_date").Value = New Date(2020, 6, 1)
        report.Execute(1)

        ' The water surface elevations of 8:00 and 16:00 on the end day
        Assert.Null(report.Message)
        Assert.Equal(2, report.DataTable.Select("analyte_name = 'Water Surface Elevation'").Length)
    End Sub

    <Fact>
    Public Sub LakeResults_ReadsTheDateRangeAlikeUnderADayFirstCulture()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under en-GB, dates parse and print day first, and the run must still find the six Secchi
        ' rows.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Dim report As New LakeResults(Connect())
            report.Execute(1)

            Assert.Null(report.Message)
            Assert.Equal(6, report.DataTable.Select("analyte_name = 'Secchi Depth'").Length)
        Finally
            ' The thread's culture is restored even when an assertion fails, so later tests run
            ' under the culture they started with.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub LakeResults_NamesAnAnalyteInSeveralUnitsWithoutAStandardUnit()
        Dim report As New LakeResults(Connect())
        report.Parameters.FindParameter("start_date").Value = New Date(2019, 1, 1)
        report.Parameters.FindParameter("end_date").Value = New Date(2019, 12, 31)
        ' The 2019 range holds Air Temperature results in more than one unit and no standard unit
        ' for it, so the run stops with a message instead of a table.
        report.Execute(1)

        Assert.Equal("The report output is missing a standard unit for Air Temperature, which has results in several units.", report.Message)
        Assert.Null(report.DataTable)
    End Sub

    <Fact>
    Public Sub SampleReport_WritesTheSampleCrosstab()
        Dim report As New SampleReport With {.Connection = Connect()}
        report.Execute(1)

        Dim s As ISheet = Sheet(report, "Report")
        ' Row 1 carries the analyte names and row 2 their units, with column E for dissolved
        ' oxygen.
        Assert.Equal("Dissolved Oxygen", Cell(s, "E1").StringCellValue)
        Assert.Equal("mg/L", Cell(s, "E2").StringCellValue)
        ' S1 on 2020-06-01 at 8 m
        Assert.Equal(8, Cell(s, "C5").NumericCellValue)
        Assert.Equal(9, Cell(s, "E5").NumericCellValue)
    End Sub

    <Fact>
    Public Sub AnnualAverages_WritesTheLayerAverages()
        Dim report As New AveragesAnnualReport With {.Connection = Connect()}
        report.Execute(1)

        Dim s As ISheet = Sheet(report, "Report")
        Assert.Equal("Hypolimnion", Cell(s, "A15").StringCellValue)
        ' Hypolimnetic oxygen by month: 9, 7.5 and 6 (2020/21) and 10 and 8.8 (2021); the years'
        ' 7.5 and 9.4 average to 8.45.
        Assert.Equal(8.45, Cell(s, "D19").NumericCellValue, 6)
    End Sub

    <Fact>
    Public Sub MonthlyAverages_WritesTheMonthAverages()
        Dim report As New AveragesMonthlyReport With {.Connection = Connect()}
        report.Execute(1)

        Dim s As ISheet = Sheet(report, "Report")
        ' Row 42 is expected to be July 2020 in column A.
        Assert.Equal(New Date(2020, 7, 1), Cell(s, "A42").DateCellValue.Value)
        ' Hypolimnetic oxygen of July 2020: 7.5 (Jul 1); Aug 1 counts in August only.
        Assert.Equal(7.5, Cell(s, "D42").NumericCellValue, 6)
    End Sub

    ' Averages of analysis rows given as they are, as a report built on AveragesReport may give them.
    Private Class GivenAnalysisAverages
        Inherits AveragesMonthlyReport
        ''' <summary>
        ''' The rows the report averages, set by the test before Execute.
        ''' </summary>
        Public Analysis As DataTable
        ''' <summary>
        ''' Replaces the report's own analysis rows with Analysis, so only the test's rows are
        ''' averaged.
        ''' </summary>
        Protected Overrides Function GetAnalysisData(ByVal facilityId As Integer, ByVal ebatch As Integer) As DataTable
            Return Analysis
        End Function
    End Class

    <Fact>
    Public Sub MonthlyAverages_ConvertsToTheFirstUnitOfAnAnalyte()
        Dim analysis As New DataTable()
        analysis.Columns.Add("result_date", GetType(Date))
        analysis.Columns.Add("result_value", GetType(String))
        analysis.Columns.Add("result_unit", GetType(String))
        analysis.Columns.Add("analyte_name", GetType(String))
        analysis.Columns.Add("layer", GetType(String))
        analysis.Rows.Add(New Date(2020, 7, 1), "0.03", "mg/L", "Total Phosphorus", "Epilimnion")
        analysis.Rows.Add(New Date(2020, 7, 15), "50", "ug/L", "Total Phosphorus", "Epilimnion")
        ' Both rows fall in July 2020 in the Epilimnion. The first row's mg/L is the unit the
        ' second is converted to, and C5 holds their mean.
        Dim report As New GivenAnalysisAverages With {.Connection = Connect(), .Analysis = analysis}
        report.Execute(1)

        ' 0.03 mg/L and 50 ug/L (0.05 mg/L)
        Assert.Equal(0.04, Cell(Sheet(report, "Report"), "C5").NumericCellValue, 6)
    End Sub

    <Fact>
    Public Sub HVOD_WritesEachYearsDepletionRateFromItsRegression()
        Dim report As New HVOD With {.Connection = Connect()}
        report.Execute(1)

        Dim s As ISheet = Sheet(report, "report")
        ' Row 13 holds 2020, with its depletion rate in column D and the temperature-corrected
        ' rate in column E.
        Assert.Equal(2020, Cell(s, "B13").NumericCellValue)
        ' Oxygen 9, 7.5, 6 mg/L on days 0, 30, 61 falls 0.049176 mg/L a day.
        Assert.Equal(0.049176, Cell(s, "D13").NumericCellValue, 6)
        ' Corrected to the 9 deg C mean from the year's 8 deg C.
        Assert.Equal(0.049176 * 1.0718, Cell(s, "E13").NumericCellValue, 5)
        ' The chart sheet is checked only for its label cell.
        Assert.Equal("HVOD (obs)", Cell(Sheet(report, "chart"), "A4").StringCellValue)
    End Sub

    <Fact>
    Public Sub HVOD_StartsSummerOnMay1ForALakeWithoutAStartOfSummer()
        Dim cn As Connection = Connect()
        ' Facility 2 has no start of summer in the test data, and the parameters are read right
        ' after construction, without running the report.
        cn.SelectFacility(2)
        Dim report As New HVOD With {.Connection = cn}

        Assert.Equal("5", report.Parameters.FindParameter("sos_month").Value)
        Assert.Equal("1", report.Parameters.FindParameter("sos_day").Value)
    End Sub

    <Fact>
    Public Sub Surfer_SaysThereIsNoDataToPlotForNoResults()
        ' A fresh temp folder receives the .dat file and is deleted before the assertion.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The results table has its x, y and z columns but no rows.
        Dim results As New DataTable()
        results.Columns.Add("result_date", GetType(Date))
        results.Columns.Add("depth", GetType(Double))
        results.Columns.Add("result_value", GetType(String))
        Dim iso As New SurferServer With {.Results = results, .datFile = Path.Combine(folder, "IsoSurfer.dat"),
            .xCol = "result_date", .xUnit = SurferServer.unitType.Time, .yCol = "depth", .yUnit = SurferServer.unitType.Distance_Depth,
            .zCol = "result_value", .yMax = 10, .zGrid = 16}
        iso.SendToSurfer()
        Directory.Delete(folder, True)

        Assert.Equal("Surfer Error: No data to plot.", iso.Message)
    End Sub

    <Theory>
    <InlineData(Burns_TLI.reportTypes.Burns, 4.76, 4.4742)>
    <InlineData(Burns_TLI.reportTypes.TLI, 53.1884, 49.2656)>
    Public Sub BurnsAndCarlson_GiveTheTrophicIndexOfEachStation(ByVal type As Burns_TLI.reportTypes, ByVal chlorophyll As Double, ByVal index As Double)
        Dim report As New Burns_TLI(type) With {.Connection = Connect()}
        report.Run()

        Dim s1 As DataRow = CType(report.DataSource, DataTable).Select("sys_loc_code = 'S1'")(0)
        ' S1's chlorophyll index and trophic index are compared to four decimals, and the Burns
        ' and TLI cases differ in both.
        Assert.Equal(chlorophyll, CDbl(s1("index_chlorophyll_a")), 4)
        Assert.Equal(index, CDbl(s1("trophic_index")), 4)
    End Sub

End Class
