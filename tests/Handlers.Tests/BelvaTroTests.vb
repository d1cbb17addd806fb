Imports SyreRa.Common.Data

Public Class BelvaTroTests

    ''' <summary>
    ''' Returns the first row of the loaded table that matches a DataTable.Select filter; a filter
    ''' that matches nothing throws IndexOutOfRangeException, which fails the test.
    ''' </summary>
    Private Shared Function Row(p As EddProcessor, table As String, filter As String) As DataRow
        Return p.Definition.Tables(table).Select(filter)(0)
    End Function

    <Fact>
    Public Sub CsvFilesLoadWithUnknownLakeAndLongDepthFlagged()
        ' A fresh facility id gives the lake a code of its own, which keeps the LakeName filters
        ' below on this test's rows.
        Dim id As Integer = TestDatabase.Connection.NewId(Connection.Ids.Facility)
        Dim lake As String = "Lake" & id
        TestDatabase.Insert("dt_facility", "facility_id", id, "facility_code", lake)
        TestDatabase.Insert("dt_location", "facility_id", id, "sys_loc_code", "S1")
        ' The Lake table is loaded first. Its StartOfSummer of 12/15/2010 is expected back from
        ' GetStartOfSummer as "12-15": month and day, without the year.
        Dim p As EddProcessor = Load("BelvaTro", "Lake", MakeFile("lake.csv", "#LakeName,LakeDepth,LakeHeight,StartOfSummer", lake & ",30.5,,12/15/2010"))
        Dim files As New Dictionary(Of String, String()) From {
            {"Variable", {"#FieldName,VariableID,WhichTable,Units", "TP,TP,Sample,mg/L"}},
            {"Station", {"#LakeName,StationName,StationDepth", lake & ",S1,25"}},
            {"Profile", {"#LakeName,StationName,Date,Depth,DepthUnit,Temperature", lake & ",S1,06/12/2012,2.123456,m,18.1"}},
            {"Sample", {"#LakeName,StationName,Date,SampleID,DepthFrom,DepthTo,DepthUnit,TP", lake & ",S1,06/12/2012,A1,0,2,m,0.025"}},
            {"Event", {"#LakeName,StationName,Date,Isothermal,SecchiDepth,EpiThermo,ThermoHypo,WSE", lake & ",S1,06/12/2012,N,3.2,5,8,1382.5", "Nowhere,S9,06/12/2012,Y,2.5"}}}
        For Each f In files
            ' Each further table is opened on the same processor under its own table name, so the
            ' Event, Profile and Sample rows are checked against the lake and variable already
            ' loaded.
            Assert.True(p.OpenFiles(f.Key, MakeFile(f.Key & ".csv", f.Value)))
        Next

        Dim known As DataRow = Row(p, "Event", "LakeName = '" & lake & "'")
        Assert.Equal("", p.RowErrors(known))
        ' The second Event row names a lake that has no dt_facility row, so only that row is
        ' expected to carry the facility error.
        Assert.Contains("LakeName: Error: Lake (Facility) does not exist", p.RowErrors(Row(p, "Event", "LakeName = 'Nowhere'")))
        Dim profile As DataRow = Row(p, "Profile", "LakeName = '" & lake & "'")
        ' The six-decimal profile depth 2.123456 is expected to draw a truncation warning rather
        ' than an error.
        Assert.Contains("Depth: Warning: Result value will be truncated", p.RowErrors(profile))

        Dim h As BelvaTroHandler = p.Handler
        Dim pkg As DataSet = p.Definition.package
        Assert.Equal("12-15", h.GetStartOfSummer(Row(p, "Lake", "LakeName = '" & lake & "'")))
        Assert.Equal(id.ToString, h.GetFacilityId(known, pkg.Tables("dt_location").NewRow))
        Assert.Equal(5, h.GetStdAnalyteMap(Row(p, "Variable", "FieldName = 'TP'")))
        Dim sample As DataRow = Row(p, "Sample", "LakeName = '" & lake & "'")
        Dim result As DataRow = pkg.Tables("dt_basic_result").NewRow
        Assert.True(h.Has_TP(sample))
        ' GetCasRnAndUnit is expected to return the variable id and to write the Units of the
        ' matching Variable row, mg/L, into the new result row.
        Assert.Equal({"TP", "mg/L"}, {h.GetCasRnAndUnit(sample, result), result("result_unit")})
        Dim param As DataRow = pkg.Tables("dt_location_parameter").NewRow
        Assert.True(h.Has_UserVarEA(known))
        Assert.Equal({"WSE", "m"}, {h.GetParamCodeAndUnit(known, param), param("param_unit")})
    End Sub

    <Fact>
    Public Sub FormatWithoutCommentIndicatorsLoadsWithHashRowsAsComments()
        Dim id As Integer = TestDatabase.Connection.NewId(Connection.Ids.Facility)
        Dim lake As String = "Lake" & id
        TestDatabase.Insert("dt_facility", "facility_id", id, "facility_code", lake)
        TestDatabase.Insert("dt_location", "facility_id", id, "sys_loc_code", "S1")
        Dim p As New EddProcessor(TestDatabase.Connection)
        p.SelectFormat("BelvaTro")
        ' A format that defines no comment indicators has none (Nothing).
        p.Definition.CommentIndicator = Nothing

        ' The header line starts with # even though no comment indicator is set, and the data row
        ' after it must still load without row errors.
        Assert.True(p.OpenFiles("Event", MakeFile("nomarks.csv", "#LakeName,StationName,Date,Isothermal", lake & ",S1,06/12/2012,N")))
        Assert.Equal("", p.RowErrors(Row(p, "Event", "LakeName = '" & lake & "'")))
    End Sub
End Class
