' Loads Hydrolab CSV exports into an EDD format definition and derives summary rows from each
' file's header. Open loads the files chosen in the dialog that SetupOpenFileDialog configured and
' stored, one by one, into the Hydrolab table. While a file loads, a RowChanged handler turns the
' first six lines into comments and parses reservoir, station, date, time, surface elevation,
' Secchi depth and inlet temperature into shared fields. After each file, Open reads those fields
' to add a Water_Surface_Elevation row, a Secchi_Depth row and an inlet row. The public functions
' take a loaded row and return a date, an elevation difference or whether a measurement column has
' a value.
Imports SyreRa.EDP.IO
Imports SyreRa.EDP
Imports System.Globalization

Public Class HydrolabHandler
    Inherits SyreRa.EDP.EddCustomHandler

    ''' <summary>
    ''' Counts the header lines seen in the current file; HandleCommentRows treats only the first
    ''' six added rows as header.
    ''' </summary>
    Private _HeaderRows As Integer
    ''' <summary>
    ''' These header values are set by HandleCommentRows while a file loads and read by Open once
    ''' that file has loaded, so they always hold the most recent file's header.
    ''' </summary>
    Dim Station, Reservoir As String
    Dim stationDate, stationTime As String
    Dim surfElevation, secchiDepth, inletTemp, inletDepth As String
    ''' <summary>
    ''' Set once the sixth header line is parsed and cleared by a "recovery finished" line; while
    ''' set, each data row gets the station and reservoir.
    ''' </summary>
    Dim AddStation As Boolean = False
    Private _OpenDialog As Object

    Public Overrides Sub SetupOpenFileDialog(ByVal dialog As Object, ByVal FormatName As String)
        Select Case FormatName
            Case "Hydrolab"
                dialog.title = "Select Hydrolab .csv Files"
                dialog.Filter = "Hydrolab Files (*.csv)|*.csv|" & dialog.Filter
                dialog.Multiselect = True
            Case Else
                dialog.title = "Select Data File"
                dialog.Filter = "All Files (*.*)|*.*"
                dialog.Multiselect = False
        End Select

        ' Open reads FileNames from this stored dialog and then disposes it, so this must run
        ' again before each Open.
        Me._OpenDialog = dialog
    End Sub

    Public Overrides Function Open(ByVal filename As String, ByRef Efd As SyreRa.EDP.EddFormatDefinition, Optional ByVal ActiveTable As String = "") As Boolean
        _HeaderRows = 0
        Efd.LoadMode = EddFormatDefinition.EddLoadModes.Replace

        ' The filename argument is not used; the file list comes from the stored dialog, loaded in
        ' reverse of the order it returns.
        Dim files As String() = Me._OpenDialog.FileNames
        Array.Reverse(files)

        ' initialize tables.
        CType(Efd.Tables("Hydrolab"), EddTable).InitializeLoad()
        CType(Efd.Tables("Water_Surface_Elevation"), EddTable).InitializeLoad()
        CType(Efd.Tables("Secchi_Depth"), EddTable).InitializeLoad()

        For Each file As String In files
            Me._HeaderRows = 0

            ' Removing before adding keeps exactly one subscription even if AddDataHandlers
            ' already attached the handler.
            RemoveHandler Efd.Tables("Hydrolab").RowChanged, AddressOf HandleCommentRows
            AddHandler Efd.Tables("Hydrolab").RowChanged, AddressOf HandleCommentRows
            ' load values in the Hydrolab text file
            If Not TextFile.LoadFile(file, Efd.Tables("Hydrolab"), ","c, """"c) Then
                Me._OpenDialog.Dispose()
                Me._OpenDialog = Nothing
                Return False
            End If

            'Browse values from here if needed for target table DataRows
            Try
                ' Any exception while building these rows is discarded and the loop moves on, so
                ' rows added before the failure stay in their tables.
                Dim wseRow As DataRow = Efd.Tables("Water_Surface_Elevation").NewRow
                wseRow("Station") = Me.Station
                wseRow("Start_Date") = stationDateTime(Efd, "dt_measure_datum", "start_date")
                wseRow("Reference_Elevation") = Me.surfElevation
                Efd.Tables("Water_Surface_Elevation").Rows.Add(wseRow)

                Dim secchiRow As DataRow = Efd.Tables("Secchi_Depth").NewRow
                secchiRow("Station") = Me.Station
                secchiRow("Observation_Date") = stationDateTime(Efd, "dt_location_parameter", "measurement_date")
                secchiRow("Secchi_Depth") = Me.secchiDepth
                Efd.Tables("Secchi_Depth").Rows.Add(secchiRow)

                Dim hrow As DataRow = Efd.Tables("Hydrolab").NewRow
                hrow("Station") = "Inlet"
                hrow("Reservoir") = Me.Reservoir
                hrow("Temp") = Me.inletTemp
                hrow("Dep100") = Me.inletDepth
                hrow("Date") = Me.stationDate
                hrow("Time") = Me.stationTime
                Efd.Tables("Hydrolab").Rows.Add(hrow)

            Catch ex As Exception

            End Try
        Next

        ' finalize table processing
        CType(Efd.Tables("Water_Surface_Elevation"), EddTable).FinalizeLoad()
        Efd.Tables("Water_Surface_Elevation").DefaultView.Sort = "Station,Start_Date"
        CType(Efd.Tables("Secchi_Depth"), EddTable).FinalizeLoad()


        'All used, dispose.
        Me._OpenDialog.Dispose()
        Me._OpenDialog = Nothing

        Return True

    End Function


    Private Function stationDateTime(ByVal efd As EddFormatDefinition, ByVal tbl As String, ByVal fld As String) As Date
        If (efd.package.Tables(tbl).Columns(fld).ExtendedProperties.Contains("SMALLDATETIME")) Then
            ' With SMALLDATETIME, only the first four time digits are kept, so a time of "143005"
            ' becomes "1430" and the seconds are dropped.
            Return Date.ParseExact(Me.stationDate & stationTime.Substring(0, 4), "MMddyyHHmm", CultureInfo.CurrentCulture.DateTimeFormat)
        Else
            Return Date.ParseExact(Me.stationDate & stationTime, "MMddyyHHmmss", CultureInfo.CurrentCulture.DateTimeFormat)
        End If

    End Function

    Public Overrides Sub AddDataHandlers(ByRef Efd As EddFormatDefinition)
        AddHandler Efd.Tables("Hydrolab").RowChanged, AddressOf HandleCommentRows
    End Sub

    Private Sub HandleCommentRows(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        If e.Action = DataRowAction.Add Then
            Dim colonIndex, slashIndex, firstSlash, lastSlash As Integer
            If e.Action = DataRowAction.Add AndAlso _HeaderRows < 6 Then
                ' Rows that already start with "#" are not counted toward the six header lines,
                ' but their errors are still cleared.
                If Not e.Row(0).ToString().StartsWith("#") Then
                    e.Row(0) = String.Format("#{0}", e.Row(0))
                    Me._HeaderRows += 1
                    If _HeaderRows = 1 Then
                        colonIndex = e.Row(0).IndexOf(":")
                        slashIndex = e.Row(0).IndexOf("/")
                        ' Indexes are taken after the "#" prefix is added. For "#Name:
                        ' Lake_Skinner/Dam" the colon is at 5 and the slash at 19, so Substring(7,
                        ' 12) gives "Lake_Skinner" and Station is "Dam".
                        Reservoir = e.Row(0).ToString().Substring(colonIndex + 2, slashIndex - (colonIndex + 2)).Trim
                        Station = e.Row(0).ToString().Substring(slashIndex + 1).Trim
                        inletDepth = GetInletDefaultDepth(Reservoir)
                    End If

                    If _HeaderRows = 6 Then
                        'Gets the indexes of the first and the last slash in row 6
                        firstSlash = e.Row(0).IndexOf("/")
                        lastSlash = e.Row(0).LastIndexOf("/")
                        ' The sixth line is read at fixed positions in the prefixed text: six date
                        ' digits in MMddyy form at 15, six time digits in HHmmss form at 22, then
                        ' elevation/secchi/temperature starting at 31 and split at the first and
                        ' last slash.
                        stationDate = e.Row(0).ToString().Substring(15, 6)
                        stationTime = e.Row(0).ToString().Substring(22, 6)

                        Me.surfElevation = e.Row(0).Substring(31, firstSlash - 31)
                        Me.secchiDepth = e.Row(0).Substring(firstSlash + 1, lastSlash - (firstSlash + 1))
                        Me.inletTemp = e.Row(0).Substring(lastSlash + 1)
                        AddStation = True
                    End If

                End If
                e.Row.ClearErrors()
            ElseIf e.Row(0).ToString().ToLower().StartsWith("recovery finished") Then
                e.Row(0) = String.Format("#{0}", e.Row(0))
                e.Row.ClearErrors()
                AddStation = False
            ElseIf AddStation Then
                ' Columns 16 and 17 are filled by position, so the column order of the Hydrolab
                ' table must place station and reservoir there.
                e.Row(16) = Station
                e.Row(17) = Reservoir

            End If
        End If
    End Sub


    Public Function GetDateTime(ByVal eddRow As DataRow, ByVal targetRow As DataRow) As Date
        Dim ret As Date
        Try
            ' Same format choice as stationDateTime, keyed on the target row's result_date column.
            ' If parsing fails, the default Date value is returned.
            If targetRow.Table.Columns("result_date").ExtendedProperties.Contains("SMALLDATETIME") Then
                ret = Date.ParseExact(eddRow("Date") & eddRow("Time").ToString().Substring(0, 4), "MMddyyHHmm", Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
            Else
                ret = Date.ParseExact(eddRow("Date") & eddRow("Time"), "MMddyyHHmmss", Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
            End If

        Catch ex As Exception

        End Try
        Return ret
    End Function

    Public Function GetReservoirBottom(ByVal eddRow As DataRow, ByVal targetRow As DataRow) As Object
        ' Single quotes in the station are doubled so the name stays one literal in the Select
        ' filter.
        Dim lFilter As String = String.Format("{0}='{1}'", "Station", eddRow("Station").ToString().Replace("'", "''"))
        Dim items() As DataRow = eddRow.Table.DataSet.Tables("Station_Parameter").Select(lFilter)
        ' A station with no row in Station_Parameter gives no value.
        If items.Length = 0 OrElse items(0)("Maximum_Surface_Elevation") Is DBNull.Value OrElse items(0)("Reservoir_Bottom") Is DBNull.Value Then
            Return DBNull.Value
        End If
        ' Only the first matching Station_Parameter row is used. For an elevation of 1500 and a
        ' bottom of 1400 the result is 100.
        Dim elev, bot As Single
        elev = items(0)("Maximum_Surface_Elevation")
        bot = items(0)("Reservoir_Bottom")

        Return elev - bot
    End Function

    Private Function GetInletDefaultDepth(ByVal reservoir As String) As String
        ' The match ignores case. Any reservoir without a listed depth gets an empty string, which
        ' Open then writes to Dep100 of the inlet row.
        Select Case reservoir.ToLower
            Case "lake_skinner"
                Return "0.5"
        End Select

        Return ""
    End Function

    ''' <summary>
    ''' Each conditional function returns True only when its measurement column's value has a
    ''' nonzero length, so rows with an empty Temp give False.
    ''' </summary>
    Public Function conditional_dt_basic_result_temp(ByVal eddRow As DataRow) As Boolean
        If eddRow("Temp").length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function conditional_dt_basic_result_turbidity(ByVal eddRow As DataRow) As Boolean
        If eddRow("Turbidity").length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function conditional_dt_basic_result_ldo(ByVal eddRow As DataRow) As Boolean
        If eddRow("LDO").length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Function conditional_dt_basic_result_ph(ByVal eddRow As DataRow) As Boolean
        If eddRow("pH").length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Function conditional_dt_basic_result_spcond(ByVal eddRow As DataRow) As Boolean
        If eddRow("SpCond").length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Same test for the DO_PER column.
    ''' </summary>
    Public Function conditional_dt_basic_result_do_per(ByVal eddRow As DataRow) As Boolean
        If eddRow("DO_PER").length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
