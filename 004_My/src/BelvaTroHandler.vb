' Validates lake and station monitoring data as cells change, and supplies the lookup functions
' that a format definition calls while building database rows. AddDataHandlers must run first: it
' binds the reference tables and the connection, creates the mutex behind canFire, and hooks
' CustomColumnCheck to the Station, Event, Profile and Sample tables. Open then clears the
' user-variable maps, enables the checks and loads the file, so rows arriving during the load
' already pass through Check_Result, Check_Lake, Check_Station and Check_Variable. For .mdb
' sources, Open first rewrites the database so each table carries lake and station names. Each
' Has_ method records its column in fieldName, which GetCasRnValue, GetCasRnAndUnit and
' GetParamCodeAndUnit then read.
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Text

Imports System.ComponentModel.Design.Serialization
Imports System.Globalization
Imports System.Data.SqlTypes
Imports System.IO
Imports System.IO.Compression
Imports System.Data.OleDb
Imports System.Threading

Imports SyreRa.EDP
Imports SyreRa.Common
Imports SyreRa.Common.Collections
Imports SyreRa.Common.Data

''' <summary>
''' Uses the base handler's error bookkeeping (AddError, RemoveError, _Err) and overrides its open,
''' error-message, error-property and grid hooks. The lake and station caches are never cleared, so
''' they persist across successive Open calls on the same instance.
''' </summary>
Public Class BelvaTroHandler
    Inherits EddCustomHandler
    ' Support low-fidelity, high-plurality BelvaTro EDD format
    'v--- HEADER BEGINNING ---------------------------------------------------------v

    Private depth As Double = 0
    Private _OpenDialog As Object
    ''' <summary>
    ''' Taken from the package; GetFacilityId uses it to draw new facility ids.
    ''' </summary>
    Private cn As Connection
    ''' <summary>
    ''' Analyte reference rows matched by user_var or cas_rn; GetCasRnAndUnit takes the CAS number
    ''' and standard unit from here.
    ''' </summary>
    Private rt_analyte_detail As DataTable
    ''' <summary>
    ''' Location parameter reference rows matched by user_var or param_code; GetParamCodeAndUnit
    ''' takes the code and standard unit from here.
    ''' </summary>
    Private rt_location_param_type As DataTable

    ''' <summary>
    ''' Only names found in dt_facility are added, never names found only in the Lake sheet, and
    ''' Check_Station searches database locations only for lakes present here.
    ''' </summary>
    Private _lakeCache As Dictionary(Of String, String) = New Dictionary(Of String, String)       ' cached lake facility_code --> facility_id
    ''' <summary>
    ''' Keys are built with single quotes already doubled: lake O'Hara with station Deep gives the
    ''' key O''Hara:Deep. Check_Station builds its lookup key the same way, so adds and lookups
    ''' agree.
    ''' </summary>
    Private _stationCache As Dictionary(Of String, String) = New Dictionary(Of String, String)    ' cached lakename:stationname --> facility_id
    ''' <summary>
    ''' Both maps are created and cleared by InitUserVars and are Nothing until it runs. They are
    ''' safe to read only after Open, which is also when canFire first lets the checks through.
    ''' </summary>
    Private _userVarEvent As Dictionary(Of String, String)             ' cached user_var for Event table
    Private _userVarResult As Dictionary(Of String, String)            ' cached user_var for Result table

    Private _EFD As EddFormatDefinition
    ''' <summary>
    ''' Records which loader branch Open took for spreadsheet and Access files; other extensions
    ''' leave the previous value in place.
    ''' </summary>
    Private FileType As FileTypes = FileTypes.Xls

    'Screens reference this var to check if it holds data
    Public fieldName As String = String.Empty

    ''' <summary>
    ''' Gate for CustomColumnCheck. It stays False until Open, so ColumnChanged events raised while
    ''' tables are set up or filled by other code run no checks.
    ''' </summary>
    Private _canFire As Boolean
    ''' <summary>
    ''' A named mutex is shared by name across the system, so every handler instance using this name
    ''' serialises access to its flag through one lock.
    ''' </summary>
    Private _canFireMutex As Mutex

    ''' <summary>
    ''' Maximum number of characters kept by trimValue. It also sizes the date-format array in
    ''' GetStartOfSummer, whose upper bound of 13 gives fourteen slots.
    ''' </summary>
    Private Const maxWidth As Integer = 14
    ''' <summary>
    ''' Number of decimal digits kept after any leading zeros of the decimal part.
    ''' </summary>
    Private Const numSigFigs As Integer = 4

    ''' <summary>
    ''' Both accessors wait on the named mutex. AddDataHandlers must have created the mutex before
    ''' either accessor is used, because until then the reference is Nothing.
    ''' </summary>
    Public Property canFire() As Boolean
        Get
            _canFireMutex.WaitOne()
            Dim b As Boolean = _canFire
            _canFireMutex.ReleaseMutex()
            Return b
        End Get
        Set(ByVal Value As Boolean)
            _canFireMutex.WaitOne()
            _canFire = Value
            _canFireMutex.ReleaseMutex()
        End Set
    End Property

    ' 20101019   Added override functionality
    Public Overrides Sub AddDataHandlers(ByRef Efd As EddFormatDefinition)
        ' Called before Open. In Edit security mode, the facility and location reference tables
        ' are emptied and refilled from the database, so the lake and station checks compare
        ' against current rows.
        _EFD = Efd
        rt_analyte_detail = Efd.package.Tables("rt_analyte_detail")
        rt_location_param_type = Efd.package.Tables("rt_location_param_type")

        cn = Efd.package.Connection
        ' The refresh needs a live connection in Edit mode; otherwise both tables keep whatever
        ' rows the package already held.
        If Efd.package.Connection IsNot Nothing AndAlso Efd.package.Connection.SecurityMode = Connection.SecurityModes.Edit Then
            If Efd.package.Tables.Contains("dt_facility") Then
                Efd.package.Tables("dt_facility").Clear()
                Efd.package.Connection.Fill(Efd.package, "dt_facility", Connection.FillModes.Reference)
            End If
            If Efd.package.Tables.Contains("dt_location") Then
                Efd.package.Tables("dt_location").Clear()
                Efd.package.Connection.Fill(Efd.package, "dt_location", Connection.FillModes.Reference)
            End If
        End If

        ' Set through the field rather than the property, because the mutex that the property
        ' waits on is only created on the next line.
        _canFire = False
        _canFireMutex = New Mutex(False, "BelvaTro_Format_UI")

        ' The Lake and Variable sheets are not hooked; they act only as lookup sources for the
        ' checks raised by these four tables.
        AddHandler _EFD.Tables("Station").ColumnChanged, New DataColumnChangeEventHandler(AddressOf CustomColumnCheck)
        AddHandler _EFD.Tables("Event").ColumnChanged, New DataColumnChangeEventHandler(AddressOf CustomColumnCheck)
        AddHandler _EFD.Tables("Profile").ColumnChanged, New DataColumnChangeEventHandler(AddressOf CustomColumnCheck)
        AddHandler _EFD.Tables("Sample").ColumnChanged, New DataColumnChangeEventHandler(AddressOf CustomColumnCheck)
    End Sub

    ' 20101019   Added additional error messages
    Public Overrides Function ErrorMessage(ByVal err As EddErrors) As String
        ' Maps offsets 1 to 5 above CUSTOM_ERROR_START to text. Offset 2 is worded as a warning,
        ' and any other code falls back to the base class text.
        Select Case err
            Case EddErrors.CUSTOM_ERROR_START + 1
                Return "Error: StationDepth cannot be greater than LakeDepth."
            Case EddErrors.CUSTOM_ERROR_START + 2
                Return "Warning: Result value will be truncated to (4) significant figures after the decimal."
            Case EddErrors.CUSTOM_ERROR_START + 3
                Return "Error: Variable does not exist within Variable section or database reference values."
            Case EddErrors.CUSTOM_ERROR_START + 4
                Return "Error: Lake (Facility) does not exist within Lake section or database reference values."
            Case EddErrors.CUSTOM_ERROR_START + 5
                Return "Error: Station (Location) does not exist within Station section or database reference values."
            Case Else
                Return MyBase.ErrorMessage(err)
        End Select
    End Function

    ' suppresses the required-field errors in bulk input files
    Public Overrides Property Err() As EddError
        Get
            ' Reading returns the base property, while every error object assigned through the
            ' setter has IS_REQUIRED suppressed before use.
            Return MyBase.Err
        End Get
        Set(ByVal Value As EddError)
            _Err = Value
            _Err.SetStatus(EddErrors.IS_REQUIRED, EddError.ErrorStatus.Suppress)
        End Set
    End Property

    ' various Custom Column Checks

    ' 20101111   Encapsulate all custom column checking logic into a single routine.
    '            - format agnostic
    Private Sub CustomColumnCheck(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        ' Runs on every ColumnChanged event of the four hooked tables. The table name picks the
        ' Station path or the shared result path.
        If Not canFire Then Exit Sub ' don't fire before Open method

        Dim table As String = e.Column.Table.TableName ' current table
        Select Case table
            Case "Station"
                Check_Station(sender, e)
            Case "Event", "Profile", "Sample"
                Check_Result(sender, e)
            Case Else
                ' take no action
        End Select
    End Sub

    ' the Check_Station method is format specific as it relies on result passed in from CustomColumnCheck
    Private Sub Check_Station(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)

        ' On the Station sheet only LakeName edits are checked; StationName edits on this sheet
        ' trigger no check.
        If e.Column.ColumnName.ToLower.Equals("lakename") Then ' check lake does not exist
            Check_Lake(e)
        End If
    End Sub

    ' the Check_Result method is format specific as it relies on result passed in from CustomColumnCheck

    ' 20101115   Cleaned up code - removed method ASCII column
    ' 20101111   Encapsulate all Result common logic into a single routine.
    '            - format agnostic
    '            - Combined into a single routine to handle Profile, Sample
    '              and Event tables
    '            - Moved the logic to verify Lake and Station from Check_Lake
    '              and Check_Station into this routine
    '            - Fixed defect 1806
    '            - Renamed from Result_Custom_Column_Checks
    ' 20101019   Added minor clean-up for variable syntax and case comparison
    Private Sub Check_Result(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        ' check result columns:
        '   comments
        '   user defined variables
        '   lake and station names
        '   significant digits of depth values
        '   variables

        ' look for the user variables first since we need to lookup their mapped value
        ' in later checks
        Dim ColName As String = e.Column.ColumnName     ' current column (logic is based upon this column)
        Dim ColLower As String = ColName.ToLower        ' current column lowercase
        ' A comment row can carry, in a UserVar column, the label the user gives that column. The
        ' label is stripped of comment indicators and stored, so later data cells in that column
        ' are validated under it. For example, '# Chl-b' in UserVarPA of a Profile comment row
        ' maps UserVarPA to 'Chl-b'. Replace removes each indicator wherever it appears in the
        ' text, not only at the start.
        If ColLower.StartsWith("uservar") Then
            Dim Row As DataRow = e.Row
            Dim Table As DataTable = Row.Table
            Dim TableName As String = Table.TableName
            If Me.IsCommentRow(Row) Then                                        ' check for Comment
                Dim Comment As String = Row(ColName).ToString
                Dim CommentIndicator As String() = _EFD.CommentIndicator
                ' With no indicators defined, '#' is assumed, which matches the default used by
                ' IsCommentRow.
                If CommentIndicator Is Nothing Then
                    Comment = Comment.Replace("#", String.Empty)
                Else
                    For Each value As String In CommentIndicator
                        Comment = Comment.Replace(value, String.Empty)
                    Next
                End If
                Comment = Comment.Trim
                ' If stripping leaves an empty label, an existing mapping for the column is kept
                ' and only a missing one is created; see PutUserVar.
                PutUserVar(ColName, Comment, TableName)
            End If
        End If

        Select Case ColLower
            Case "errors", "line"
                ' do not perform any checks in these columns
                Return
            ' Check_Lake must run first, because a lake found in dt_facility is cached there and
            ' Check_Station searches database locations only for cached lakes. Changing the lake
            ' also revalidates the station.
            Case "lakename"                                     ' verify lake exists
                Check_Lake(e)
                Check_Station(e)
            Case "stationname"
                Check_Station(e)
            Case "date", "isothermal", "depthunit", "include", "sampleid"
                ' no additional processing at this time
                Return
            ' Depth and height columns only receive the significant-figure warning; they are never
            ' looked up as variables.
            Case "depth", "depthfrom", "depthto", "lakeheight", _
                 "lakedepth", "stationdepth", "secchidepth", _
                 "epithermo", "thermohypo"
                Result_Warning(ColName, e)    ' check significant digits
            ' Every column not listed above is treated as a variable, including the UserVar
            ' columns recorded earlier in this method and fixed measurement columns such as TP or
            ' pH.
            Case Else
                ' column contains lab result data
                Check_Variable(ColName, e)
        End Select
    End Sub

    ' Result_Warning - implements warning (not error status) for results having
    '                  more than 4 significant digits

    Private Sub Result_Warning(ByVal colName As String, ByVal e As DataColumnChangeEventArgs)
        ' Adds or clears the warning at offset 2, depending on whether trimming to significant
        ' figures would change the text; the cell value itself is never altered. A null cell
        ' clears the warning. For example, 3.000123456 trims to 3.0001234 and is flagged, while
        ' 12.5 is unchanged and any warning is removed.
        Dim Row As DataRow = e.Row
        Dim badResult As Boolean = False
        ' check for significant digits in result
        If Not Row.IsNull(colName) Then
            Dim origValue As String = Row(colName).ToString
            ' CStr is needed because trimToSigFigs is declared without a return type and so
            ' returns Object.
            Dim newValue As String = CStr(trimToSigFigs(origValue))
            If Not origValue.Equals(newValue) Then badResult = True
        End If

        If badResult Then
            AddError(e.Row, e.Row.Table.Columns(colName), EddErrors.CUSTOM_ERROR_START + 2)
        Else
            RemoveError(e.Row, e.Row.Table.Columns(colName), EddErrors.CUSTOM_ERROR_START + 2)
        End If
        Row = Nothing
    End Sub

    ' Has_Result - determines if column contains a result value
    '
    ' 20101203   Fixed to allow whitespace

    Private Function Has_Result(ByRef p_eddRow As DataRow, ByVal p_eddCol As String) As Boolean
        ' Returns True when the cell is non-null and its text is non-empty, so whitespace-only
        ' text counts as a result. An exception while converting the value gives False.
        If p_eddRow.IsNull(p_eddCol) Then
            Return False
        End If
        Dim R As Boolean
        Try
            R = Not String.IsNullOrEmpty(p_eddRow(p_eddCol).ToString)
        Catch ex As Exception
            R = False
        End Try
        Return R
    End Function

    Public Function GetStartOfSummer(ByVal eddRow As DataRow)
        ' Returns the month and day of StartOfSummer as MM-dd text, dropping the year. Empty, null
        ' or unparsable input gives DBNull. Formats are tried with the current thread culture,
        ' starting with its short and long date patterns, so under en-US '6/21/2010' gives
        ' '06-21'.
        If eddRow.IsNull("StartOfSummer") OrElse String.IsNullOrEmpty(eddRow("StartOfSummer").ToString) Then
            Return DBNull.Value
        End If
        Try
            ' The bound maxWidth - 1 is 13, which gives exactly the fourteen slots filled below.
            Dim dateFormats(maxWidth - 1) As String
            dateFormats(0) = "d"
            dateFormats(1) = "D"
            dateFormats(2) = "MM/dd/yyyy"
            dateFormats(3) = "MM/dd/yy"
            dateFormats(4) = "M/d/yyyy"
            dateFormats(5) = "M/d/yy"
            dateFormats(6) = "dd/MM/yyyy"
            dateFormats(7) = "dd/MM/yy"
            dateFormats(8) = "d/M/yyyy"
            dateFormats(9) = "d/M/yy"
            dateFormats(10) = "dd-MMM-yyyy"
            dateFormats(11) = "dd-MMM-yy"
            dateFormats(12) = "yyyyMMdd"
            dateFormats(13) = "yyyyMMdd HH:mm:ss"

            Dim startOfSummer As Date = Date.ParseExact(eddRow("StartOfSummer").ToString, dateFormats, Thread.CurrentThread.CurrentCulture, System.Globalization.DateTimeStyles.None)
            Return String.Format("{0:00}-{1:00}", startOfSummer.Month, startOfSummer.Day)
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function

    ' Isothermal - Map different abbreviations used for true / false to 'Y' / 'N'
    '
    ' 2010.11.01   - Cleaned up code
    Public Function Isothermal(ByVal eddRow As DataRow)
        ' Null yields Nothing and leaves the target empty, while any unrecognised text, including
        ' an empty string, yields 'N'. Matching ignores case, and '-1' is accepted as true.
        If eddRow.IsNull("Isothermal") Then
            Return Nothing
        End If

        Select Case eddRow("Isothermal").ToString.ToUpper
            Case "FALSE", "F", "N", "0"
                Return "N"
            Case "TRUE", "T", "Y", "-1"
                Return "Y"
            Case Else
                Return "N"
        End Select
    End Function

    ' Put/GetUserVar are in support of allowing user defined variables
    '
    ' 20101019   Added minor clean-up for variable syntax and case comparison

    Public Sub InitUserVars()
        ' Called by Open before loading, so that labels recorded from a previously opened file
        ' cannot apply to the new one.
        If _userVarEvent Is Nothing Then
            _userVarEvent = New Dictionary(Of String, String)
        Else
            _userVarEvent.Clear()
        End If
        If _userVarResult Is Nothing Then
            _userVarResult = New Dictionary(Of String, String)
        Else
            _userVarResult.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Event columns use one map, and Profile and Sample columns share the other, keyed by column
    ''' name; any other table name is ignored. An empty label maps the column to itself only when no
    ''' mapping exists yet, while a non-empty label always replaces the old one. For example, after
    ''' 'Wind' is stored for UserVarEA, a later empty label leaves 'Wind' in place.
    ''' </summary>
    Public Sub PutUserVar(ByVal eddColumnName As String, ByVal userColumnName As String, ByVal eddTableName As String)
        Dim enforceUserColumnName As Boolean

        If String.IsNullOrEmpty(userColumnName) Then
            userColumnName = eddColumnName
            enforceUserColumnName = False
        Else
            enforceUserColumnName = True
        End If

        Select Case eddTableName.ToLower
            Case "event"
                If _userVarEvent.ContainsKey(eddColumnName) Then
                    If enforceUserColumnName Then
                        _userVarEvent.Remove(eddColumnName)
                        _userVarEvent.Add(eddColumnName, userColumnName)
                    End If
                Else
                    _userVarEvent.Add(eddColumnName, userColumnName)
                End If
            Case "profile", "sample"
                If _userVarResult.ContainsKey(eddColumnName) Then
                    If enforceUserColumnName Then
                        _userVarResult.Remove(eddColumnName)
                        _userVarResult.Add(eddColumnName, userColumnName)
                    End If
                Else
                    _userVarResult.Add(eddColumnName, userColumnName)
                End If
            Case Else ' TABLE_NOT_DEFINED
        End Select
    End Sub

    Public Function GetUserVar(ByVal eddColumnName As String, ByRef eddTable As DataTable) As String
        ' Falls back to the column name itself, so an unmapped UserVar column, or a fixed column
        ' such as TP, is looked up under its own name.
        Select Case eddTable.TableName.ToLower
            Case "event"
                If _userVarEvent.ContainsKey(eddColumnName) Then
                    Return _userVarEvent(eddColumnName)
                End If
            Case "profile", "sample"
                If _userVarResult.ContainsKey(eddColumnName) Then
                    Return _userVarResult(eddColumnName)
                End If
            Case Else ' TABLE_NOT_DEFINED
        End Select
        Return eddColumnName
    End Function

    Public Function Has_UserVarEA(ByVal eddRow As System.Data.DataRow) As Boolean
        ' This and every Has_ method below store their column name in fieldName before testing the
        ' row. A mapping function called next for the same row (GetCasRnValue, GetCasRnAndUnit or
        ' GetParamCodeAndUnit) therefore reads that column, and any other Has_ call in between
        ' redirects it.
        fieldName = "UserVarEA"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEB(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEB"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEC(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEC"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarED(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarED"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEE(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEE"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEF(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEF"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEG(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEG"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEH(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEH"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEI(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEI"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarEJ(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarEJ"
        Return Has_Result(eddRow, fieldName)
    End Function

    ' trimToSigFigs accepts string or datarow objects
    Private Function trimValue(ByVal p_val As String, Optional ByVal p_len As Integer = maxWidth) As String
        'Trims the value to a specific width
        If p_val.Length > p_len Then
            ' Cuts the value to p_len characters without rounding; with the default of 14, a
            ' 20-character value keeps only its first 14 characters.
            Return p_val.Substring(0, p_len)
        Else
            Return p_val
        End If
    End Function

    Private Function trimToSigFigs(ByRef p_row As System.Data.DataRow, ByVal p_col As String)
        ' Reads the cell as text; any failure, such as a missing column, returns an empty string.
        Try
            Return trimToSigFigs(p_row(p_col).ToString)
        Catch
            Return String.Empty
        End Try
    End Function

    Private Function trimToSigFigs(ByRef p_val As String)
        ' Counts the leading zeros of the decimal part, allows up to four more decimal digits
        ' after them, and cuts the string there when that length is under maxWidth. Digits are
        ' dropped, not rounded. For 3.000123456 there are three leading zeros and four digits, so
        ' the length is 1+1+3+4 = 9 and the result is 3.0001234. A value without exactly one dot,
        ' or whose cut length reaches 14, is only cut to 14 characters.
        Dim parts() As String = p_val.Split(New Char() {"."c})
        If parts.Length = 2 Then
            Dim decPart As String = parts(1)
            Dim dlen As Integer = decPart.Length
            Dim wLeadZeros As Integer = 0
            Dim ix As Integer
            ' A decimal part made only of zeros gives wLeadZeros equal to its length and leaves no
            ' further digits, so 5.000 keeps all five characters.
            For ix = 0 To dlen - 1
                If decPart(ix) <> "0"c Then Exit For
                wLeadZeros = wLeadZeros + 1
            Next
            Dim posSigFigs As Integer = 0
            ' Stops early when the decimal part runs out, so 12.5 keeps its single digit: fullLen
            ' is 2+1+0+1 = 4, the whole string.
            For ix = 0 To numSigFigs - 1
                If wLeadZeros + ix >= dlen Then Exit For
                posSigFigs = posSigFigs + 1
            Next
            Dim intPart As String = parts(0)
            Dim intLen As Integer = intPart.Length
            Dim fullLen As Integer = intLen + 1 + wLeadZeros + posSigFigs
            If fullLen < maxWidth Then
                Return trimValue(p_val, fullLen)
            End If
        End If
        ' truncate anything longer than max width
        Return trimValue(p_val)
    End Function

    ' GetCasRnValue - field mappings for casDetails tab
    Public Function GetCasRnValue(ByVal eddRow As System.Data.DataRow, ByVal targetRow As DataRow)
        ' Marks the target row reportable and returns the cell named by fieldName, trimmed to
        ' significant figures; this relies on the preceding Has_ call having set fieldName.
        targetRow("reportable_yn") = "Y"c
        Return trimToSigFigs(eddRow, fieldName)
    End Function

    Public Function Has_Temperature(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "Temperature"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_DOpc(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "DOpc"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_DOmg(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "DOmg"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarPA(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarPA"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarPB(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarPB"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarPC(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarPC"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarPD(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarPD"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarPE(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarPE"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarPF(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarPF"
        Return Has_Result(eddRow, fieldName)
    End Function

    ' Include - Map different abbreviations used for true / false to 'Y' / 'N'
    Public Function Include(ByVal eddRow As DataRow)
        ' Unlike Isothermal, a null Include defaults to 'Y', while unrecognised text, including an
        ' empty string, gives 'N'.
        If eddRow.IsNull("Include") Then
            Return "Y"
        End If

        Select Case eddRow("Include").ToString.ToUpper
            Case "FALSE", "F", "N", "0"
                Return "N"
            Case "TRUE", "T", "Y", "-1"
                Return "Y"
            Case Else
                Return "N"
        End Select
    End Function

    Public Function Has_TP(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "TP"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_TN(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "TN"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_Chla(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "Chla"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_NO3(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "NO3"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_NH4(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "NH4"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_DRP(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "DRP"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_Turb(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "Turb"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_pH(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "pH"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_EC(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "EC"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_TSS(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "TSS"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_ISS(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "ISS"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarSA(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarSA"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarSB(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarSB"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarSC(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarSC"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarSD(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarSD"
        Return Has_Result(eddRow, fieldName)
    End Function
    Public Function Has_UserVarSE(ByVal eddRow As System.Data.DataRow) As Boolean
        fieldName = "UserVarSE"
        Return Has_Result(eddRow, fieldName)
    End Function

    ' Check_Variable - verifies the variable exists within the Variable section
    '                  or the database reference values
    Friend Sub Check_Variable(ByVal var As String, ByVal e As DataColumnChangeEventArgs)
        ' Clears the offset-3 error for comment rows and empty cells. Otherwise it translates the
        ' column through the user-variable map and accepts the name if any source knows it, in
        ' this order: a Variable sheet row for this table matching FieldName or VariableID; then,
        ' for Profile and Sample, rt_analyte by cas_rn or rt_analyte_detail by user_var; or, for
        ' Event, rt_location_param_type by param_code or user_var. The error is added only when
        ' every source misses.
        Dim Row As DataRow = e.Row
        If IsCommentRow(e.Row) OrElse Not Has_Result(e.Row, var) Then
            RemoveError(e.Row, Row.Table.Columns(var), EddErrors.CUSTOM_ERROR_START + 3)
        Else
            Dim TableName As String = e.Row.Table.TableName
            Dim TableLower As String = TableName.ToLower
            Dim UserVar As String = var
            Select Case TableLower
                Case "event"
                    If _userVarEvent.ContainsKey(var) Then UserVar = _userVarEvent(var)
                Case "profile", "sample"
                    If _userVarResult.ContainsKey(var) Then UserVar = _userVarResult(var)
                Case Else ' TABLE_NOT_DEFINED
            End Select

            Dim tbl As DataTable = _EFD.Tables("Variable")
            If tbl.Rows.Count > 0 Then
                ' WhichTable is compared with the table name as stored, so a Variable row names
                ' its table, for example Profile, to be accepted here.
                Dim filter As String = String.Format("(FieldName='{0}' OR VariableID='{0}') AND WhichTable='{1}'", UserVar.Replace("'", "''"), TableName)
                Dim rows() As DataRow = tbl.Select(filter)
                ' Only the first matching row is examined for a comment marker.
                If rows.Length > 0 AndAlso Not IsCommentRow(rows(0)) Then
                    RemoveError(e.Row, Row.Table.Columns(var), EddErrors.CUSTOM_ERROR_START + 3)
                    Return
                End If
            End If

            If TableLower.Equals("profile") OrElse TableLower.Equals("sample") Then
                tbl = _EFD.package.Tables("rt_analyte")
                If tbl.Rows.Count > 0 Then
                    Dim filter As String = String.Format("cas_rn='{0}'", UserVar.Replace("'", "''"))
                    Dim rows() As DataRow = tbl.Select(filter)
                    If rows.Length > 0 Then
                        RemoveError(e.Row, Row.Table.Columns(var), EddErrors.CUSTOM_ERROR_START + 3)
                        Return
                    End If
                End If
                tbl = _EFD.package.Tables("rt_analyte_detail")
                If tbl.Rows.Count > 0 Then
                    Dim filter As String = String.Format("user_var='{0}'", UserVar.Replace("'", "''"))
                    Dim rows() As DataRow = tbl.Select(filter)
                    If rows.Length > 0 Then
                        RemoveError(e.Row, Row.Table.Columns(var), EddErrors.CUSTOM_ERROR_START + 3)
                        Return
                    End If
                End If
            ElseIf TableLower.Equals("event") Then
                tbl = _EFD.package.Tables("rt_location_param_type")
                If tbl.Rows.Count > 0 Then
                    Dim filter As String = String.Format("param_code='{0}' OR user_var='{0}'", UserVar.Replace("'", "''"))
                    Dim rows() As DataRow = tbl.Select(filter)
                    If rows.Length > 0 Then
                        RemoveError(e.Row, Row.Table.Columns(var), EddErrors.CUSTOM_ERROR_START + 3)
                        Return
                    End If
                End If
            End If

            AddError(e.Row, Row.Table.Columns(var), EddErrors.CUSTOM_ERROR_START + 3)
            Row = Nothing
        End If
    End Sub

    ' Check_Lake - verifies the lake exists within the Lake section
    '              or the database reference values
    Friend Sub Check_Lake(ByVal e As DataColumnChangeEventArgs)
        ' Accepts a lake that is already cached, then a non-comment Lake sheet row, then a
        ' dt_facility row whose facility_code equals the name. Only the database match is cached,
        ' together with its facility_id, so a lake known only from the Lake sheet is searched
        ' again on every change.
        Dim Row As DataRow = e.Row
        If IsCommentRow(e.Row) Then
            RemoveError(e.Row, Row.Table.Columns("LakeName"), EddErrors.CUSTOM_ERROR_START + 4)
        Else
            Dim LakeName As String = Row("LakeName").ToString
            Dim LakeCached As Boolean = _lakeCache.ContainsKey(LakeName)
            If LakeCached Then
                RemoveError(e.Row, Row.Table.Columns("LakeName"), EddErrors.CUSTOM_ERROR_START + 4)
            Else
                Dim tbl As DataTable = _EFD.Tables("Lake")
                If tbl.Rows.Count > 0 Then
                    Dim filter As String = String.Format("LakeName='{0}'", LakeName.Replace("'", "''"))
                    Dim rows() As DataRow = tbl.Select(filter)
                    If rows.Length > 0 AndAlso Not IsCommentRow(rows(0)) Then
                        RemoveError(e.Row, Row.Table.Columns("LakeName"), EddErrors.CUSTOM_ERROR_START + 4)
                        Return
                    End If
                End If
                tbl = _EFD.package.Tables("dt_facility")
                If tbl.Rows.Count > 0 Then
                    Dim filter As String = String.Format("facility_code='{0}'", LakeName.Replace("'", "''"))
                    Dim rows() As DataRow = tbl.Select(filter)
                    If rows.Length > 0 Then
                        RemoveError(e.Row, Row.Table.Columns("LakeName"), EddErrors.CUSTOM_ERROR_START + 4)
                        _lakeCache.Add(LakeName, rows(0)("facility_id").ToString)
                        Return
                    End If
                End If
                AddError(e.Row, Row.Table.Columns("LakeName"), EddErrors.CUSTOM_ERROR_START + 4)
                Row = Nothing
            End If
        End If
    End Sub

    ' Check_Station - verifies the station exists within the Station section
    '                 or the database reference values
    Friend Sub Check_Station(ByVal e As DataColumnChangeEventArgs)
        ' Accepts a station when both its lake and its lake:station key are cached, or when a
        ' non-comment Station sheet row has the same StationName and LakeName, or when a cached
        ' lake has a dt_location row with sys_loc_code equal to the station and the lake's
        ' facility_id. A station whose lake is known only from the Lake sheet can pass only
        ' through the Station sheet.
        Dim Row As DataRow = e.Row
        If IsCommentRow(e.Row) Then
            RemoveError(e.Row, Row.Table.Columns("StationName"), EddErrors.CUSTOM_ERROR_START + 5)
        Else
            Dim LakeName As String = Row("LakeName").ToString
            Dim StationName As String = Row("StationName").ToString
            Dim StationKey As String = LakeName.Replace("'", "''") & ":" & StationName.Replace("'", "''")
            Dim LakeCached As Boolean = _lakeCache.ContainsKey(LakeName)
            If LakeCached Then
                Dim StationCached As Boolean = _stationCache.ContainsKey(StationKey)
                If StationCached Then
                    RemoveError(e.Row, Row.Table.Columns("StationName"), EddErrors.CUSTOM_ERROR_START + 5)
                    Return
                End If
            End If

            Dim tbl As DataTable = _EFD.Tables("Station")
            If tbl.Rows.Count > 0 Then
                Dim filter As String = String.Format("StationName='{0}' AND LakeName='{1}'", StationName.Replace("'", "''"), LakeName.Replace("'", "''"))
                Dim rows() As DataRow = tbl.Select(filter)
                If rows.Length > 0 AndAlso Not IsCommentRow(rows(0)) Then
                    RemoveError(e.Row, Row.Table.Columns("StationName"), EddErrors.CUSTOM_ERROR_START + 5)
                    Return
                End If
            End If

            ' This branch needs the lake to be cached, which Check_Lake and GetFacilityId do only
            ' after a dt_facility match.
            Dim HasLake As Boolean = _lakeCache.ContainsKey(LakeName)
            If HasLake Then
                Dim FacilityId As String = _lakeCache(LakeName)
                tbl = _EFD.package.Tables("dt_location")
                If tbl.Rows.Count > 0 Then
                    Dim filter As String = String.Format("sys_loc_code='{0}' AND facility_id='{1}'", StationName.Replace("'", "''"), FacilityId)
                    Dim rows() As DataRow = tbl.Select(filter)
                    If rows.Length > 0 Then
                        RemoveError(e.Row, Row.Table.Columns("StationName"), EddErrors.CUSTOM_ERROR_START + 5)
                        _stationCache.Add(StationKey, FacilityId)
                        Return
                    End If
                End If
            End If

            AddError(e.Row, Row.Table.Columns("StationName"), EddErrors.CUSTOM_ERROR_START + 5)
            Row = Nothing
        End If
    End Sub

    ' IsCommentRow - determines if the row starts with a comment indicator
    Private Function IsCommentRow(ByVal dr As DataRow) As Boolean
        ' Deleted and detached rows count as data rows, because reading the values of a deleted
        ' row throws. Only the first column is inspected; under the default indicator, a row whose
        ' first cell is '#Lake A' is a comment.
        If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
            Return False
        End If
        ' A format that defines no comment indicators uses "#", as Check_Result does.
        For Each indicator As String In If(_EFD.CommentIndicator, New String() {"#"})
            If Not dr.IsNull(0) AndAlso dr(0).ToString.StartsWith(indicator) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Resolves a lake name to a facility id. A cached id comes first. When the target is
    ''' dt_facility itself, a fresh id comes from the connection, for a new facility row. Otherwise
    ''' a dt_facility row in the target's DataSet is matched by facility_code and its id is cached.
    ''' Returns '-1' when no row matches and '-2' on any exception, such as a missing LakeName
    ''' column.
    ''' </summary>
    Public Function GetFacilityId(ByVal eddRow As DataRow, ByVal targetRow As DataRow) As String
        Try
            Dim LakeName As String = eddRow("LakeName").ToString
            Dim FacilityId As String
            If _lakeCache.ContainsKey(LakeName) Then
                Return _lakeCache(LakeName)
            End If
            ' The new id is not cached, so each call for a dt_facility target draws another id
            ' from the connection.
            If targetRow.Table.TableName.ToLower = "dt_facility" Then
                Return cn.NewId(Connection.Ids.Facility).ToString
            End If
            LakeName = eddRow("LakeName").ToString
            ' Searches the facility table in the target row's own DataSet, not the package table
            ' that Check_Lake reads.
            Dim rows() As DataRow = targetRow.Table.DataSet.Tables("dt_facility").Select("facility_code = '" & LakeName.Replace("'", "''") & "'")
            If rows.Length > 0 Then
                FacilityId = rows(0)("facility_id").ToString
            Else
                Return "-1"
            End If
            _lakeCache.Add(LakeName, FacilityId)
            Return FacilityId
        Catch ex As Exception
            Return "-2"
        End Try
    End Function

    ''' <summary>
    ''' Blank text, 'null' and 'n/a', in any case and with surrounding spaces, count as no sample
    ''' ID, so ' N/A ' gives False.
    ''' </summary>
    Public Function HasSampleID(ByVal eddRow As DataRow) As Boolean
        If eddRow.IsNull("SampleID") Then
            Return False
        End If
        Dim R As Boolean = False
        Try
            Dim c As String = eddRow("SampleID").ToString.Trim.ToLower
            R = Not (String.IsNullOrEmpty(c) OrElse c.Equals("null") OrElse c.Equals("n/a"))
        Catch ex As Exception
        End Try
        Return R
    End Function

    Public Function PopulateSampleID(ByVal eddrow As DataRow)
        ' Returns the stored value untrimmed when HasSampleID accepts it, and Nothing otherwise.
        If HasSampleID(eddrow) Then
            Return eddrow("SampleID")
        End If
        Return Nothing
    End Function

    Public Function Populate_rt_analyte(ByVal eddRow As DataRow, ByVal targetRow As DataRow) As Boolean
        ' need to populate attached interpretations
        If eddRow.IsNull("WhichTable") Then Return False
        Dim TableType As String = eddRow("WhichTable").ToString.ToUpper
        Dim eddUnits As String = eddRow("Units").ToString
        Select Case TableType
            Case "SAMPLE", "PROFILE"
                Dim groupCode As String = String.Format("LIMNO_{0}", TableType)
                Dim gSql As String = "group_type = '" & groupCode & "'"
                Dim gTbl As DataTable = targetRow.Table.DataSet.Tables("rt_mth_anl_group")
                Dim gRows() As DataRow = gTbl.Select(gSql)
                If gRows.Length = 0 Then
                    Dim gRow As DataRow = gTbl.NewRow
                    gRow("method_analyte_group_code") = groupCode
                    gRow("method_analyte_group_desc") = groupCode
                    gRow("status_flag") = "A"
                    gRow("group_type") = groupCode
                    gRow("method_yn") = "Y"
                    gTbl.Rows.Add(gRow)
                End If
                gTbl = Nothing

                Dim tbl As DataTable = targetRow.Table.DataSet.Tables("rt_mth_anl_group_member")
                Dim casrn As String = eddRow("VariableID").ToString
                Dim rows() As DataRow = tbl.Select(String.Format("method_analyte_group_code = '{0}' and cas_rn = '{1}'", groupCode, casrn.Replace("'", "''")))
                If rows.Length = 0 Then
                    Dim row As DataRow = tbl.NewRow
                    row("method_analyte_group_code") = groupCode
                    ' Display order is one more than the group's current member count, so a group
                    ' holding three members gives the new member 4.
                    row("display_order") = tbl.Select(String.Format("method_analyte_group_code = '{0}'", groupCode)).Length + 1
                    row("cas_rn") = casrn
                    row("status_flag") = "A"
                    row("default_units") = eddUnits
                    tbl.Rows.Add(row)
                End If
                tbl = Nothing
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function Populate_rt_location_param_type(ByVal eddRow As DataRow) As Boolean
        ' Returns True only when WhichTable is Event, in any case; a null gives False. No rows are
        ' created here.
        If eddRow.IsNull("WhichTable") Then Return False
        Dim TableType As String = eddRow("WhichTable").ToString.ToUpper
        If TableType = "EVENT" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function GetStdAnalyteMap(ByVal eddRow As DataRow)
        ' Maps a fixed set of VariableID codes to the integers 1 to 15, with Temp as an alias for
        ' Temperature. Matching is case-sensitive, and any other code, or a failure to read the
        ' column, gives DBNull.
        Try
            Dim VariableID As String = eddRow("VariableID").ToString
            Select Case VariableID
                Case "Temperature", "Temp"
                    Return 1
                Case "DOmg"
                    Return 2
                Case "DOpc"
                    Return 3
                Case "Chla"
                    Return 4
                Case "TP"
                    Return 5
                Case "TN"
                    Return 6
                Case "HVOD"
                    Return 7
                Case "DRP"
                    Return 8
                Case "EC"
                    Return 9
                Case "ISS"
                    Return 10
                Case "NH4"
                    Return 11
                Case "NO3"
                    Return 12
                Case "pH"
                    Return 13
                Case "TSS"
                    Return 14
                Case "Turb"
                    Return 15
                Case Else
                    Return DBNull.Value
            End Select
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function

    Public Function GetCasRnAndUnit(ByVal eddRow As DataRow, ByVal targetRow As DataRow)
        ' Translates the column last named in fieldName through the user-variable map and finds
        ' the first rt_analyte_detail row whose user_var or cas_rn matches. It copies that row's
        ' standard_unit into result_unit and returns its cas_rn. With no match, indexing the empty
        ' array throws, the catch returns DBNull, and result_unit is left unset.
        Try
            Dim filter As String = "user_var='" & GetUserVar(fieldName, eddRow.Table).Replace("'", "''") & "' OR cas_rn='" & GetUserVar(fieldName, eddRow.Table).Replace("'", "''") & "'"
            Dim row As DataRow = rt_analyte_detail.Select(filter)(0)
            targetRow("result_unit") = row("standard_unit")
            Return row("cas_rn")
        Catch
            Return DBNull.Value
        End Try
    End Function

    Public Function GetParamCodeAndUnit(ByVal eddRow As DataRow, ByVal targetRow As DataRow)
        ' Works like GetCasRnAndUnit against rt_location_param_type: the first row matching by
        ' user_var or param_code supplies param_unit and the returned param_code, and no match
        ' gives DBNull.
        Try
            Dim filter As String = "user_var='" & GetUserVar(fieldName, eddRow.Table).Replace("'", "''") & "' OR param_code='" & GetUserVar(fieldName, eddRow.Table).Replace("'", "''") & "'"
            Dim row As DataRow = rt_location_param_type.Select(filter)(0)
            targetRow("param_unit") = row("standard_unit")
            Return row("param_code")
        Catch
            Return DBNull.Value
        End Try
    End Function

    ''' <summary>
    ''' Records which kind of source Open loaded.
    ''' </summary>
    Private Enum FileTypes
        Xls
        Mdb
    End Enum

    Public Overrides Function Open(ByVal filename As String, ByRef Efd As EddFormatDefinition, Optional ByVal ActiveTable As String = "") As Boolean

        Dim ReturnValue As Boolean = False

        ' InitUserVars and enabling canFire come before loading, so column checks run, and
        ' comment-row labels are recorded, while rows are being inserted.
        InitUserVars()
        canFire = True

        Dim ext As String = Path.GetExtension(filename).ToLower
        If ext = ".xml" Then    ' EDD formatted spreadsheet
            ReturnValue = SyreRa.EDP.IO.XmlFile.LoadFile(filename, Efd)
        ElseIf ext = ".csv" Then
            ' A .csv file fills only the table named by ActiveTable, using a comma separator and
            ' double-quote text qualifier; any unlisted extension further down also loads
            ' ActiveTable as text.
            ReturnValue = SyreRa.EDP.IO.TextFile.LoadFile(filename, Efd.GetTable(ActiveTable), ","c, """"c)
        ElseIf ext = ".zip" OrElse ext = ".edd" Then
            ReturnValue = SyreRa.EDP.IO.ZipFile.LoadFile(filename, Efd)
        ElseIf ext = ".xls" OrElse ext = ".xlsx" Then ' EDD formatted spreadsheet
            FileType = FileTypes.Xls
            ReturnValue = SyreRa.EDP.IO.ExcelFile.LoadWorkbook(filename, Efd)
        ElseIf ext = ".mdb" Then
            ' The .mdb file is changed in place before loading. Each data table gets fresh
            ' LakeName and StationName columns filled from the Lake and Station tables, so the
            ' loaded rows carry names that the checks can look up. Any exception is shown to the
            ' user and Open returns False.
            FileType = FileTypes.Mdb
            ' recast lake and station columns
            Dim ConnectionStr As String
            ConnectionStr = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}", filename)
            Dim mdb As OleDbConnection
            Try
                mdb = New OleDbConnection(ConnectionStr)
                mdb.Open()
                processTable(mdb, "Station")
                processTable(mdb, "Event")
                processTable(mdb, "Profile")
                processTable(mdb, "Sample")
                mdb.Close()
                ReturnValue = SyreRa.EDP.IO.MdbFile.LoadDatabase(filename, Efd)
            Catch ex As Exception
                Message.Show(ex)
            End Try

        Else
            ' this should only be the case when opening a batch table
            ReturnValue = SyreRa.EDP.IO.TextFile.LoadFile(filename, CType(Efd.Tables(ActiveTable), EddTable))
        End If

        Return ReturnValue
    End Function

    ' processTable modifies the mdb to add columns to replace existing StationID and LakeID
    ' (Lake and Station names, respectively.
    Private Sub processTable(ByVal mdb As OleDbConnection, ByVal tableName As String)
        ' Station gets only LakeName, while Event, Profile and Sample get both columns, and other
        ' tables are left unchanged. Existing name columns are dropped first, so opening the same
        ' file again rebuilds them. The station join matches on both LakeID and StationID, so a
        ' row only takes the name of a station in its own lake. Any failure ends the method
        ' quietly, leaving earlier statements applied.
        Try
            Dim cmd As OleDbCommand = mdb.CreateCommand
            cmd.CommandType = System.Data.CommandType.Text

            ' see if LakeName and/or StationName columns already exist
            ' if so, remove them
            Dim schema As DataTable = mdb.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, _
                 New Object() {Nothing, Nothing, tableName, Nothing})
            Dim processLake As Boolean
            Dim processStation As Boolean
            Select Case tableName.ToLower
                Case "station"
                    processLake = True
                    processStation = False
                Case "event", "profile", "sample"
                    processLake = True
                    processStation = True
                Case Else
                    processLake = False
                    processStation = False
            End Select
            If processLake Then
                If schema.Select("COLUMN_NAME='LakeName'").Length > 0 Then
                    cmd.CommandText = String.Format("ALTER TABLE {0} DROP COLUMN LakeName", tableName)
                    cmd.ExecuteNonQuery()
                End If
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD COLUMN LakeName TEXT(255)", tableName)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} INNER JOIN Lake ON {0}.LakeID = Lake.LakeID" & _
                                                " SET {0}.LakeName = Lake.LakeName", tableName)
                cmd.ExecuteNonQuery()
            End If
            If processStation Then
                If schema.Select("COLUMN_NAME='StationName'").Length > 0 Then
                    cmd.CommandText = String.Format("ALTER TABLE {0} DROP COLUMN StationName", tableName)
                    cmd.ExecuteNonQuery()
                End If
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD COLUMN StationName TEXT(255)", tableName)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} INNER JOIN Station ON {0}.LakeID = Station.LakeID" & _
                                                " AND {0}.StationID = Station.StationID" & _
                                                " SET {0}.StationName = Station.StationName", tableName)
                cmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' e and edp are late-bound; the edited row's table name selects a refresh routine, and any
    ''' failure, such as an e without the expected members, is swallowed.
    ''' </summary>
    Public Overrides Sub Grid_AfterCellUpdate(ByVal sender As Object, ByVal e As Object, ByVal edp As Object)

        Try
            'Refresh fields dependent on changes to other fields
            Dim table As String = CType(e.cell.row.listObject, DataRowView).DataView.Table.TableName

            Select Case table
                Case "Event"
                    Event_Refresh(sender, e, edp)
                Case "Profile"
                    Profile_Refresh(sender, e, edp)
                Case "Sample"
                    Sample_Refresh(sender, e, edp)
            End Select
        Catch ex As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' After a LakeName or StationName edit, asks edp to rerun its cell-update logic on the other
    ''' cell of the pair, so values formatted from both are recomputed.
    ''' </summary>
    Private Sub Event_Refresh(ByVal sender As Object, ByVal e As Object, ByVal edp As Object)
        ' refresh occurs to update formatted fields based upon values set in other fields

        Select Case e.Cell.Column.Key.ToLower()

            Case "lakename"           ' set stationname and rtfname
                edp.AfterCellUpdate(sender, e.Cell.Row.Cells.Item("StationName")) ' DataRowView

            Case "stationname"        ' set rtfname // called by LakeName above
                edp.AfterCellUpdate(sender, e.Cell.Row.Cells.Item("LakeName"))

        End Select
    End Sub

    ''' <summary>
    ''' Same LakeName and StationName pairing as Event_Refresh, applied to Profile rows.
    ''' </summary>
    Private Sub Profile_Refresh(ByVal sender As Object, ByVal e As Object, ByVal edp As Object)
        ' refresh occurs to update formatted fields based upon values set in other fields

        Select Case e.Cell.Column.Key.ToLower()

            Case "lakename"           ' set stationname and rtfname
                edp.AfterCellUpdate(sender, e.Cell.Row.Cells.Item("StationName")) ' DataRowView

            Case "stationname"        ' set rtfname // called by LakeName above
                edp.AfterCellUpdate(sender, e.Cell.Row.Cells.Item("LakeName"))

        End Select
    End Sub

    ''' <summary>
    ''' Same LakeName and StationName pairing as Event_Refresh, applied to Sample rows.
    ''' </summary>
    Private Sub Sample_Refresh(ByVal sender As Object, ByVal e As Object, ByVal edp As Object)
        ' refresh occurs to update formatted fields based upon values set in other fields

        Select Case e.Cell.Column.Key.ToLower()

            Case "lakename"           ' set stationname and rtfname
                edp.AfterCellUpdate(sender, e.Cell.Row.Cells.Item("StationName")) ' DataRowView

            Case "stationname"        ' set rtfname // called by LakeName above
                edp.AfterCellUpdate(sender, e.Cell.Row.Cells.Item("LakeName"))

        End Select
    End Sub

End Class
