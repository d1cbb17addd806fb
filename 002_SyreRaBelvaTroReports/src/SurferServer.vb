' Turns three columns of a DataTable into text files and uses Surfer through COM to grid them and
' draw a contour map. A caller sets the column, unit, window and grid properties and then calls
' SendToSurfer. SendToSurfer writes a blanking file (depth plots only), then the comma-separated
' point file, then a colour-level file, and grids and plots the point file. The write steps share
' instance state and must run in that order. WriteDatFile narrows zMin/zMax, which WriteLvlFile
' reads, and Message doubles as the failure flag checked between steps.
Imports System.IO
Imports System.Runtime.InteropServices
Imports SyreRa.Common

Public Class SurferServer
    ''' <summary>
    ''' Flags attribute aside, palettes are matched by exact value in Select Case and in the Contour
    ''' checks, so a combined value such as Magma Or Flora falls through to the default heat scale.
    ''' </summary>
    <Flags()>
    Public Enum paletteType
        Rainbow = 0
        Greyscale = 1
        Contour = 2
        Magma = 4
        Flora = 8
        Terra = 16
    End Enum

    <Flags()>
    Public Enum unitType
        Time = 1
        Distance_StreamMile = 2
        Distance_Depth = 4
    End Enum

    ''' <summary>
    ''' Source rows; must hold the columns named by xCol, yCol and zCol, plus a column literally
    ''' named "depth" that WriteDatFile filters on and SendToSurfer aggregates.
    ''' </summary>
    Private m_results As DataTable
    Private m_palette As paletteType
    Private m_method As interpolateType
    Private m_title As String
    Private m_datFile As String
    Private m_blnFile As String
    Private m_grdFile As String
    Private m_lvlFile As String
    ''' <summary>
    ''' Cleared at the start of SendToSurfer and set only on failure, so a non-Nothing value after a
    ''' call means the map was not produced.
    ''' </summary>
    Private m_errMsg As String

    Private m_xCol As String        'column name holding x-axis data
    Private m_xUnit As unitType     'x-axis unit of measure
    Private m_xScale As Double = 0  'x-axis values are divided by this value when it is not 0

    Private m_yCol As String        'column name holding y-axis data
    Private m_yUnit As unitType     'y-axis unit of measure
    ''' <summary>
    ''' Depth window: selects which rows reach the point file and, clamped and negated, becomes the
    ''' grid's y extent.
    ''' </summary>
    Private m_yMin As Double
    Private m_yMax As Double

    Private m_zCol As String        'column name holding z-axis data
    ''' <summary>
    ''' WriteDatFile narrows these to the z range of the exported rows and leaves them narrowed.
    ''' WriteLvlFile then spreads its levels across them.
    ''' </summary>
    Private m_zMin As Double
    Private m_zMax As Double

    Private m_xGrid As Integer      'number of grid points to interpolate along the x-axis
    Private m_yGrid As Integer      'number of grid points to interpolate along the y-axis
    Private m_zGrid As Integer      'number of contour lines to draw interpolated surface

    Private m_blnVals As SortedDictionary(Of Double, Double) 'maps x-axis data to min y-axis data
    ''' <summary>
    ''' Bounding box of every cached point; starts from inverted MaxValue/MinValue sentinels so the
    ''' first point sets all four.
    ''' </summary>
    Private m_blnMinX, m_blnMaxX, m_blnMinY, m_blnMaxY As Double

    Public Sub New()
    End Sub

    Public Property datFile As String
        Get
            Return m_datFile
        End Get
        Set(ByVal value As String)
            m_datFile = value
        End Set
    End Property

    Public ReadOnly Property blnFile As String
        Get
            Return m_blnFile
        End Get

    End Property

    Public ReadOnly Property grdFile As String
        Get
            Return m_grdFile
        End Get
    End Property

    Public ReadOnly Property lvlFile As String
        Get
            Return m_lvlFile
        End Get
    End Property

    Public Property Message As String
        Get
            Return m_errMsg
        End Get
        Set(ByVal value As String)
            m_errMsg = value
        End Set
    End Property

    ''' <summary>
    ''' The point file path; the blanking, grid and level files are derived from it by swapping the
    ''' extension.
    ''' </summary>
    Public Property Results As DataTable
        Get
            Return m_results
        End Get
        Set(ByVal value As DataTable)
            m_results = value
        End Set
    End Property

    Public Property Title As String
        Get
            Return m_title
        End Get
        Set(ByVal value As String)
            m_title = value
        End Set
    End Property

    Public Property Palette As paletteType
        Get
            Return m_palette
        End Get
        Set(ByVal value As paletteType)
            m_palette = value
        End Set
    End Property

    Public Property xCol As String
        Get
            Return m_xCol
        End Get
        Set(ByVal value As String)
            m_xCol = value
        End Set
    End Property
    Public Property xUnit As unitType
        Get
            Return m_xUnit
        End Get
        Set(ByVal value As unitType)
            m_xUnit = value
        End Set
    End Property
    Public Property xScale As Double
        Get
            Return m_xScale
        End Get
        Set(ByVal value As Double)
            m_xScale = value
        End Set
    End Property

    Public Property yCol As String
        Get
            Return m_yCol
        End Get
        Set(ByVal value As String)
            m_yCol = value
        End Set
    End Property
    Public Property yUnit As unitType
        Get
            Return m_yUnit
        End Get
        Set(ByVal value As unitType)
            m_yUnit = value
        End Set
    End Property
    Public Property yMin As Double
        Get
            Return m_yMin
        End Get
        Set(ByVal value As Double)
            m_yMin = value
        End Set
    End Property
    Public Property yMax As Double
        Get
            Return m_yMax
        End Get
        Set(ByVal value As Double)
            m_yMax = value
        End Set
    End Property

    Public Property zCol As String
        Get
            Return m_zCol
        End Get
        Set(ByVal value As String)
            m_zCol = value
        End Set
    End Property

    Public Property zMin As Double
        Get
            Return m_zMin
        End Get
        Set(ByVal value As Double)
            m_zMin = value
        End Set
    End Property

    Public Property zMax As Double
        Get
            Return m_zMax
        End Get
        Set(ByVal value As Double)
            m_zMax = value
        End Set
    End Property

    'number of grid points to interpolate along the x-axis
    Public Property xGrid As Integer
        Get
            Return m_xGrid
        End Get
        Set(ByVal value As Integer)
            m_xGrid = value
        End Set
    End Property

    'number of grid points to interpolate along the y-axis
    Public Property yGrid As Integer
        Get
            Return m_yGrid
        End Get
        Set(ByVal value As Integer)
            m_yGrid = value
        End Set
    End Property

    'number of contour lines to draw interpolated surface
    Public Property zGrid As Integer
        Get
            Return m_zGrid
        End Get
        Set(ByVal value As Integer)
            m_zGrid = value
        End Set
    End Property

    <Flags()>
    Public Enum interpolateType
        Kriging = 2
        Inverse_Distance_to_a_Power = 1
        Minimum_Curvature = 3
        Modified_Shepherds_Method = 4
        Natural_Neighbor = 5
        Nearest_Neighbor = 6
        Polynomial_Regression = 7
        Radial_Basis_Function = 8
        Triangulation_with_Linear_Interpolation = 9
        Moving_Average = 10
        Data_Metrics = 11
        Local_Polynomial = 12
    End Enum

    Public Property InterpolateMethod As interpolateType
        Get
            Return m_method
        End Get
        Set(ByVal value As interpolateType)
            m_method = value
        End Set
    End Property

    Private Sub InitBlnCache()
        ' Cleared on every run so the later blanking check reflects only this run, not a file left
        ' from a previous call.
        m_blnFile = Nothing

        If yUnit <> unitType.Distance_Depth Then
            'reset - no need to generate a BLN file since the min/max values are constants
        Else
            ' For non-depth plots m_blnVals is not rebuilt; BuildBlnCache and WriteBlnFile both
            ' exit early in that case, so it is never read.
            m_blnVals = New SortedDictionary(Of Double, Double)
            m_blnMinX = Double.MaxValue
            m_blnMaxX = Double.MinValue
            m_blnMinY = Double.MaxValue
            m_blnMaxY = Double.MinValue
        End If
    End Sub

    Private Function TryParseX(ByRef p_obj As Object) As Double
        Dim value As Double
        Dim sx As String

        Try
            ' For Time the late-bound ToOADate needs a Date value. A non-Date throws and the catch
            ' returns NaN.
            Select Case xUnit
                Case unitType.Time
                    sx = p_obj.ToOADate.ToString.Trim

                Case Else
                    sx = p_obj.ToString.Trim
            End Select

            ' The TryParse result is ignored: text that does not parse leaves value at 0, so NaN
            ' comes only from an exception such as a Nothing value.
            Double.TryParse(sx, value)

            ' Example: a stream mile of "12.5" with xScale 0.5 gives 25; with xScale 0 the value
            ' passes through unchanged.
            If xScale <> 0 Then
                value /= xScale
            End If

            Return value
        Catch
            Return Double.NaN
        End Try
    End Function

    Private Function TryParseY(ByRef p_obj As Object) As Double
        Dim value As Double
        Dim sy As String

        Try
            sy = p_obj.ToString.Trim
            Double.TryParse(sy, value)
            ' A depth of 7.2 becomes -7.2, so deeper samples plot lower and "minimum y" below
            ' means "deepest".
            If yUnit = unitType.Distance_Depth Then  'viewing profile as depth (y-axis reversed)
                value = -value
            End If

            Return value
        Catch
            Return Double.NaN
        End Try
    End Function

    Private Function TryParseZ(ByRef p_obj As Object) As Double
        Dim value As Double
        Dim sz As String

        Try
            sz = p_obj.ToString.Trim
            Double.TryParse(sz, value)

            Return value
        Catch
            Return Double.NaN
        End Try
    End Function

    Private Sub BuildBlnCache()
        If yUnit <> unitType.Distance_Depth Then Exit Sub

        Dim row As DataRow
        Dim x, y As Double
        ' Scans every row, not just the depth window used by WriteDatFile, so the polygon follows
        ' the whole data set.
        Dim rows() As DataRow = Results.Select
        For i As Integer = 0 To rows.Length - 1 Step 1
            row = rows(i)
            x = TryParseX(row(xCol))
            y = TryParseY(row(yCol))
            UpdateBlnCache(x, y)
        Next
    End Sub

    Private Sub UpdateBlnCache(ByVal x As Double, ByVal y As Double)
        ' Keeps the smallest y per x, which after negation is the deepest sample. Example: depths
        ' 2 and 5 at x=0 store -5.
        If m_blnVals.ContainsKey(x) Then
            Dim val As Double = m_blnVals(x)
            If y < val Then
                m_blnVals(x) = y
            End If
        Else
            m_blnVals.Add(x, y)
        End If

        If x < m_blnMinX Then m_blnMinX = x
        If x > m_blnMaxX Then m_blnMaxX = x
        If y < m_blnMinY Then m_blnMinY = y
        If y > m_blnMaxY Then m_blnMaxY = y
    End Sub

    'create the DAT file we will send to Surfer
    Private Sub WriteDatFile()
        ' Writes one "x,y,z" line per row inside the depth window, skipping rows where any value
        ' is NaN. With zero rows it only sets Message and creates no file.
        Dim row As DataRow
        Dim x, y, z As Double
        Dim ct As Integer = Me.Results.Rows.Count

        If ct = 0 Then
            Me.Message = "Surfer Error: No data to plot."
            Exit Sub
        End If

        Dim minF As Double = Double.MaxValue
        Dim maxF As Double = Double.MinValue

        ' The depth window goes into a DataTable.Select expression, which needs invariant number
        ' text. Group separators are stripped and the decimal separator becomes "." (12,5 in a
        ' comma-decimal culture becomes 12.5).
        Dim sep As String = Resources.CurrentCulture.NumberFormat.NumberGroupSeparator

        Dim sMax As String = Me.yMax.ToString.Replace(sep, "")
        Dim sMin As String = Me.yMin.ToString.Replace(sep, "")

        Dim dSep As String = Resources.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If dSep.Equals(".") = False Then
            sMax = sMax.Replace(dSep, ".")
            sMin = sMin.Replace(dSep, ".")
        End If

        Dim filter As String = String.Format("depth <= {0} AND depth >= {1}", sMax, sMin)
        Dim rows() As DataRow = Me.Results.Select(filter)
        Dim fs As New StreamWriter(Me.datFile, False, System.Text.Encoding.Default)

        For i As Integer = 0 To rows.Length - 1 Step 1
            row = rows(i)

            x = TryParseX(row(xCol))
            y = TryParseY(row(yCol))
            z = TryParseZ(row(zCol))

            ' The z range is taken before the NaN skip. A NaN z fails both comparisons and changes
            ' nothing, but a row dropped for a NaN x or y still widens the range.
            If z > maxF Then maxF = z
            If z < minF Then minF = z

            If Double.IsNaN(x) OrElse Double.IsNaN(y) OrElse Double.IsNaN(z) Then Continue For
            fs.WriteLine(x & "," & y & "," & z)
        Next

        ' The level range can only shrink toward the data. Example: zMin 0, zMax 100 with data
        ' 12..80 become 12 and 80; a request narrower than the data is kept.
        If zMin < minF Then zMin = minF
        If zMax > maxF Then zMax = maxF

        fs.Flush()
        fs.Close()

    End Sub

    'create the BLN file
    Private Sub WriteBlnFile()
        ' Writes a closed polygon that traces the deepest sample at each x in ascending order,
        ' then the corners (maxX, minY) and (minX, minY), and returns to the first point. The
        ' header count is the cached points plus those three.
        If yUnit <> unitType.Distance_Depth Then Exit Sub

        m_blnFile = Path.ChangeExtension(Me.datFile, ".bln")
        Dim fs As New StreamWriter(Me.blnFile, False, System.Text.Encoding.Default)

        Dim x1, y1 As Double
        Dim first As Boolean = True
        Dim x2, y2 As Double

        '# open contour, 1 = closed contour
        fs.WriteLine((m_blnVals.Count + 3) & ",1")

        '#pass 1: start at minimum edge -
        For Each key As Double In m_blnVals.Keys
            x2 = key
            y2 = m_blnVals(key)

            ' Example: cache {0:-5, 1:-3} with box x 0..1, y -5..-3 gives header "5,1" then 0,-5 /
            ' 1,-3 / 1,-5 / 0,-5 / 0,-5.
            fs.WriteLine(x2 & "," & y2)

            If first Then
                x1 = x2
                y1 = y2
                first = False
            End If
        Next

        '# continue with blanking (max, min pts)
        fs.WriteLine(m_blnMaxX & "," & m_blnMinY)
        fs.WriteLine(m_blnMinX & "," & m_blnMinY)
        fs.WriteLine(x1 & "," & y1)

        fs.Flush()
        fs.Close()
    End Sub

    'Specify that the Z-Value contour levels.
    Private Sub WriteLvlFile()

        ' Contour mode colours its lines directly in SendToSurfer, so no level file is made and
        ' lvlFile keeps whatever it already held.
        If Palette = paletteType.Contour Then Exit Sub

        m_lvlFile = Path.ChangeExtension(Me.datFile, ".lvl")
        Dim fs As New StreamWriter(Me.lvlFile, False, System.Text.Encoding.Default)

        Dim qt As Char = """"c
        Dim range As Integer = 255
        fs.WriteLine("LVL2")
        fs.WriteLine("'Level Flags LColor LStyle LWidth FFGColor FBGColor FPattern FMode FScale FType")
        Dim minZ As Double = zMin
        Dim maxZ As Double = zMax
        ' Every palette writes its first level at minZ and then steps by dx. Example: zMin 0, zMax
        ' 10, zGrid 5 gives dx 2 and levels 0, 2, 4, 6, 8. With zGrid 0 or 1 the loops do not run
        ' and only the minZ level is written.
        Dim dx As Double = (maxZ - minZ) / zGrid

        Select Case Palette
            Case paletteType.Magma
                WriteLvlLn(fs, minZ, 0, 0, 255, 255)

                Dim red, blue As Integer

                Dim colMax As Integer = zGrid - 1
                For x As Integer = 1 To colMax Step 1
                    ' Example with zGrid 5 (colMax 4): red runs 63, 127, 191, 255 while blue runs
                    ' 192, 128, 64, 0, fading from blue to red after a pure-blue first level.
                    red = CInt(Math.Floor((range * x) / colMax))
                    blue = Math.Floor(range - red)
                    WriteLvlLn(fs, minZ + (x * dx), red, 0, blue, 255)

                Next

            Case paletteType.Flora
                ' The first level is white with alpha 0. Later levels use R=B=green and G=255 with
                ' alpha rising to 255, so fills go from pale and transparent to solid green.
                WriteLvlLn(fs, minZ, 255, 255, 255, 0)
                Dim red, green As Integer

                Dim colMax As Integer = zGrid - 1
                For x As Integer = 1 To colMax Step 1
                    red = CInt(Math.Floor((range * x) / colMax))
                    green = Math.Floor(range - red)
                    WriteLvlLn(fs, minZ + (x * dx), green, 255, green, red)
                Next

            Case paletteType.Terra      'blue - cyan - green
                WriteLvlLn(fs, minZ, 0, 0, 255, 255)

                Dim green, blue As Integer

                Dim colMax As Integer = zGrid - 1
                For x As Integer = 1 To colMax Step 1
                    green = CInt(Math.Floor((range * x) / colMax))
                    blue = Math.Floor(range - green)
                    WriteLvlLn(fs, minZ + (x * dx), 0, green, blue, 255)
                Next

            Case paletteType.Greyscale
                ' Shades stay between 100 and 255. With colMax 4, red is 0, 39, 78, 116 (CInt
                ' rounding), giving grey values 100, 139, 178, 216 after a black first level.
                range = 155 '255 - 155  = white to grey, 255 = white to black
                WriteLvlLn(fs, minZ, 0, 0, 0, 255)

                Dim red, green, blue As Integer

                Dim colMax As Integer = zGrid - 1
                For x As Integer = 1 To colMax Step 1
                    red = CInt((range * (x - 1)) / colMax)
                    green = 255 - range + red
                    blue = green

                    WriteLvlLn(fs, minZ + (x * dx), green, blue, green, 255)
                Next

            Case Else   'default heat scale
                WriteLvlLn(fs, minZ, 0, 0, 0, 255)

                Dim red, green, blue As Integer

                Dim i As Integer = 1
                ' Integer assignment rounds the division. zGrid 21 gives 4 levels per band and 20
                ' after minZ. zGrid 25 gives 4.8, rounded to 5, so 25 levels after minZ and the
                ' last lands on zMax. zGrid 3 or less gives 0 and only the first level.
                Dim colMax As Integer = (zGrid - 1) / 5
                For x As Integer = 1 To colMax Step 1
                    blue = CInt(Math.Floor((range * x) / colMax))
                    WriteLvlLn(fs, minZ + (i * dx), 0, 0, blue, 255)
                    i += 1
                Next

                ' Together the five bands step black to blue, blue to cyan, cyan to green, green
                ' to yellow and yellow to red. The running index i keeps the level values
                ' continuing across bands.
                For x As Integer = 1 To colMax Step 1
                    blue = CInt(Math.Floor((range * x) / colMax))
                    WriteLvlLn(fs, minZ + (i * dx), 0, blue, 255, 255)
                    i += 1
                Next

                For x As Integer = 1 To colMax Step 1
                    red = CInt(Math.Floor((range * x) / colMax))
                    green = Math.Floor(range - red)
                    WriteLvlLn(fs, minZ + (i * dx), 0, 255, green, 255)
                    i += 1
                Next

                For x As Integer = 1 To colMax Step 1
                    green = CInt(Math.Floor((range * x) / colMax))
                    WriteLvlLn(fs, minZ + (i * dx), green, 255, 0, 255)
                    i += 1
                Next

                For x As Integer = 1 To colMax Step 1
                    red = CInt(Math.Floor((range * x) / colMax))
                    green = Math.Floor(range - red)
                    WriteLvlLn(fs, minZ + (i * dx), 255, green, 0, 255)
                    i += 1
                Next

        End Select

        fs.Flush()
        fs.Close()
    End Sub

    Private Sub WriteLvlLn(ByRef p_fs As StreamWriter, ByVal p_lvl As Double, ByVal p_red As Integer, ByVal p_green As Integer, ByVal p_blue As Integer, Optional ByVal p_alpha As Integer = 255)
        ' The level value is written with "." as decimal separator whatever the culture. The level
        ' line is invisible and the same RGBA is used for both fill colours with a solid pattern.
        Dim dSep As String = Resources.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim sLvl As String = p_lvl.ToString
        If sLvl.Contains(dSep) Then
            sLvl = sLvl.Replace(dSep, ".")
        End If

        p_fs.WriteLine(String.Format("{0} {1} {2} {3} {4} {5} {6} {7} {8} {9}", sLvl, 0, """Black""", """Invisible""", 0, 1, """R" & p_red & " G" & p_green & " B" & p_blue & " A" & p_alpha & """", """R" & p_red & " G" & p_green & " B" & p_blue & " A" & p_alpha & """", """Solid""", "0 0 1 1 0 0"))
    End Sub

    Public Sub SendToSurfer()
        Try
            Me.Message = Nothing

            ' With no point file path the call returns without touching Message, so it reads as
            ' success.
            If String.IsNullOrEmpty(Me.datFile) Then Exit Sub

            Dim sfApp As Surfer.ApplicationClass
            Dim sfPath As String
            Try
                sfApp = New Surfer.ApplicationClass
                sfPath = sfApp.Path
            Catch ex As COMException
                Me.Message = "Unable to launch Surfer 9.  Please confirm that Surfer 9 exists on your system."
                Exit Sub
            End Try

            ' A version other than the expected one only shows an informational message; the
            ' export still goes ahead.
            Dim sfVer As String = sfApp.Version
            If Not sfVer.StartsWith("9") Then
                Dim msg As String = "Warning: This export has been tested against Surfer 9. Please contact <support@company.example> if you experience compatibility issues."
                SyreRa.Common.Message.Show(msg, SyreRa.Common.Message.Type.Information, "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            End If


            ' Order matters: the blanking cache must be filled before WriteBlnFile, and
            ' WriteLvlFile must follow WriteDatFile because it reads the zMin/zMax that
            ' WriteDatFile narrows.
            Me.InitBlnCache()
            Me.BuildBlnCache()

            Me.WriteBlnFile()
            Me.WriteDatFile()
            ' With no rows WriteDatFile writes no file and sets Message, so nothing is gridded.
            If Me.Message IsNot Nothing Then Exit Sub
            Me.WriteLvlFile()

            sfApp.Documents.Open(Me.datFile, "")
            Dim overlay As Object
            Dim c As Object

            ' The window is clamped and negated for GridData only; the given one is put back after.
            Dim givenYMin As Double = Me.yMin, givenYMax As Double = Me.yMax
            If yUnit = unitType.Distance_Depth Then  'viewing profile as depth (y-axis reversed)
                ' These expression columns aggregate over the whole table, so row 0 carries the
                ' table-wide depth range. They stay on the caller's table, and the Contains checks
                ' stop a second call from adding them again.
                If Me.Results.Columns.Contains("max_depth") = False Then
                    Me.Results.Columns.Add("max_depth", GetType(Double), "MAX(depth)")
                End If
                If Me.Results.Columns.Contains("min_depth") = False Then
                    Me.Results.Columns.Add("min_depth", GetType(Double), "MIN(depth)")
                End If

                If Me.Results.Rows.Count > 0 Then
                    Dim max As Double = Me.Results.Rows(0)("max_depth")
                    Dim min As Double = Me.Results.Rows(0)("min_depth")
                    If max < Me.yMax Then
                        Me.yMax = max
                    End If
                    If min > Me.yMin Then
                        Me.yMin = min
                    End If
                End If

                ' Example: window 0..50 with data depths 2..30 clamps to 2..30, negates to yMax -2
                ' and yMin -30 after the swap, which matches the negated y values in the point
                ' file.
                Me.yMax = -Me.yMax
                Me.yMin = -Me.yMin

                If Me.yMax < Me.yMin Then
                    Dim tmp As Double
                    tmp = Me.yMax
                    Me.yMax = Me.yMin
                    Me.yMin = tmp
                End If
            End If

            Me.m_grdFile = Path.ChangeExtension(Me.datFile, ".grd")
            sfApp.GridData(Me.datFile, NumCols:=xGrid, NumRows:=yGrid, yMin:=Me.yMin, yMax:=Me.yMax, Algorithm:=Me.InterpolateMethod, ShowReport:=False, OutGrid:=grdFile, OutFmt:=Surfer.SrfGridFormat.srfGridFmtS7)
            Me.yMin = givenYMin
            Me.yMax = givenYMax

            If Me.m_blnFile IsNot Nothing Then
                Dim blChk As String = Path.GetFileNameWithoutExtension(grdFile) & "_blanked.grd"
                blChk = Path.Combine(Path.GetDirectoryName(grdFile), blChk)

                Dim chk As Boolean = False
                If chk Then
                    Me.m_grdFile = blChk
                End If
            End If

            ' The new plot document holds one contour map built from the grid file. Its axis
            ' titles follow the units, and a Time title shows the current xScale.
            sfApp.Documents.Open(grdFile, "")
            Dim sfForm As Object = sfApp.Documents.Add(Surfer.SrfDocTypes.srfDocPlot)
            c = sfForm.Shapes.AddContourMap(grdFile)
            Dim xAxisTitle As String
            Select Case Me.xUnit
                Case unitType.Time
                    xAxisTitle = "Time (xScale=" & xScale & ")"
                Case unitType.Distance_StreamMile
                    xAxisTitle = "Stream Mile"

                Case unitType.Distance_Depth
                    xAxisTitle = "Depth"

                Case Else
                    xAxisTitle = "Depth"
            End Select

            Dim yAxisTitle As String
            Select Case Me.yUnit
                Case unitType.Time
                    yAxisTitle = "Time (xScale=" & xScale & ")"
                Case unitType.Distance_StreamMile
                    yAxisTitle = "Stream Mile"

                Case unitType.Distance_Depth
                    yAxisTitle = "Depth"

                Case Else
                    yAxisTitle = "Depth"
            End Select

            c.Name = Me.Title
            c.Axes(1).Title = xAxisTitle
            c.Axes(1).ShowLabels = True
            c.Axes(3).Title = yAxisTitle

            overlay = c.Overlays(1)
            Dim lvls As Object = overlay.levels

            Dim maxLvl As Integer = lvls.Count
            ' Labels the first level and then every third one: one set, two skipped.
            lvls.SetLabelFrequency(FirstIndex:=1, NumberToSet:=1, NumberToSkip:=2)
            Dim lvlMap As Object = overlay
            ' Contour mode shows unfilled lines with no colour scale. Line colours run from black
            ' to blue 155 across the levels; with 6 levels i=2 gets 31 and i=6 gets 155. The
            ' background is a solid light yellow.
            If Me.Palette = paletteType.Contour Then
                lvlMap.FillContours = False
                lvlMap.showColorScale = False

                lvlMap.LabelFont.Color = CType(128, Surfer.srfColor)
                For i As Integer = 1 To maxLvl Step 1
                    Dim blue As Integer = (155 * (i - 1)) / (maxLvl - 1)
                    lvls(i).Line.ForeColor = RGB(0, 0, blue)
                Next
                c.BackgroundFill.Pattern = "Solid"
                c.BackGroundFill.ForeColor = RGB(255, 255, 191)
            Else
                lvlMap.FillContours = True
                lvlMap.ShowColorScale = True
                lvlMap.LabelFont.Color = Surfer.srfColor.srfColorBlack

                ' Filled modes apply the level file written by WriteLvlFile, replacing the levels
                ' Surfer generated for the grid.
                If Me.lvlFile IsNot Nothing AndAlso File.Exists(Me.lvlFile) Then
                    lvls.LoadFile(Me.lvlFile)
                End If
            End If

            lvlMap.LabelFont.Size = 6
            lvlMap.LabelTolerance = 10
            lvlMap.LabelLabelDist = 1.0
            lvlMap.LabelEdgeDist = 0.01

            lvlMap = Nothing

            ' The window is shown and zoomed only after the map is fully configured, so the user
            ' sees the finished plot.
            c.Select()
            sfApp.WindowState = Surfer.SrfWindowState.srfWindowStateNormal
            sfApp.Visible = True
            sfForm.Windows(1).Zoom(Surfer.SrfZoomTypes.srfZoomFitToWindow)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
