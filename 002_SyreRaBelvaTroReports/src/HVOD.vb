' Builds an Excel workbook for one lake facility with a results sheet and a chart sheet, using
' rows from the database function hvod_basic_results. Parameters are built lazily by initParams,
' which queries the open Connection for date bounds and the facility's start of summer, so
' Connection must be set before Parameters is first read. Execute swaps reversed dates, loads
' m_results through fillResults, and then calls BuildDataHVOD before buildChartHVOD. BuildDataHVOD
' writes the sheet and also fills m_analysis and m_rowStart, which buildChartHVOD then reads to
' pick the data rows and cell ranges it charts.
Imports System.ComponentModel
Imports SyreRa.Common
Imports SyreRa.Common.Data
Imports SyreRa.Common.Reports
Imports SyreRa.Reports
Imports Syncfusion.XlsIO

''' <summary>
''' GetReportInfo casts the first custom attribute returned for this class to DescriptionAttribute,
''' so adding another class-level attribute could make that cast fail.
''' </summary>
<Description("Lake HVOD Report")> _
Public Class HVOD
	Implements IUserReport, IReportEvent, IReportService

#Region " Member Variables "

	Protected m_connection As Connection
	Protected m_reportInfo As ReportInfo
	Protected m_userReportInfo As UserReportInfo
	Protected m_parameters As ParameterCollection
	Protected m_output As Output
	Protected m_message As String

	''' <summary>
	''' Worksheet row of the first per-year analysis row, set by BuildDataHVOD; buildChartHVOD
	''' builds its cell references from it, so it is only valid after BuildDataHVOD has run.
	''' </summary>
	Private m_rowStart As Integer

	''' <summary>
	''' Rows returned by hvod_basic_results; later code reads its sys_loc_code, analysis_year,
	''' analyte_type, result_date, result_value, result_unit, analysis_start, analysis_end,
	''' HVOD_rate and HVOD_unit columns.
	''' </summary>
	Private m_results As DataTable
	''' <summary>
	''' Per-year table built by BuildDataHVOD, including its AVG expression columns, and read again
	''' by buildChartHVOD.
	''' </summary>
	Private m_analysis As DataTable

	Private _reportEventInfo As ReportEventInfo

	''' <summary>
	''' One-based worksheet column numbers for the analysis table; colAnalHvodStd is also the last
	''' column, so titles, merges and underlines span columns 1 to 5.
	''' </summary>
	Private Const colAnalPeriod As Integer = 1
	Private Const colAnalYr As Integer = 2
	Private Const colAnalTemp As Integer = 3
	Private Const colAnalHvod As Integer = 4
	Private Const colAnalHvodStd As Integer = 5

#End Region

#Region " Constructors "

	''' <summary>
	''' Public constructor.
	''' </summary>
	Public Sub New()
		' Do nothing
	End Sub

#End Region

#Region " IReportEvent Implementation "

	Public Property ReportEventInfo() As ReportEventInfo Implements IReportEvent.ReportEventInfo
		Get
			Return _reportEventInfo
		End Get
		Set(ByVal value As ReportEventInfo)
			_reportEventInfo = value
		End Set
	End Property

#End Region

#Region " IReportService Implementation "

	''' <summary>
	''' Each of the three service views returns this same instance.
	''' </summary>
	Public ReadOnly Property IReport() As IReport Implements IReportService.IReport
		Get
			Return Me
		End Get
	End Property

	Public ReadOnly Property IReportEvent() As IReportEvent Implements IReportService.IReportEvent
		Get
			Return Me
		End Get
	End Property

	Public ReadOnly Property IUserReport() As IUserReport Implements IReportService.IUserReport
		Get
			Return Me
		End Get
	End Property

#End Region

#Region " IUserReport Implementation "

	Public Property Connection() As Connection Implements IUserReport.Connection
		Get
			Return m_connection
		End Get
		Set(ByVal value As Connection)
			m_connection = value
		End Set
	End Property

	''' <summary>
	''' Ids are -1, the kind is "class", and the locator string is the executing assembly name, a
	''' comma, then the full type name; the display text comes from the Description attribute on the
	''' class.
	''' </summary>
	Protected Overridable Function GetReportInfo() As ReportInfo
		Return New ReportInfo( _
			-1, Me.GetType.Name, _
			"class", String.Empty, -1, _
			Reflection.Assembly.GetExecutingAssembly.GetName.Name + "," + Me.GetType.FullName, _
			DirectCast(Me.GetType.GetCustomAttributes(False)(0), DescriptionAttribute).Description)
	End Function

	Public ReadOnly Property Message() As String Implements IUserReport.Message
		Get
			Return m_message
		End Get
	End Property

	Public ReadOnly Property Output() As Output Implements IUserReport.Output
		Get
			Return m_output
		End Get
	End Property

	Public Property Parameters() As ParameterCollection Implements IUserReport.Parameters
		Get
			' The first read builds the default set through initParams, which runs database
			' queries, so a caller that assigns its own collection first skips those queries.
			If m_parameters Is Nothing Then
				initParams()
			End If
			Return m_parameters
		End Get
		Set(ByVal value As ParameterCollection)
			m_parameters = value
		End Set
	End Property

	Public Property ReportInfo() As ReportInfo Implements IUserReport.ReportInfo
		Get
			' Built on first read and cached until a caller assigns a different value.
			If m_reportInfo Is Nothing Then
				m_reportInfo = GetReportInfo()
			End If
			Return m_reportInfo
		End Get
		Set(ByVal value As ReportInfo)
			m_reportInfo = value
		End Set
	End Property

	Public Property UserReportInfo() As UserReportInfo Implements IUserReport.UserReportInfo
		Get
			Return m_userReportInfo
		End Get
		Set(ByVal value As UserReportInfo)
			m_userReportInfo = value
		End Set
	End Property

	''' <summary>
	''' The numbers match the analyte_type column in m_results; HVOD is never looked up by number,
	''' because myResultUnits reads HVOD_unit for it instead.
	''' </summary>
	Private Enum analyteTypes
		Temperature = 1
		DOmg        = 2
		DOpc        = 3
		Chla        = 4
		TP          = 5
		TN          = 6
		HVOD        = 7
	End Enum

	''' <summary>
	''' Reads the facility's start_of_summer. A DBNull result turns into an empty string through
	''' ToString, so TryParse fails and May 1 is returned; initParams uses only the month and day,
	''' so the year 2000 has no effect.
	''' </summary>
	Private Function mySoSDate() As DateTime
		Dim tempDate As DateTime

		Dim facilityId As String = CStr(Connection.FacilityId)
		Dim sqlSoS As String = String.Format( _
			"SELECT start_of_summer FROM dt_facility WHERE facility_id={0}", _
			facilityId)
		Dim startDate As String = Connection.ExecuteScalar(sqlSoS).ToString()

		Try
			If DateTime.TryParse(startDate, tempDate) Then Return tempDate
			Return New DateTime(2000, 5, 1)
		Catch
			Return New DateTime(2000, 5, 1)
		End Try
	End Function

	''' <summary>
	''' Only "MIN" or "MAX", in any case, replace the parameter's default. That word is placed into
	''' the SQL as the aggregate over the facility's result dates, and COALESCE returns the current
	''' date when the facility has no results.
	''' </summary>
	Private Sub setMyDateBound(ByRef p_dateParam As DateParameter, ByVal p_dateSel As String)
		Dim keepDefault As Boolean

		Select Case p_dateSel.ToUpper()
			Case "MIN", "MAX"
				keepDefault = False
			Case Else
				keepDefault = True
		End Select

		If keepDefault Then
		Else
			Dim facilityID As String = CStr(Connection.FacilityId)
			Dim sqlBoundDate As String = String.Format( _
				"SELECT COALESCE({0}(RESULT_DATE),GETDATE()) FROM dt_basic_result WHERE facility_id={1}", _
				p_dateSel.ToUpper(), facilityID)
			' Oracle has no GETDATE, so the current-date fallback is rewritten to SYSDATE.
			If TypeOf (Connection) Is OracleConnection Then
				sqlBoundDate = sqlBoundDate.Replace("GETDATE()", "SYSDATE")
			End If
			p_dateParam.Value = Connection.ExecuteScalar(sqlBoundDate)
		End If

	End Sub

	''' <summary>
	''' Makes start_date no later than end_date by exchanging the raw parameter values, for example
	''' a start of 2021-06-01 and an end of 2020-01-01 trade places. A value that CDate cannot
	''' convert throws, and Execute then reports that exception's message.
	''' </summary>
	Private Sub swapMyReversedDates()
		Dim paramCol As ParameterCollection = Me.Parameters
		If Not paramCol Is Nothing Then
			Dim stDateP As DateParameter = DirectCast(paramCol.FindParameter("start_date"), DateParameter)
			Dim enDateP As DateParameter = DirectCast(paramCol.FindParameter("end_date"), DateParameter)
			Dim stDate As Date = CDate(stDateP.Value)
			Dim enDate As Date = CDate(enDateP.Value)
			If stDate > enDate Then
				Dim swapValue As Object = stDateP.Value
				stDateP.Value = enDateP.Value
				enDateP.Value = swapValue
			End If
		End If
	End Sub

	''' <summary>
	''' All or nothing: the parameters are added in the order of p_paramNames, but if any one name
	''' is not found the whole call returns Nothing.
	''' </summary>
	Private Function fetchParams(ByRef p_paramNames As String()) As ParameterCollection
		Dim outCol As ParameterCollection = New ParameterCollection()
		Dim param As Parameter

		For Each thisParam As String In p_paramNames
			param = Me.Parameters.FindParameter(thisParam)
			If Not param Is Nothing Then
				outCol.Add(param)
			Else
				Return Nothing
			End If
		Next

		Return outCol
	End Function

	''' <summary>
	''' Throws when any required parameter is missing; otherwise m_results is replaced by whatever
	''' the named database function returns.
	''' </summary>
	Private Sub fillResults(ByVal p_whichTable As String)
		Dim paramNames As String() = New String() {}
		Dim paramCol As ParameterCollection

		paramNames = New String() {"facility_id", "sys_loc_code", "location_groups", "start_date", "end_date", "sos_month", "sos_day"}
		paramCol = fetchParams(paramNames)

		If paramCol Is Nothing Then Throw New Exception(String.Format("Missing params needed to call function '{0}'", p_whichTable))
		m_results = Connection.ExecuteFunction(p_whichTable, paramCol)
	End Sub

	''' <summary>
	''' The overloads all return True only for a non-null table, array or row set with at least one
	''' entry.
	''' </summary>
	Private Function myResultsExist(ByRef p_dt As DataTable) As Boolean
		Return Not p_dt Is Nothing AndAlso p_dt.Rows.Count > 0
	End Function

	Private Function myResultsExist() As Boolean
		Return myResultsExist(m_results)
	End Function

	Private Function myResultsExist(ByRef p_array As Object()) As Boolean
		Return Not p_array Is Nothing AndAlso p_array.Count > 0
	End Function

	Private Function myResultsExist(ByRef p_rows As DataRow()) As Boolean
		Return Not p_rows Is Nothing AndAlso p_rows.Count > 0
	End Function

	''' <summary>
	''' Returns the distinct non-null values of a column in m_results, sorted by SortedDictionary's
	''' default comparer, so the column's values must be comparable with one another. Only the keys
	''' are used; the stored value is just a placeholder.
	''' </summary>
	Private Function selectDistinctValues(ByVal p_colName As String) As Object()
		If Not myResultsExist() Then Return Nothing

		Dim dt As DataTable = m_results
		Dim oList As SortedDictionary(Of Object, Object) = _
			New SortedDictionary(Of Object, Object)
		Dim i As Integer
		Dim returnList As Object()

		For Each dr As DataRow In dt.Rows
			Dim thisValue As Object = dr(p_colName)
			If Not thisValue Is Nothing AndAlso _
					Not thisValue Is DBNull.Value AndAlso _
					Not oList.ContainsKey(thisValue) Then
				oList.Add(thisValue, p_colName)
			End If
		Next

		' ReDim takes an upper bound, so three keys give bound 2 and three slots.
		i = oList.Keys.Count
		If i > 0 Then i -= 1

		ReDim returnList(i)
		oList.Keys.CopyTo(returnList, 0)
		Return returnList
	End Function

	''' <summary>
	''' Joins the values with ", ", for example A, B, C becomes "A, B, C"; a null or empty array
	''' gives an empty string.
	''' </summary>
	Private Function myValueList(ByRef p_srcValues As Object()) As String
		If Not myResultsExist(p_srcValues) Then Return String.Empty

		Dim sb As Text.StringBuilder = New Text.StringBuilder()
		Dim i As Integer = 0
		Dim j As Integer = p_srcValues.Count - 1

		For Each thisValue As Object In p_srcValues
			sb.Append(thisValue.ToString())
			If i < j Then sb.Append(", ")
			i += 1
		Next

		Return sb.ToString()
	End Function

	Private Function myResultUnits(ByVal p_whichAnalyte As analyteTypes) As String
		' Returned unchanged when there are no results or no row of the requested analyte type.
		Dim returnVal As String = "*** UNKNOWN ***"
		Dim rows As DataRow()
		Dim whichAnalyte As Integer

		If Not myResultsExist() Then Return returnVal

		If p_whichAnalyte = analyteTypes.HVOD Then
			' The HVOD unit comes from the first result row, whatever that row's analyte type is.
			returnVal = CStr(m_results.Rows(0).Item("HVOD_unit"))
		Else
			whichAnalyte = CInt(p_whichAnalyte)
			rows = m_results.Select(String.Format("analyte_type={0}", whichAnalyte))
			If Not rows Is Nothing AndAlso rows.Length > 0 Then
				returnVal = rows(0).Item("result_unit").ToString()
			End If
		End If

		Return returnVal
	End Function

	''' <summary>
	''' Arithmetic mean of one column over the given rows; it returns 0 for a null or empty set.
	''' </summary>
	Private Function myAvgValue(ByRef p_rows As DataRow(), ByVal p_colName As String) As Double
		Dim outVal As Double = 0
		Dim numVal As Double
		Dim theSum As Double
		Dim theCount As Double

		If Not myResultsExist(p_rows) Then Return outVal

		theSum = 0
		theCount = 0

		For Each thisRow As DataRow In p_rows
			Try
				' CStr throws on a DBNull cell, so the Catch skips that row before it is counted.
				Double.TryParse( _
					CStr(thisRow.Item(p_colName)), numVal)
				theCount += 1
				theSum += numVal
			Catch
			End Try
		Next

		If theCount > 0 Then
			outVal = theSum / theCount
		Else
			outVal = 0
		End If

		Return outVal
	End Function

	''' <summary>
	''' Adds in order a hidden facility id, station and station-group pick lists, start and end
	''' dates, and start-of-summer month and day. It uses m_connection directly, so the connection
	''' must already be assigned.
	''' </summary>
	Private Sub initParams()
		If m_parameters Is Nothing Then m_parameters = New ParameterCollection

		Dim param As Parameter = New Parameter("@facility_id", "facility_id", String.Empty, CStr(m_connection.FacilityId), String.Empty)
		param.IsVisible = Parameter.Visibility.Never
		m_parameters.Add(param)

		param = New ListParameter("@sys_loc_code", "Station (Location)\Individual(s):", "Select one or more stations (i.e. locations).", String.Empty, String.Empty)
		With DirectCast(param, ListParameter)
			.SetListSource(m_connection, "SELECT sys_loc_code, loc_name FROM dt_location WHERE facility_id = @facility_id ORDER BY loc_name")
		End With
		param.DisplayType = Parameter.DisplayTypes.DualListBox
		m_parameters.Add(param)

		param = New ListParameter("@location_groups", "Station (Location)\Group(s):", "Select one or more station groups.", String.Empty, String.Empty)
		With DirectCast(param, ListParameter)
			' The COALESCE keeps groups whose facility_id is null as well as the facility's own
			' groups, because a null facility_id compares as @facility_id.
			.SetListSource(m_connection, "select group_code from rt_group where group_type = 'sys_loc_code' and coalesce(facility_id,@facility_id) = @facility_id")
		End With
		param.DisplayType = Parameter.DisplayTypes.DualListBox
		m_parameters.Add(param)

		' The one-year-ago default is replaced by the earliest result date, or by today when the
		' facility has no results.
		Dim startDateParam As DateParameter = New DateParameter("@start_date", "Date Range\Start:", String.Empty, CStr(Date.Now.AddYears(-1)), String.Empty)
		setMyDateBound(startDateParam, "MIN")
		m_parameters.Add(startDateParam)

		Dim startDate As Date
		Dim sYear As Integer
		Try
			Date.TryParse(CStr(startDateParam.Value), startDate)
			sYear = startDate.Year
		Catch ex As Exception
			sYear = Date.Now.Year - 1
		End Try

		Dim endDateParam As DateParameter = New DateParameter("@end_date", "Date Range\End:", String.Empty, CStr(Date.Now), String.Empty)
		' Likewise, the end date becomes the latest result date, or today when there are none.
		setMyDateBound(endDateParam, "MAX")
		m_parameters.Add(endDateParam)

		' Only the month and day are passed on as the start-of-summer parameters.
		Dim sosDate As DateTime = mySoSDate()
		param = New Parameter("@sos_month", "Start of Summer\Month:", String.Empty, CStr(sosDate.Month), String.Empty)
		m_parameters.Add(param)

		param = New Parameter("@sos_day", "Start of Summer\Day:", String.Empty, CStr(sosDate.Day), String.Empty)
		m_parameters.Add(param)
	End Sub

	''' <summary>
	''' Layout: title on row 1, lake, stations and dates on rows 3 to 5, a three-row header on rows
	''' 8 to 10, and per-year rows from row 13, followed by an averages row two rows below the last
	''' year. The per-year table is built first in m_analysis and then written out, because the
	''' temperature correction needs the all-year average.
	''' </summary>
	Private Sub BuildDataHVOD(ByRef p_wkd As IWorksheet)
		If Not myResultsExist() Then Exit Sub

		Dim dt As DataTable
		Dim srcData As DataTable
		Dim row As DataRow, row2 As DataRow
		Dim rng As IRange
		Dim rowIdx As Integer
		Dim lastColIdx As Integer
		Dim i As Integer
		Dim startDate As String
		Dim endDate As String
		Dim yearTempAvg As Double
		Dim hvodRateAvg As Double
		Dim hvodRateStdAvg As Double
		Dim tempAvg As Double
		Dim tempAvgAll As Double
		Dim yearRows As DataRow()
		Dim filterYears As String
		Dim myFilter As String
		Dim analyteType As Integer
		Dim hvodRows As DataRow()
		Dim tempUnit As String
		Dim rateUnit As String
		Dim dcTemp As DataColumn
		Dim valList As Object()
		Dim timeSeriesRange As String
		Dim reg As SyreRa.Reports.Graphs.Regression
		Dim yearList As Object()
		Dim y As Object

		srcData = m_results
		lastColIdx = colAnalHvodStd
		rowIdx = 1

		' Title
		rng = p_wkd.Range(rowIdx, 1)
		rng.Text = "HVOD Analysis"
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.CellStyle.Font.Size = 14
		rng = p_wkd.Range(rowIdx, 1, rowIdx, lastColIdx)
		rng.Borders(ExcelBordersIndex.EdgeBottom).LineStyle = ExcelLineStyle.Thin
		rng.Merge()

		rowIdx += 2

		' Facility Name
		rng = p_wkd.Range(rowIdx, 1)
		rng.CellStyle.Font.Bold = True
		rng.Text = "Lake:"
		rng = p_wkd.Range(rowIdx, 2)
		rng.Text = Connection.ExecuteScalar("SELECT facility_name FROM dt_facility WHERE facility_id = " & Connection.FacilityId).ToString()

		rowIdx += 1

		valList = selectDistinctValues("sys_loc_code")
		rng = p_wkd.Range(rowIdx, 1)
		rng.CellStyle.Font.Bold = True
		' One station gives a singular label; two or more give "Stations:".
		If valList.Count < 2 Then
			rng.Text = "Station:"
		Else
			rng.Text = "Stations:"
		End If
		rng = p_wkd.Range(rowIdx, 2)
		rng.Text = myValueList(valList)

		rowIdx += 1

		' Start Date
		rng = p_wkd.Range(rowIdx, 1)
		rng.CellStyle.Font.Bold = True
		rng.Text = "Date From:"
		rng = p_wkd.Range(rowIdx, 2)
		rng.HorizontalAlignment = ExcelHAlign.HAlignLeft
		rng.Value = CStr(Me.Parameters.FindParameter("start_date").Value)

		' End Date
		rng = p_wkd.Range(rowIdx, 3)
		rng.CellStyle.Font.Bold = True
		rng.Text = "Date To:"
		rng = p_wkd.Range(rowIdx, 4)
		rng.HorizontalAlignment = ExcelHAlign.HAlignLeft
		rng.Value = CStr(Me.Parameters.FindParameter("end_date").Value)

		rowIdx += 1

		' Underline
		rng = p_wkd.Range(rowIdx, 1, rowIdx, lastColIdx)
		rng.Borders(ExcelBordersIndex.EdgeBottom).LineStyle = ExcelLineStyle.Thin

		rowIdx += 2

		' Column header
		rng = p_wkd.Range(rowIdx, colAnalPeriod)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Analysis"
		rng = p_wkd.Range(rowIdx, colAnalYr)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Analysis"
		rng = p_wkd.Range(rowIdx, colAnalTemp)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Average"
		rng = p_wkd.Range(rowIdx, colAnalHvod)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Observed DO"
		rng = p_wkd.Range(rowIdx, colAnalHvodStd)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Observed Rate"

		rowIdx += 1
		rng = p_wkd.Range(rowIdx, colAnalPeriod)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Period"
		rng = p_wkd.Range(rowIdx, colAnalYr)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Year"
		rng = p_wkd.Range(rowIdx, colAnalTemp)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Temperature"
		rng = p_wkd.Range(rowIdx, colAnalHvod)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "Depletion Rate"

		tempUnit = myResultUnits(analyteTypes.Temperature)
		rng = p_wkd.Range(rowIdx, colAnalHvodStd)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		yearList = selectDistinctValues("analysis_year")
		' Points at the averages row, where the all-year mean temperature is written. Here rowIdx
		' is 9 and data starts at 13, so N years end at row 12+N, the underline follows, and
		' averages sit at 15+N; with 3 years that is 9+3+6 = 18. The sum stays correct only while
		' every listed year produces one row.
		i = rowIdx + yearList.Count + 6
		' Builds a worksheet formula so the header shows the reference temperature of the
		' corrected column, formatted like the data cells and followed by the temperature unit.
		timeSeriesRange = String.Format("={0}&TEXT({1},{2})&{3}", _
				"""Corrected to """, _
				SyreRa.Common.Utilities.String.GetExcelColumnName(colAnalTemp) & CStr(i), _
				"""##.##""", _
				""" " & tempUnit & """")
		rng.Value = timeSeriesRange

		rowIdx += 1

		rng = p_wkd.Range(rowIdx, colAnalPeriod)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "(days)"
		rng = p_wkd.Range(rowIdx, colAnalYr)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "(yr)"
		rng = p_wkd.Range(rowIdx, colAnalTemp)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "(" & tempUnit & ")"

		rateUnit = myResultUnits(analyteTypes.HVOD)
		rng = p_wkd.Range(rowIdx, colAnalHvod)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "(" & rateUnit & ")"

		rng = p_wkd.Range(rowIdx, colAnalHvodStd)
		rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
		rng.CellStyle.Font.Bold = True
		rng.Text = "(" & rateUnit & ")"

		rowIdx += 1

		rng = p_wkd.Range(rowIdx, 1, rowIdx, lastColIdx)
		rng.Borders(ExcelBordersIndex.EdgeBottom).LineStyle = ExcelLineStyle.Thin

		rowIdx += 2

		' Build analysis table.
		dt = New DataTable("hvod_analysis")
		dcTemp = New DataColumn("analysis_period", GetType(String))
		dt.Columns.Add(dcTemp)
		dcTemp = New DataColumn("analysis_year", GetType(Integer))
		dt.Columns.Add(dcTemp)
		dcTemp = New DataColumn("avg_temp", GetType(Double))
		dt.Columns.Add(dcTemp)
		dcTemp = New DataColumn("hvod_rate", GetType(Double))
		dt.Columns.Add(dcTemp)
		dcTemp = New DataColumn("hvod_rate_std", GetType(Double))
		dt.Columns.Add(dcTemp)
		m_analysis = dt

		' Every year in yearList comes from m_results, so its row filter always finds rows; the
		' first row supplies that year's analysis_start and analysis_end.
		For Each y In yearList
			filterYears = String.Format("analysis_year={0}", y.ToString())
			yearRows = srcData.Select(filterYears)

			If myResultsExist(yearRows) Then
				row = yearRows(0)

				startDate = CDate(row("analysis_start")).Date.ToString("d")
				endDate = CDate(row("analysis_end")).Date.ToString("d")

				analyteType = analyteTypes.Temperature
				myFilter = String.Format("analyte_type={0}", analyteType)
				hvodRows = srcData.Select(filterYears & " AND " & myFilter)
				' Mean result_value over that year's temperature rows (analyte_type 1).
				tempAvg = myAvgValue(hvodRows, "result_value")

				analyteType = analyteTypes.DOmg
				myFilter = String.Format("analyte_type={0}", analyteType)
				hvodRows = srcData.Select(filterYears & " AND " & myFilter)

				' The year's DO rows (analyte_type 2) are fitted against result_date, and reg.m
				' from that fit is multiplied by the first row's HVOD_rate to give the value
				' stored as hvod_rate.
				If myResultsExist(hvodRows) Then
					' Calculate regression
					reg = New SyreRa.Reports.Graphs.Regression
					' Get regression data.
					reg.GetRegressionValuesFromData( _
						hvodRows, _
						"result_date", "result_value", True)
					hvodRateAvg = CDbl(hvodRows(0).Item("HVOD_rate"))
					hvodRateStdAvg = reg.m * hvodRateAvg
				Else
					' A year with no DO rows gets a rate of 0.
					hvodRateStdAvg = 0
				End If

				row2 = dt.NewRow()
				row2.Item("analysis_period") = startDate & " - " & endDate
				row2.Item("analysis_year") = y
				row2.Item("avg_temp") = tempAvg
				row2.Item("hvod_rate") = hvodRateStdAvg
				dt.Rows.Add(row2)
			End If
		Next

		' Dump analysis table to excel.
		If myResultsExist(dt) Then
			' Expression columns repeat the same aggregate over all rows on every row, so row 0
			' gives the overall mean, for example avg_temp values 6, 8 and 10 give 8.
			dt.Columns.Add("_allTempAvg", GetType(Double), "AVG(avg_temp)")
			dt.Columns.Add("_allHvodAvg", GetType(Double), "AVG(hvod_rate)")
			tempAvgAll = CDbl(dt.Rows(0).Item("_allTempAvg"))
		End If

		m_rowStart = rowIdx
		' Writes each year and fills hvod_rate_std in place; this must happen before
		' _allHvodStdAvg is added and before buildChartHVOD fits hvod_rate_std.
		For Each row In dt.Rows
			rng = p_wkd.Range(rowIdx, colAnalPeriod)
			rng.Text = CStr(row.Item("analysis_period"))

			rng = p_wkd.Range(rowIdx, colAnalYr)
			rng.Value = CStr(row.Item("analysis_year"))

			rng = p_wkd.Range(rowIdx, colAnalTemp)
			rng.NumberFormat = "##.##"
			yearTempAvg = CDbl(row.Item("avg_temp"))
			rng.Value = CStr(yearTempAvg)

			rng = p_wkd.Range(rowIdx, colAnalHvod)
			rng.NumberFormat = "##.##"
			hvodRateAvg = CDbl(row.Item("hvod_rate"))
			rng.Value = CStr(hvodRateAvg)

			rng = p_wkd.Range(rowIdx, colAnalHvodStd)
			rng.NumberFormat = "##.##"
			' Corrects each year's rate to the all-year average temperature with a factor of
			' 1.0718 per degree of difference. Here yearTempAvg holds that year's avg_temp. Example:
			' average 8, year 6, so 1.0718^2 ≈ 1.149, and a rate of 0.050 becomes about 0.057.
			' Years colder than average are scaled up and warmer years are scaled down.
			hvodRateStdAvg = hvodRateAvg * ((1.0718) ^ (tempAvgAll - yearTempAvg))
			rng.Value = CStr(hvodRateStdAvg)

			row.Item("hvod_rate_std") = hvodRateStdAvg

			rowIdx += 1
		Next

		' Average row
		If myResultsExist(dt) Then
			' Added only after the loop, so it averages the finished corrected rates.
			dt.Columns.Add("_allHvodStdAvg", GetType(Double), "AVG(hvod_rate_std)")

			rng = p_wkd.Range(rowIdx, 1, rowIdx, lastColIdx)
			rng.Borders(ExcelBordersIndex.EdgeBottom).LineStyle = ExcelLineStyle.Thin

			rowIdx += 2

			rng = p_wkd.Range(rowIdx, colAnalPeriod)
			rng.HorizontalAlignment = ExcelHAlign.HAlignCenter
			rng.CellStyle.Font.Bold = True
			rng.Text = "Averages"

			rng = p_wkd.Range(rowIdx, colAnalTemp)
			rng.NumberFormat = "##.##"
			rng.Value = CStr(dt.Rows(0).Item("_allTempAvg"))

			rng = p_wkd.Range(rowIdx, colAnalHvod)
			rng.NumberFormat = "##.##"
			rng.Value = CStr(dt.Rows(0).Item("_allHvodAvg"))

			rng = p_wkd.Range(rowIdx, colAnalHvodStd)
			rng.NumberFormat = "##.##"
			rng.Value = CStr(dt.Rows(0).Item("_allHvodStdAvg"))

			rowIdx += 1
		End If

		rng = p_wkd.Range(rowIdx, 1, rowIdx, lastColIdx)
		rng.Borders(ExcelBordersIndex.EdgeBottom).LineStyle = ExcelLineStyle.Thin

		' A failure to set column widths is ignored so the rest of the workbook is still produced.
		Try
			p_wkd.SetColumnWidth(colAnalPeriod, 20)
			p_wkd.SetColumnWidth(colAnalYr, 10)
			p_wkd.SetColumnWidth(colAnalTemp, 12)
			p_wkd.SetColumnWidth(colAnalHvod, 14)
			p_wkd.SetColumnWidth(colAnalHvodStd, 20)
		Catch
		End Try
	End Sub

	''' <summary>
	''' Adds two scatter series to the chart sheet, taking the years from column 2 and plotting
	''' column 4 (observed) and column 5 (corrected), each with a linear trendline. The ranges cover
	''' m_rowStart through m_rowStart plus row count minus one, for example rows 13 to 15 for three
	''' years.
	''' </summary>
	Private Sub buildChartHVOD(ByRef p_wkd As IWorksheet, ByRef p_wkc As IChart)
		Dim dt As DataTable = m_analysis
		Dim theRows As DataRow()

		Dim strTitle As String
		Dim reg As SyreRa.Reports.Graphs.Regression
		Dim regAll As SyreRa.Reports.Graphs.Regression
		Dim idx As Integer
		Dim iRow As Integer
		Dim iBeg As Integer
		Dim iEnd As Integer
		Dim tempAvgAll As Double
		Dim tempLab As String
		Dim eqProv As String
		Dim eqStnd As String
		Dim oSerie As IChartSerie
		Dim rng As IRange
		Dim trendLine As IChartTrendLine

		If Not myResultsExist(dt) Then Return

		idx = dt.Rows.Count
		If idx < 1 Then Return

		theRows = dt.Select()
		reg = New SyreRa.Reports.Graphs.Regression()
		reg.GetRegressionValuesFromData(theRows, "analysis_year", "hvod_rate", False)

		regAll = New SyreRa.Reports.Graphs.Regression()
		regAll.GetRegressionValuesFromData(theRows, "analysis_year", "hvod_rate_std", False)

		' Every row holds the same _allTempAvg, so row 0 is enough to label the reference
		' temperature.
		tempAvgAll = CDbl(dt.Rows(0).Item("_allTempAvg"))
		tempLab = String.Format("{0:##.##}", tempAvgAll) & " " & myResultUnits(analyteTypes.Temperature)

		eqProv = SyreRa.Reports.Graphs.Calculations.SetEquationText("HVOD Regression:", reg.B, reg.m, reg.R, reg.PValue)
		eqStnd = SyreRa.Reports.Graphs.Calculations.SetEquationText(String.Format("HVOD at {0} Regression:", tempLab), regAll.B, regAll.m, regAll.R, regAll.PValue)

		strTitle = "HVOD Rate"
		p_wkc.ChartTitle = strTitle
		p_wkc.ChartTitleArea.Text = strTitle

		iEnd = dt.Rows.Count - 1
		iBeg = m_rowStart
		iRow = iBeg + iEnd

		' Chart Provisional Rate
		oSerie = p_wkc.Series.Add(ExcelChartType.Scatter_Markers)
		oSerie.Name = "HVOD (obs)"
		rng = p_wkd.Range(iBeg, 1, iRow, 1)

		' Series ranges are built as absolute sheet-qualified references such as
		' 'report'!$B13:$B15, using the worksheet's own name.
		oSerie.CategoryLabels = p_wkd.Range(String.Format("'{0}'!${3}{1}:${3}{2}", p_wkd.Name, iBeg, iRow, SyreRa.Common.Utilities.String.GetExcelColumnName(colAnalYr)))
		p_wkc.PrimaryCategoryAxis.TickLabelPosition = ExcelTickLabelPosition.TickLabelPosition_Low

		' Values from Provisional Rate
		rng = p_wkd.Range(iBeg, 3, iRow, 3)
		oSerie.Values = p_wkd.Range(String.Format("'{0}'!${3}{1}:${3}{2}", p_wkd.Name, iBeg, iRow, SyreRa.Common.Utilities.String.GetExcelColumnName(colAnalHvod)))

		trendLine = oSerie.TrendLines.Add(ExcelTrendLineType.Linear)
		trendLine.DisplayEquation = True
		trendLine.DisplayRSquared = True
		trendLine.Name = "HVOD Regression (obs)"

		' Standardized Rate
		oSerie = p_wkc.Series.Add(ExcelChartType.Scatter_Markers)
		oSerie.Name = "HVOD (std)"
		rng = p_wkd.Range(iBeg, 1, iRow, 1)

		oSerie.CategoryLabels = p_wkd.Range(String.Format("'{0}'!${3}{1}:${3}{2}", p_wkd.Name, iBeg, iRow, SyreRa.Common.Utilities.String.GetExcelColumnName(colAnalYr)))
		rng = p_wkd.Range(iBeg, 3, iRow, 3)
		oSerie.Values = p_wkd.Range(String.Format("'{0}'!${3}{1}:${3}{2}", p_wkd.Name, iBeg, iRow, SyreRa.Common.Utilities.String.GetExcelColumnName(colAnalHvodStd)))

		trendLine = oSerie.TrendLines.Add(ExcelTrendLineType.Linear)
		trendLine.DisplayEquation = True
		trendLine.DisplayRSquared = True
		trendLine.Name = "HVOD Regression (std)"

	End Sub

	''' <summary>
	''' The order matters: dates are swapped before the query, the data sheet is written before the
	''' chart that reads its rows and m_rowStart, and the output is set only after the workbook
	''' saves. Any exception leaves the output as Nothing and puts its message in Message.
	''' </summary>
	Public Sub Execute(ByVal p_facilityId As Integer, ByVal p_eBatch As Integer) Implements IUserReport.Execute
		Dim myEngine As Syncfusion.XlsIO.ExcelEngine = Nothing
		Try
			swapMyReversedDates()

			fillResults("hvod_basic_results")

			' An empty result set ends the run with no workbook and a message instead.
			If Not myResultsExist() Then
				m_output = Nothing
				m_message = "No results for selected date range."
				Exit Sub
			End If

			' out stream
			Dim oStream As New System.IO.MemoryStream()
			' excel related variables
			Dim myWorkbook As IWorkbook
			Dim myChart As IChart
			Dim myWorksheet As IWorksheet
			Dim oVersion As ExcelVersion
			Dim myExtension As String

			' create engine
			myEngine = New Syncfusion.XlsIO.ExcelEngine

			' create workbook
			myWorkbook = myEngine.Excel.Workbooks.Create(1)
			' The shared exporter setting picks the file format, and the file extension further
			' down follows the same choice.
			If SyreRa.Common.Data.DataSetHelper.Exporter.ExcelVersion = _
					SyreRa.Common.Data.DataSetHelper.Exporter.ExcelVersions.Excel2007 Then
				oVersion = ExcelVersion.Excel2007
			Else
				oVersion = ExcelVersion.Excel97to2003
			End If
			myWorkbook.Version = oVersion

			' create chart
			myChart = myWorkbook.Charts.Add("chart")

			' Create Report Worksheet
			myWorksheet = myWorkbook.Worksheets.Create("report")
			BuildDataHVOD(myWorksheet)
			buildChartHVOD(myWorksheet, myChart)

			' Remove default sheets
			myWorkbook.Worksheets.Remove("Sheet1")

			' Activate chart sheet
			myWorkbook.Charts(0).Activate()

			' save workbook to stream and close
			myWorkbook.SaveAs(oStream)
			myWorkbook.Close()
			myEngine.Dispose()
			' Cleared so the Finally block does not dispose the engine a second time after a
			' successful save.
			myEngine = Nothing

			If oVersion = ExcelVersion.Excel2007 Then
				myExtension = ".xlsx"
			Else
				myExtension = ".xls"
			End If

			m_output = New Output("HVODreport" & myExtension, oStream, "application/vnd.ms-excel")

			' The working tables are released after the output exists; the next Execute call
			' refills them.
			If Not m_results Is Nothing Then
				m_results.Dispose()
				m_results = Nothing
			End If
			If Not m_analysis Is Nothing Then
				m_analysis.Dispose()
				m_analysis.Dispose()
			End If

		Catch ex As Exception
			m_output = Nothing
			m_message = ex.Message
		Finally
			' A failed build leaves the engine and its unsaved workbook open; they are released here.
			If myEngine IsNot Nothing Then
				myEngine.ThrowNotSavedOnDestroy = False
				myEngine.Dispose()
			End If
		End Try
	End Sub

	''' <summary>
	''' Runs the report with a batch value of -1.
	''' </summary>
	Public Sub Execute(ByVal p_facilityId As Integer) Implements IUserReport.Execute
		Execute(p_facilityId, -1)
	End Sub

#End Region

End Class
