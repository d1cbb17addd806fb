Imports SyreRa.Common
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Steema.TeeChart
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles
Imports SyreRa.Common.Windows.Forms
Imports Steema.TeeChart.Tools
Imports Infragistics.Win.UltraWinGrid
Imports SyreRa.Reports
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinTabControl
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infragistics.Win.UltraWinToolbars
Imports System.IO
Imports System.Text
Imports System.Threading

Namespace BelvaTro.Forms
Partial Public Class EventData
    Inherits System.Windows.Forms.Form

    '' These are cache objects used to store and retrieve
    '' chart series data between view changes -- at present 
    '' (3/26/09) the Steema TeeChart 6 library is giving a hard 
    '' error when switching between tabs, we think it's a bug in 
    '' the third party library due to memory handling issues
    ''
    '' For now this will be done so it appears to work, but we
    '' expect to find a better (more performant) solution later.
    '' 3/30/09
    ''


    Private Sub AddSeries(ByRef selectedItem As ValueListItem, whichTable As String, axisPosition As WhichAxis, Optional cacheFlag As Boolean = True)

        If (selectedItem Is Nothing) Then
            Exit Sub
        End If

        Dim dt As DataTable = selectSeriesTable(whichTable)
        Dim selectSeries As String = selectedItem.DataValue.ToString()
        Dim seriesDescr As String

        If (dt IsNot Nothing AndAlso dt.Columns(selectSeries) IsNot Nothing) Then
            seriesDescr = dt.Columns(selectSeries).Caption
        Else
            seriesDescr = selectSeries
        End If

        '' if summary byte cache used, check existence here -- otherwise do not
        If (cacheFlag AndAlso existsCacheItem(selectSeries)) Then
            If (Message.Show(String.Format(My.BelvaTro.Resources.Series_Already_Exists, seriesDescr),
                             Message.Type.Information, seriesDescr, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button1) = DialogResult.No) Then
                Exit Sub
            End If
            ClearSeries(selectedItem)
        Else
            selectedItem.Tag = Nothing
        End If

        '' create a view with a row filter to get the data from this series
        Dim view As New DataView(EventDataSet().dt_basic_result)
        view.Sort = "depth ASC"
        view.RowFilter = String.Format("cas_rn = '{0}' and (reportable_yn is null or reportable_yn = 'Y')", selectSeries.Replace("'", "''"))

        '' check if any data matches this query, if not, skip processing
        If (view.Count < 1) Then
            Exit Sub
        End If

        '' we have some data -- lets create a line series
        Dim ser As HorizLine = Nothing

        '' check to see if we already have created this series
        '' otherwise new active series, and create new custom 
        '' axis

        Dim seriesCollection As List(Of Series) = m_SeriesDataCache
        Dim foundSeries As Boolean = False
        If (seriesCollection IsNot Nothing) Then
            Dim itor As List(Of Series).Enumerator = seriesCollection.GetEnumerator
            Dim nextSeries As Series
            Try
                Do While itor.MoveNext
                    nextSeries = itor.Current
                    If nextSeries.LabelMember = selectSeries Then
                        ser = nextSeries
                        ser.DataSource = view
                        chartControl.tChart.Series.Add(ser)
                        foundSeries = True
                        Exit Do
                    End If
                Loop
            Finally
                itor.Dispose()
            End Try
        End If

        '' series not previously created
        If (Not foundSeries) Then

            ser = New HorizLine(chartControl.tChart.Chart)

            Select Case whichTable
                Case "PROFILE"
                    '' profile series will be lines with pointers on the event line
                    ser.LinePen.Visible = True
                    ser.Pointer.Visible = True
                    ser.Pointer.Style = PointerStyles.Rectangle
                Case "SAMPLE"
                    '' sample series will be points floating to the "right" of event line
                    ser.LinePen.Visible = False
                    ser.Pointer.Visible = True
                    ser.Pointer.Style = NextSampleSymbol()
            End Select

            With ser

                .XValues.DataMember = "depth" '' this is the depth 
                .VertAxis = VerticalAxis.Both
                .YValues.DataMember = "result_value" '' this is the value
                .Title = If(dt IsNot Nothing AndAlso dt.Columns(selectSeries) IsNot Nothing, String.Format("{0} ({1})", seriesDescr, dt.Columns(selectSeries).ExtendedProperties.Item("unit")), seriesDescr)
                .DataSource = view

            End With

            '' since we use custom axes for each newly created serie, plot everything 
            '' using depth as the x (horizontal) dimension, and the value as y (vertical), 
            '' the default for a Series connected to a HorizLine, so pretend everything 
            '' is vertical
            ser.HorizAxis = HorizontalAxis.Custom
            '' remember to link this series to it's DB values for reference
            '' so tooltip (info popup in chart) can work
            ser.LabelMember = selectSeries

        End If

        '' create a separate axis for this series
        Dim customHorizAxis As Axis = New Axis(True, axisPosition = WhichAxis.Top, chartControl.tChart.Chart)
        chartControl.tChart.Axes.Custom.Add(customHorizAxis)

        With customHorizAxis
            .AxisPen.Color = ser.Color
            .Grid.Visible = False
        End With
        '' associate this axis with this series
        ser.CustomHorizAxis = customHorizAxis

        AdjustCustomAxes()

        '' we also need a link between item and series so we can change/remove
        '' the items
        selectedItem.Tag = ser

        '' if requested, cache this series
        If (cacheFlag) Then
            AddCacheItem(selectedItem, whichTable, axisPosition)
        End If

    End Sub


    Private Sub ClearSeries(ByRef selectedItem As ValueListItem)

        If (selectedItem Is Nothing) Then
            Exit Sub
        End If

        Dim ser As Series

        '' get stored argument data from ECS (event control set)
        Dim controlArgs As seriesControlArgs
        Dim selectSeries As String = selectedItem.DataValue.ToString
        '' first check our ECS for reloading charts
        Dim exists As Boolean = m_SeriesControlCache.ContainsKey(selectSeries)
        ser = Nothing
        If (exists) Then
            controlArgs = DirectCast(m_SeriesControlCache(selectSeries), seriesControlArgs)
            ser = DirectCast(controlArgs.seriesValue.Tag, Series)
        End If

        '' if not exists (series was not added), skip
        If (ser Is Nothing) Then
            Exit Sub
        End If

        chartControl.tChart.Chart.Axes.Custom.Remove(ser.CustomHorizAxis)
        chartControl.tChart.Chart.Series.Remove(ser)

        '' review axes positions
        AdjustCustomAxes()
        '' remove from cache as well
        RemoveCacheItem(selectedItem.DataValue.ToString())

    End Sub

    Private Sub AdjustCustomAxes()

        '' format and space all the custom axes so they 
        '' are the proper width
        Dim countTopAxes As Integer = 0
        Dim countBottomAxes As Integer = 0

        For Each axis As Axis In chartControl.tChart.Chart.Axes.Custom
            If (axis.OtherSide) Then
                axis.RelativePosition = countTopAxes * -1 * AXIS_WIDTH ' default top axis inverted offset
                countTopAxes += 1
            Else
                axis.RelativePosition = countBottomAxes * -1 * AXIS_WIDTH ' default bottom axis inverted offset
                countBottomAxes += 1
            End If
        Next

        With chartControl.tChart.Chart.Panel

            '' resize chart margins to add some whitespace for the axes
            .MarginTop = 3.75F + (countTopAxes * AXIS_WIDTH * MARGIN_FACTOR)
            .MarginBottom = 3.75F + (countBottomAxes * AXIS_WIDTH * MARGIN_FACTOR)

        End With

    End Sub

    '' resets the chart to an empty state
    Private Sub ClearChart()

        chartControl.tChart.Chart.Tools.Clear()
        chartControl.tChart.Chart.Series.Clear()
        chartControl.tChart.Chart.Axes.Custom.Clear()
        ClearNumberLine(numEpiThermo)
        ClearNumberLine(numThermoHypo)

    End Sub

    '' use the current state of the series cache
    '' to reload the chart
    Private Sub ReloadChartFromCache()

        ReadCacheFromDisk()
        If (numCacheItems() = 0) Then
            Exit Sub
        End If

        '' turn off drawing
        Dim copyCache As Hashtable = m_SeriesControlCache.Clone
        chartControl.Visible = False

        '' reset the chart
        ClearChart()

        '' load from the cache
        Dim itor As IDictionaryEnumerator = copyCache.GetEnumerator()
        Do While (itor.MoveNext())
            Dim nextSeriesArgs As seriesControlArgs = DirectCast(itor.Value, seriesControlArgs)
            AddSeries(nextSeriesArgs.seriesValue, nextSeriesArgs.seriesData, nextSeriesArgs.seriesAxis, False)
        Loop
        DrawNumberLine(numEpiThermo)
        DrawNumberLine(numThermoHypo)
        chartControl.Visible = True
        copyCache.Clear()

    End Sub

    Private Sub ClearNumberLine(ByVal numericEditor As UltraNumericEditor)

        If (numericEditor.Tag IsNot Nothing) Then
            Dim item As DrawLine = DirectCast(numericEditor.Tag, DrawLine)
            RemoveHandler item.DraggedLine, AddressOf drawLine_DraggedLine
            chartControl.tChart.Chart.Tools.Remove(item)
            item.Dispose()
            numericEditor.Tag = Nothing
        End If

    End Sub

    ''
    '' Sets up the legend, the depth series and the axes
    '' of the Profile chart
    Private Sub SetupChart

        '' clear out old content 
        ClearChart()

        '' hide the chart header
        chartControl.tChart.Chart.Header.Visible = False

        '' allow room for X Axes at top and bottom
        With chartControl.tChart.Chart.Panel
            .MarginBottom = 3.75
            .MarginTop = 3.75
        End With

        '' add a legend with event information -- use a string builder 
        '' for this
        Dim eventInfo As StringBuilder = New StringBuilder()
        eventInfo.AppendLine( _
            String.Format("Lake: {0}", txtLake.Text) _
        )
        eventInfo.AppendLine( _
            String.Format("Station: {0}", txtStation.Text) _
        )
        eventInfo.AppendLine( _
            String.Format("Date: {0:d}", dtEventDate.Value) _
        )

        With chartControl.tChart.Chart.Legend

            .LegendStyle = LegendStyles.Series
            .Alignment = LegendAlignments.Right
            .CheckBoxes = False
            .Title.Text = eventInfo.ToString()

        End With

        '' lake level (elevation vs depth for legibility)
        Dim maxElev, maxDepth As Double

        '' get the lake height entered on the form -- we will use this for 
        '' our bounding datum (max elevation -- might be different than 
        '' sample altitude, but likely not)
        maxElev = 0.0
        Double.TryParse(numLakeHeight.Value.ToString(), maxElev)
        '' if no lake height, use sample altitude as default
        If (maxElev = 0.0) Then
            Double.TryParse(numAltitude.Value.ToString(), maxElev)
        End If

        maxDepth = 0.0
        Double.TryParse(numLakeDepth.Value.ToString(), maxDepth)
        '' if no lake depth, use thermocline as default
        If (maxDepth = 0.0) Then
            Double.TryParse(numThermoHypo.Value.ToString(), maxDepth)
        End If

        '' add a series (line with points) giving the current depths sampled
        Dim depthSer As HorizLine = New HorizLine(chartControl.tChart.Chart)
        With depthSer
            Dim row As EventDataSet.dt_basic_resultRow
            For Each row In EventDataSet().dt_basic_result.Rows
                '' add a point at x = 0
                .Add(0, Convert.ToDouble(row.depth))
                '' keep track of depth extremes
                If (Convert.ToDouble(row.depth) > maxDepth) Then
                    maxDepth = Convert.ToDouble(row.depth)
                End If
            Next
            .VertAxis = VerticalAxis.Both
            .ShowInLegend = False
            .Title = String.Empty
            '' make the points invisible, but keep them as a data connection point
            .Opacity = 0
        End With

        '' now set up the axes
        With chartControl.tChart

            '' the left axis holds the Depth values for the measurements just taken
            With .Axes.Left
                .Title.Text = String.Format("Depth ({0})", cboElevUnit.Text)
                .Title.Angle = 90
                .Inverted = True
                .Automatic = False
                .AutomaticMaximum = False
                .AutomaticMinimum = False
                .Maximum = maxDepth
                .Minimum = 0.0
            End With

            '' the right axis holds the historical elevations we measured (altitude - depth) -- to see
            '' lake level errors or changes

            With .Axes.Right
                .Title.Text = String.Format("Elevation ({0})", cboElevUnit.Text)
                .Title.Angle = 90
                .Grid.Visible = False
                .Automatic = False
                .AutomaticMaximum = False
                .AutomaticMinimum = False
                .Maximum = maxElev
                .Minimum = maxElev - maxDepth
            End With

            '' we have no X values, so let's use a canned string to see 
            '' if we can hide this entirely -- we might want to show the
            '' discrete event date here
            With .Axes.Bottom
                .Title.Text = "foo"
                .Grid.Visible = False
                .Automatic = False
                .AutomaticMaximum = False
                .AutomaticMinimum = False
                .Maximum = 1.0
                .Minimum = 0.0
                .Ticks.Visible = False
                .TicksInner.Visible = False
            End With
        End With

    End Sub

    Private Sub DrawNumberLine(ByVal numericEditor As UltraNumericEditor)

        '' if number line already exists, update it
        If (numericEditor.Tag IsNot Nothing) Then
            Dim item As DrawLine = DirectCast(numericEditor.Tag, DrawLine)
            With item.Lines.Item(0)
                .StartPos.Y = numericEditor.Value
                .EndPos.Y = numericEditor.Value
            End With
        Else

            '' if line does not exist and value is > 0, draw the line
            Dim checkValue As Double = 0.0
            Double.TryParse(numericEditor.Value.ToString(), checkValue)
            If (checkValue > 0.0) Then

                Dim numberLine As New DrawLine(chartControl.tChart.Chart)
                AddHandler numberLine.DraggedLine, AddressOf drawLine_DraggedLine
                With numberLine
                    .EnableDraw = False
                    .EnableSelect = True '' allow line to be clicked
                    .Pen.Color = Color.Black
                    .Pen.Style = Drawing2D.DashStyle.Dash
                    .Pen.Width = 2
                End With

                '' add a line to the chart at the proper value
                Dim numberItem As New DrawLineItem(numberLine)
                numberItem.StartPos.X = Int32.MinValue
                numberItem.EndPos.X = Int32.MaxValue
                numberItem.StartPos.Y = checkValue
                numberItem.EndPos.Y = checkValue

                '' store as unique identifier in Tag
                numericEditor.Tag = numberLine

            End If
        End If

        '' must refresh control since the line will not update until then
        chartControl.tChart.Refresh()

    End Sub

    Private Sub drawLine_DraggedLine(ByVal sender As DrawLine)

        '' move the value of the editor that owns the dragged line
        If (sender Is numEpiThermo.Tag) Then
            numEpiThermo.Value = sender.Selected.StartPos.Y
        ElseIf (sender Is numThermoHypo.Tag) Then
            numThermoHypo.Value = sender.Selected.StartPos.Y
        End If

        '' finally, call Save Event to save the change

        SaveEvent(Nothing, Nothing)

    End Sub

    Private Sub numberLine_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        DrawNumberLine(DirectCast(sender, UltraNumericEditor))
    End Sub

    Private Sub toolbarManagerChart_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles toolbarManagerChart.ToolClick

        '' adjust options as necessary from click

        Dim seriesModProfile As ComboBoxTool = DirectCast(toolbarManagerChart.Tools("Profile.Series.List"), ComboBoxTool)
        Dim seriesModSample As ComboBoxTool = DirectCast(toolbarManagerChart.Tools("Sample.Series.List"), ComboBoxTool)
        Dim selectedItemProfile As ValueListItem = DirectCast(seriesModProfile.SelectedItem, ValueListItem)
        Dim selectedItemSample As ValueListItem = DirectCast(seriesModSample.SelectedItem, ValueListItem)

        Dim toolKey As String = e.Tool.Key

        Select Case toolKey

            Case "Profile.Series.Add.Top"
                AddSeries(selectedItemProfile, "PROFILE", WhichAxis.Top)
            Case "Profile.Series.Add.Bottom"
                AddSeries(selectedItemProfile, "PROFILE", WhichAxis.Bottom)
            Case "Profile.Series.Clear"
                If (selectedItemProfile IsNot Nothing) Then
                    ClearSeries(selectedItemProfile)
                    '' update displayed item values
                    seriesModProfile.SelectedItem = Nothing
                Else
                    Message.Show("Please select a profile series to clear.", Message.Type.Information, String.Empty, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
                End If

            Case "Profile.Series.Reset"
                seriesModProfile.SelectedItem = Nothing
                Dim item As ValueListItem
                For Each item In seriesModProfile.ValueList.ValueListItems
                    ClearSeries(item)
                Next

            Case "Sample.Series.Add.Top"
                AddSeries(selectedItemSample, "SAMPLE", WhichAxis.Top)
            Case "Sample.Series.Add.Bottom"
                AddSeries(selectedItemSample, "SAMPLE", WhichAxis.Bottom)

            Case "Sample.Series.Clear"
                If (selectedItemSample IsNot Nothing) Then
                    ClearSeries(selectedItemSample)
                    '' update displayed item values
                    seriesModSample.SelectedItem = Nothing
                Else
                    Message.Show("Please select a sample series to clear.", Message.Type.Information, String.Empty, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
                End If


            Case "Sample.Series.Reset"
                seriesModSample.SelectedItem = Nothing
                Dim item As ValueListItem
                For Each item In seriesModSample.ValueList.ValueListItems
                    ClearSeries(item)
                Next

        End Select

        '' update series cache -- we do it here since only
        '' now are we sure of the series adjustments
        WriteCacheToDisk()
        ReloadChartFromCache()

    End Sub

    '' if we never added the memberseries dictionaries, we make them now
    Private Sub ResetCache()
        If (m_SeriesControlCache Is Nothing) Then
            m_SeriesControlCache = New Hashtable
        End If
        If (m_SeriesDataCache Is Nothing) Then
            m_SeriesDataCache = New List(Of Series)
        End If
        m_SeriesControlCache.Clear()
        m_SeriesCacheLoaded = False
        m_SeriesCacheDirty = False
    End Sub

    '' how many items in the cache
    Private Function numCacheItems() As Integer

        If (m_SeriesControlCache Is Nothing) Then
            Return 0
        Else
            Return m_SeriesControlCache.Count
        End If

    End Function

    '' does an item exist?
    Private Function existsCacheItem(ByVal p_name As String) As Boolean
        If (m_SeriesControlCache Is Nothing) Then
            Return False
        Else
            Return m_SeriesControlCache.ContainsKey(p_name)
        End If
    End Function

    '' remove an item from the series cache 
    '' if it exists (silent fail)
    Private Sub RemoveCacheItem(ByVal p_name As String)

        If (existsCacheItem(p_name)) Then
            m_SeriesControlCache.Remove(p_name)
            m_SeriesCacheDirty = True
        End If

    End Sub

    ''
    '' build up a seriesControlArgs object -- this encapsulates
    '' everything about a series -- the contents are used to
    '' remake this series if needed, and it is serialized so
    '' the chart persists between event opens
    Private Sub AddCacheItem(ByRef p_item As ValueListItem, _
                             ByRef p_table As String, _
                             p_axis As WhichAxis)

        Dim argItem As seriesControlArgs
        argItem = New seriesControlArgs()

        '' in this case, no data is ever modified -- we 
        '' just resend the series info to the data set to 
        '' remake the chart object
        argItem.seriesValue = p_item
        '' use seriesName to identify a series in the cache
        argItem.seriesName = p_item.DataValue.ToString
        argItem.seriesAxis = p_axis
        argItem.seriesData = p_table

        '' remove any existing item (silent fail if no exist)
        RemoveCacheItem(argItem.seriesName)

        '' in ECS:
        m_SeriesControlCache.Add(argItem.seriesName, argItem)
        m_SeriesCacheDirty = True

    End Sub

    '' name of the cache file for the current lake
    Private Function CacheFileName() As String
        Return SyreRa.Common.Utilities.File.CleanFileName(String.Format("{0}\{1}.ecs", SyreRa.Common.Settings.GetLocalWorkingFolder(), txtLake.Text))
    End Function

    '' serialize the series argument data and the TeeChart 
    '' template to a binary cache file
    Private Sub WriteCacheToDisk

        If (Not m_SeriesCacheDirty) Then
            Exit Sub
        End If

        m_EventMutex.WaitOne()
        Dim cacheName As String = CacheFileName()

        '' remove the old cache file
        Try
            If (System.IO.File.Exists(cacheName)) Then
                System.IO.File.Delete(cacheName)
            End If
        Finally
            m_EventMutex.ReleaseMutex()
        End Try

        '' write the graph and arguments to the series cache -- the 
        '' graph is written as a chart template

        If (numCacheItems() > 0) Then

            '' detach the cached series from their data and
            '' remove all series that are not cached
            Dim theSeries As Series
            Dim theChart As TChart = chartControl.tChart
            Dim theSeriesCollection As SeriesCollection = theChart.Series
            Dim removeSeries As List(Of Series) = New List(Of Series)

            For Each theSeries In theSeriesCollection
                If (existsCacheItem(theSeries.LabelMember)) Then
                    theSeries.DataSource = Nothing
                Else
                    '' do the removal in a second loop
                    removeSeries.Add(theSeries)
                End If
            Next

            For Each theSeries In removeSeries
                theSeriesCollection.Remove(theSeries)
            Next

            Dim binChart As MemoryStream = New MemoryStream()
            theChart.Export.Template.Save(binChart)

            Dim stuffToCache As seriesControl

            '' Contents (chart template)
            stuffToCache.seriesChartBytes = binChart.ToArray()
            binChart.Close()
            binChart.Dispose()
            '' Contents (Hashtable of series arguments)
            stuffToCache.seriesArgs = m_SeriesControlCache
            '' write it all out to disk

            '' block other writes for the same Event object 
            '' as they go out to disk:
            m_EventMutex.WaitOne()

            '' binary serialize version; the file and the mutex are let go even if the write fails
            Dim cacheStreamBin As FileStream = Nothing
            Try
                cacheStreamBin = File.Open(cacheName, FileMode.Create, FileAccess.Write)
                Dim binCacheFormatter As BinaryFormatter = New BinaryFormatter
                binCacheFormatter.Serialize(cacheStreamBin, stuffToCache)
            Finally
                If (cacheStreamBin IsNot Nothing) Then cacheStreamBin.Close() : cacheStreamBin.Dispose()
                m_EventMutex.ReleaseMutex()
            End Try
        End If

        ResetCache()

    End Sub

    '' reads the cache object from disk
    Private Sub ReadCacheFromDisk()

        If (m_SeriesCacheLoaded) Then
            Exit Sub
        End If

        '' block other writes or reads of the Event chart
        '' object as they come from disk
        m_EventMutex.WaitOne()

        Dim cacheName As String = CacheFileName()
        If (Not File.Exists(cacheName)) Then
            m_EventMutex.ReleaseMutex()
            Exit Sub
        End If

        Dim binCacheFormatter As BinaryFormatter = New BinaryFormatter
        Dim cacheStreamBin As FileStream = Nothing
        Dim cachedSeriesBin As seriesControl = Nothing
        Try
            cacheStreamBin = File.Open(cacheName, FileMode.Open, FileAccess.Read)
            cachedSeriesBin = DirectCast(binCacheFormatter.Deserialize(cacheStreamBin), seriesControl)
        Finally
            '' the file and the mutex are let go even if the cache cannot be read
            If (cacheStreamBin IsNot Nothing) Then cacheStreamBin.Close() : cacheStreamBin.Dispose()
            m_EventMutex.ReleaseMutex()
        End Try

        '' read the ECS into a dictionary
        m_SeriesControlCache = cachedSeriesBin.seriesArgs

        '' read in the series objects to memory (faster to load 
        '' than to make each time)

        Dim tempChart As New TChart
        Dim stream As New MemoryStream(cachedSeriesBin.seriesChartBytes, False)
        tempChart.Import.Template.Load(stream)
        stream.Close()
        stream.Dispose()
        m_SeriesDataCache = New List(Of Series)
        Dim theSeriesCollection As SeriesCollection = tempChart.Series
        For Each nextSeries As Series In theSeriesCollection
            m_SeriesDataCache.Add(nextSeries)
        Next

        m_SeriesCacheLoaded = True

    End Sub

    Private Sub chartControl_AfterPropertyGrid(ByVal obj As Object) Handles chartControl.AfterPropertyGrid

        '' refresh after a property of a series has been modified (like color)
        m_SeriesCacheDirty = True
        WriteCacheToDisk()
        ReloadChartFromCache()

    End Sub

    Private Sub chartControl_PropertyValueChanged(ByVal senders() As Object, ByVal e As PropertyValueChangedEventArgs) Handles chartControl.PropertyValueChanged

        '' update custom axis color for all changed series
        For Each obj As Object In senders

            If (TypeOf obj Is HorizLine) Then
                Dim ser As HorizLine = DirectCast(obj, HorizLine)

                Dim label As String = e.ChangedItem.Label
                Select Case label

                    Case "Color"
                        If (ser.CustomHorizAxis IsNot Nothing) Then
                            ser.CustomHorizAxis.AxisPen.Color = e.ChangedItem.Value
                        End If

                End Select

            End If

        Next

    End Sub

    Private Sub ultraTabControl_ActiveTabChanged(ByVal sender As Object, ByVal e As ActiveTabChangedEventArgs) Handles ultraTabControl.ActiveTabChanged

        '' only draw number line if its Profile tab is activated
        If (e.Tab Is tabEventProfile.Tab) Then
            DrawNumberLine(numEpiThermo)
            DrawNumberLine(numThermoHypo)
        End If

    End Sub

End Class
End Namespace
