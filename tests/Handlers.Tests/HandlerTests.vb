''' <summary>
''' Loads made-up logger files through the Hydrolab, Licor and RUSS formats. For each format it
''' checks the rows the handler writes into the format's tables and the values the handler's getters
''' give for a target row. Each test builds its files with MakeFile, loads them with Load, then
''' casts p.Handler to the format's handler type to call its methods. Station_Parameter rows are
''' added by the test itself just before GetReservoirBottom is called.
''' </summary>
Public Class HandlerTests

    ''' <summary>
    ''' Wraps the readings in the lines of a Hydrolab file: the reservoir/station header, four
    ''' logger setup lines, the date-and-time line, the data rows and a closing "Recovery finished"
    ''' line.
    ''' </summary>
    Private Shared Function HydrolabFile(name As String, header As String, datum As String, ParamArray data() As String) As String
        Return MakeFile(name, {header, "Logger,Hydrolab", "Setup,1", "Interval,00:15", "Columns,16", datum}.Concat(data).Concat({"Recovery finished"}).ToArray)
    End Function

    <Fact>
    Public Sub Hydrolab_TwoFilesLoadWithStationReservoirAndTheirElevationAndSecchiRows()
        Dim p As EddProcessor = Load("Hydrolab", Nothing,
            HydrolabFile("a.csv", "Reservoir: Lake_Skinner / Station_A", "Date and Time:050612 103000 E:1382.5/3.2/18.4",
                         "050612,103000,18.5,7.9,512,0.2,330,8.1,95,2.1,3.3,210,0.5,800,12.1,12.0"),
            HydrolabFile("b.csv", "Reservoir: Diamond_Valley / Station_B", "Date and Time:050712 091500 E:1700.2/4.1/17.0",
                         "050712,091500,17.5,8.0,480,0.2,300,8.4,96,,2.2,220,0.5,900,12.0,11.9"))
        Dim efd = p.Definition
        ' Sorting by Temp descending puts file a's reading (18.5) first and file b's (17.5)
        ' second, which the later data(0) and data(1) rely on.
        Dim data As DataRow() = efd.Tables("Hydrolab").Select("Temp IN ('18.5', '17.5')", "Temp DESC")
        Assert.Equal({"Station_A|Lake_Skinner", "Station_B|Diamond_Valley"}, data.Select(Function(r) r("Station") & "|" & r("Reservoir")))
        Assert.Equal({"Station_A|1382.5", "Station_B|1700.2"}, efd.Tables("Water_Surface_Elevation").Select("", "Station").Select(Function(r) r(0) & "|" & r(2)))
        Assert.Equal({"Station_A|3.2", "Station_B|4.1"}, efd.Tables("Secchi_Depth").Select("", "Station").Select(Function(r) r(0) & "|" & r(2)))

        Dim h As HydrolabHandler = p.Handler
        Dim rowA As DataRow = data(0)
        ' The reading's 050612 103000 is expected to come out as 6 May 2012, 10:30.
        Assert.Equal(New Date(2012, 5, 6, 10, 30, 0), h.GetDateTime(rowA, Target(p, "dt_basic_result")))
        efd.Tables("Station_Parameter").Rows.Add("Station_A", "1400", "1382")
        ' The expected 18 equals 1400 minus 1382, the two values added to Station_Parameter for
        ' Station_A.
        Assert.Equal(18.0F, h.GetReservoirBottom(rowA, Target(p, "dt_basic_result")))
        Assert.True(h.conditional_dt_basic_result_ph(rowA))
        ' A blank reading and the readings of the Inlet rows the handler adds give no result.
        Dim inlet As DataRow = efd.Tables("Hydrolab").Select("Station = 'Inlet'")(0)
        ' File b's reading leaves its tenth field blank, and the first check expects no turbidity
        ' result for that row.
        Assert.Equal({False, False, True}, {h.conditional_dt_basic_result_turbidity(data(1)), h.conditional_dt_basic_result_ph(inlet), h.conditional_dt_basic_result_temp(inlet)})
    End Sub

    <Fact>
    Public Sub Licor_RowsComeOutAsLocationRepDepthValue()
        Dim p As EddProcessor = Load("Licor", Nothing, MakeFile("l.txt",
            Join({"2012-06-12", "LAKE1 A", "1234.5", "3.2", "1.0", "", "", " 10:30:00"}, vbTab),
            Join({"2012-06-12", "LAKE1 A", "800.1", "3.1", "1.0", "", "", " 10:31:00"}, vbTab),
            Join({"2012-06-12", "LAKE2 B", "-1", "3.1", "1.0", "", "", " 10:40:00"}, vbTab)))
        Dim rows = p.Definition.Tables("Licor").Rows.Cast(Of DataRow)
        ' The station field is split at its space into lake and rep, and " A" keeps its space.
        ' Column four is expected to hold 0.1 and then 1 for the two LAKE1 readings, and the row
        ' with the -1 reading is expected to start with #.
        Assert.Equal({"2012-06-12|LAKE1| A|0.1|1234.5", "2012-06-12|LAKE1| A|1|800.1", "#2012-06-12|LAKE2| B|0.1|-1"},
                     rows.Select(Function(r) Join(r.ItemArray.Take(5).Select(Function(v) v.ToString).ToArray, "|")))
        Dim h As LicorHandler = p.Handler
        ' The leading space of the time field is expected not to stop date and time joining into
        ' 10:30 on 12 June.
        Assert.Equal(New Date(2012, 6, 12, 10, 30, 0), h.GetDateTime(rows(0), Target(p, "dt_basic_result")))
    End Sub

    <Fact>
    Public Sub Licor_RowWithoutRepStaysAsLoadedAndTimeWithoutLeadingSpaceParses()
        Dim p As EddProcessor = Load("Licor", Nothing, MakeFile("l2.txt",
            Join({"2012-06-13", "LAKE1", "5.5", "3.0", "1.0", "", "", "10:30:00"}, vbTab),
            Join({"2012-06-13", "LAKE2 B", "900.5", "3.0", "1.0", "", "", "11:00:00"}, vbTab)))
        Dim rows = p.Definition.Tables("Licor").Rows.Cast(Of DataRow)
        ' A station with no rep is left in the shape it was loaded in, while LAKE2 B is split as
        ' in the test above.
        Assert.Equal({"2012-06-13|LAKE1|5.5|3.0|1.0|", "2012-06-13|LAKE2| B|0.1|900.5|3.0"},
                     rows.Select(Function(r) Join(r.ItemArray.Take(6).Select(Function(v) v.ToString).ToArray, "|")))
        Dim h As LicorHandler = p.Handler
        Assert.Equal(New Date(2012, 6, 13, 11, 0, 0), h.GetDateTime(rows(1), Target(p, "dt_basic_result")))
    End Sub

    <Fact>
    Public Sub RUSS_FileLoadsWithLocCodeAndSiteAndOneElevationRow()
        ' Pads each value to the width at its position, so a line may hold fewer values than there
        ' are widths.
        Dim fixedLine = Function(values As String(), widths As Integer()) String.Concat(values.Select(Function(v, i) v.PadRight(widths(i))))
        Dim w As Integer() = {11, 9, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8}
        Dim p As EddProcessor = Load("RUSS", Nothing, MakeFile("r.dat", "Unit: RU01 Site: North Basin", "RUSS profiler", "Interval 15", "Fields: 22",
            fixedLine({"2012-06-05", "10:30:00", "0.5", "18.2", "7.9", "510", "8.0", "2.0", "3.0", "12.5", "1.0", "2.0"}, w),
            fixedLine({"2012-06-05", "10:45:00", "1.5", "17.9", "7.8", "512", "7.7", "2.2", "3.1", "12.5", "1.0", "", "4.0"}, w)))
        Dim efd = p.Definition
        Dim rows = efd.Tables("RUSS").Rows.Cast(Of DataRow)
        Assert.Equal(6, rows.Count(Function(r) r("LocCode").Equals("RU01") AndAlso r("Site").Equals("North Basin")))
        Assert.Equal({"RU01|2012-06-05"}, efd.Tables("Water_Surface_Elevation").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)))

        Dim h As RUSSHandler = p.Handler
        Dim last As DataRow = rows.Last
        Assert.Equal(New Date(2012, 6, 5, 10, 45, 0), h.GetDateTime(last, Target(p, "dt_basic_result")))
        ' The last line leaves its twelfth field blank and fills a thirteenth, and only tier 2 is
        ' expected to read as unpopulated.
        Assert.Equal({True, False, True}, {h.IsTier1Populated(last), h.IsTier2Populated(last), h.IsTier3Populated(last)})
        efd.Tables("Station_Parameter").Rows.Add("RU01", "1400", "1380")
        Assert.Equal(20.0F, h.GetReservoirBottom(last, Target(p, "dt_basic_result")))
    End Sub
End Class
