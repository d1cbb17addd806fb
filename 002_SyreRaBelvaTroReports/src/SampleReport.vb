' Builds a lake sample list as an Excel workbook by running an inner LakeResults report and
' pivoting its rows. The class serves as its own IReport, IReportEvent and IUserReport views, and
' takes both its ReportInfo Id and its Parameters from the lazily built inner report. Execute
' orders the date range, runs the inner report, and crosstabs its DataTable with station, date and
' depth down the side and analyte and unit across the top. It then writes that grid to a single
' worksheet, blanks repeated labels, formats percent columns, and leaves the result in Output and
' Message. Set Connection before first use, because the inner report is built from it only once.
Imports System.ComponentModel
Imports System.Reflection
Imports SyreRa.Common
Imports SyreRa.Common.Reports

''' <summary>
''' ReportInfo reads this text as the report description; it must stay the first custom attribute on
''' the class, because ReportInfo takes index 0 and casts it to DescriptionAttribute.
''' </summary>
<Description("Lake Sample List Report")> _
Public NotInheritable Class SampleReport
    Implements IUserReport, IReportEvent, IReportService

    Private _reportEventInfo As ReportEventInfo
    Private _reportInfo As ReportInfo
    Private _userReportInfo As UserReportInfo
    Private _message As String
    Private _output As Output
    Private _Connection As SyreRa.Common.Data.Connection
    Private _reportData As ReportData

    ''' <summary>
    ''' Created on first access through LakeAnalysis and reused afterwards, so all parameter, info
    ''' and execution calls reach this one instance.
    ''' </summary>
    Private _lakeAnalysis As IExecutableReport = Nothing

    '*******************************************************************************
    'IReport
    '*******************************************************************************
    Public ReadOnly Property IReport() As IReport Implements IUserReport.IReport
        Get
            ' Every interface view returns this same object, so casting between the views never
            ' yields a different report.
            Return Me
        End Get
    End Property

    '*******************************************************************************
    'IReportEvent
    '*******************************************************************************
    Public ReadOnly Property IReportEvent() As IReportEvent Implements IReport.IReportEvent
        Get
            Return Me
        End Get
    End Property
    Property ReportEventInfo() As ReportEventInfo Implements IReportEvent.ReportEventInfo
        Get
            Return _reportEventInfo
        End Get
        Set(ByVal Value As ReportEventInfo)
            _reportEventInfo = Value
        End Set
    End Property

    '*******************************************************************************
    'IReportService
    '*******************************************************************************
    Public ReadOnly Property IUserReport() As IUserReport Implements IReport.IUserReport
        Get
            Return Me
        End Get
    End Property
    Property ReportInfo() As ReportInfo Implements IReportService.ReportInfo
        Get
            Dim t As Type = Me.GetType
            ' Built once on the first read: the Id comes from the inner report, the name is this
            ' class name, and the locator joins the assembly name and the full type name with a
            ' comma, such as "Assembly,Namespace.SampleReport".
            If _reportInfo Is Nothing Then
                _reportInfo = New ReportInfo(Me.LakeAnalysis.ReportInfo.Id, t.Name, "class", String.Empty, -1, Assembly.GetExecutingAssembly.GetName.Name & "," & t.FullName, CType(t.GetCustomAttributes(False)(0), DescriptionAttribute).Description)
            End If
            Return _reportInfo
        End Get
        Set(ByVal Value As ReportInfo)
            _reportInfo = Value
        End Set
    End Property
    Property Parameters() As ParameterCollection Implements IReportService.Parameters
        Get
            ' Parameters are not stored here; both reads and writes pass through to the inner
            ' report, so the date check in Execute sees exactly what the caller set.
            Return Me.LakeAnalysis.Parameters
        End Get
        Set(ByVal Value As ParameterCollection)
            Me.LakeAnalysis.Parameters = Value
        End Set
    End Property

    '*******************************************************************************
    'IUserReport
    '*******************************************************************************
    Property UserReportInfo() As UserReportInfo Implements IUserReport.UserReportInfo
        Get
            Return _userReportInfo
        End Get
        Set(ByVal Value As UserReportInfo)
            _userReportInfo = Value
        End Set
    End Property

    ReadOnly Property Message() As String Implements IUserReport.Message
        Get
            Return _message
        End Get
    End Property

    ReadOnly Property Output() As Output Implements IUserReport.Output
        Get
            Return _output
        End Get
    End Property
    Property Connection() As SyreRa.Common.Data.Connection Implements IUserReport.Connection
        Get
            Return _Connection
        End Get
        Set(ByVal Value As SyreRa.Common.Data.Connection)
            _Connection = Value
        End Set
    End Property

    Public Sub Execute(ByVal facilityId As Integer) Implements IUserReport.Execute
        ' Passes -1 for eBatch.
        Execute(facilityId, -1)
    End Sub

    Public Sub Execute(ByVal facilityId As Integer, ByVal eBatch As Integer) Implements IUserReport.Execute
        Dim engine As New Syncfusion.XlsIO.ExcelEngine
        Try
            Try
                Dim params As ParameterCollection = Me.Parameters
                ' Assumes start_date and end_date both exist as DateParameters whenever a
                ' collection is present. If the start is later than the end, the two values are
                ' swapped in place, so the inner report always receives an ascending range.
                If Not params Is Nothing Then
                    Dim sdp As DateParameter = Me.Parameters.FindParameter("start_date")
                    Dim edp As DateParameter = Me.Parameters.FindParameter("end_date")
                    Dim sd As Date = sdp.Value
                    Dim ed As Date = edp.Value
                    If sd > ed Then
                        Dim tmp As Object = sdp.Value
                        sdp.Value = edp.Value
                        edp.Value = tmp
                    End If
                End If
                Me.LakeAnalysis.Execute(facilityId, eBatch)

                ' The inner report must also implement IGridReport, since its DataTable is the
                ' only input to the crosstab.
                Dim reportTable As DataTable = CType(Me.LakeAnalysis, IGridReport).DataTable
                Dim reportRows As Integer = reportTable.Rows.Count
                ' With no rows, no workbook is saved; Output is cleared and Message explains why,
                ' while Finally still disposes the engine.
                If reportRows < 1 Then
                    _output = Nothing
                    _message = "No report data found."
                    Return
                End If

                Dim crosstabData As New DataTable
                Dim Crosstab As New SyreRa.Reports.Crosstab(reportTable.DefaultView, reportTable, crosstabData)
                ' Three row-header levels become the first three sheet columns. The two
                ' column-header levels become two header rows, analyte above unit, and each cell
                ' holds result_value. Go then fills crosstabData and Grid.
                Crosstab.RowHeadersTable.Rows.Add("sys_loc_code", "Station", "Asc", "Default")
                Crosstab.RowHeadersTable.Rows.Add("result_date", "Date", "Asc", "Default")
                Crosstab.RowHeadersTable.Rows.Add("result_depth", "Depth", "Asc", "Default")
                Crosstab.ColumnHeadersTable.Rows.Add("analyte_name", "Analyte", "Asc", "Default")
                Crosstab.ColumnHeadersTable.Rows.Add("result_unit", "Unit", "Asc", "Default")
                Crosstab.TabbedDataTable.Rows.Add("result_value", "Result", String.Empty, String.Empty, String.Empty)
                Crosstab.TabbedDataMode = SyreRa.Reports.Crosstab.TabbedDataModes.Join
                Crosstab.Go()


                Dim workbook As Syncfusion.XlsIO.IWorkbook = engine.Excel.Workbooks.Create(1)
                ' The limit defaults to 255 columns and rises to 16384 only when the exporter
                ' targets Excel 2007. The workbook format switches only if more than 255 columns
                ' are needed. For example, 300 columns under Excel 2007 switch the format and pass
                ' the check, but under the default they fail it.
                Dim cellLimit As Integer = 255
                Select Case SyreRa.Common.Data.DataSetHelper.Exporter.ExcelVersion
                    Case SyreRa.Common.Data.DataSetHelper.Exporter.ExcelVersions.Excel2007
                        cellLimit = 16384
                        If crosstabData.Columns.Count > 255 Then
                            workbook.Version = Syncfusion.XlsIO.ExcelVersion.Excel2007
                        End If
                End Select
                ' A report that is too wide produces no file; the message names the actual column
                ' count and the limit that applied.
                If crosstabData.Columns.Count > cellLimit Then
                    _output = Nothing
                    _message = String.Format("The current report contains {0} columns (above the {1} column limit).  Please change your selections to reduce the number of columns.", crosstabData.Columns.Count, cellLimit)
                    Return
                End If
                Dim sheet As Syncfusion.XlsIO.IWorksheet = workbook.Worksheets(0)
                sheet.Name = "Report"
                Dim ws As Syncfusion.XlsIO.IWorksheet = sheet

                ' OutputGrid
                Dim row As Integer
                ' The header is written from row 1, column 1, and the call returns the next free
                ' row; the data rows start there. After the second call, row points one past the
                ' last data row.
                row = SyreRa.Common.Forms.XlsIO.GridHeaderToWorksheet(Crosstab.Grid, sheet, 1, 1, False)
                row = SyreRa.Common.Forms.XlsIO.GridRowsToWorksheet(Crosstab.Grid, sheet, row, 1, False, False)
                Dim prevStation As String = String.Empty
                Dim prevDate As Date = Date.MinValue
                Dim r1 As Syncfusion.XlsIO.IRange = Nothing
                ' Data rows start just below the two header rows. When a row repeats the station
                ' and date of the last labelled row, both cells are blanked and their inner
                ' borders removed, so the group reads as one block. prevStation and prevDate
                ' change only on labelled rows, so three rows with the same station and date leave
                ' only the first labelled. A differing row gets a thin top border that marks the
                ' new group. Depth is left untouched.
                For rowIndex As Integer = Crosstab.ColumnHeadersTable.Rows.Count + 1 To row - 1
                    If ws.Range(rowIndex, 1).Value.Equals(prevStation) AndAlso ws.Range(rowIndex, 2).DateTime = prevDate Then
                        r1 = ws.Range(rowIndex, 1)
                        r1.Value = String.Empty
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeRight).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1 = ws.Range(rowIndex, 2)
                        r1.Value = String.Empty
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeLeft).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                    Else
                        r1 = ws.Range(rowIndex, 1)
                        prevStation = r1.Value
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeRight).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1 = ws.Range(rowIndex, 2)
                        prevDate = r1.DateTime
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeTop).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.Thin
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeLeft).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                        r1.Borders(Syncfusion.XlsIO.ExcelBordersIndex.EdgeBottom).LineStyle = Syncfusion.XlsIO.ExcelLineStyle.None
                    End If
                Next
                ' Only value columns after the three row-header columns are checked. Row 2 is the
                ' unit header row; if its text contains "%", the whole column from the first data
                ' row through row is shown to one decimal, so 12.345 displays as 12.3.
                For columnIndex As Integer = Crosstab.RowHeadersTable.Rows.Count + 1 To crosstabData.Columns.Count
                    r1 = ws.Range(2, columnIndex)
                    If Not String.IsNullOrEmpty(r1.Text) AndAlso r1.Text.IndexOf("%") >= 0 Then
                        r1 = ws.Range(Crosstab.ColumnHeadersTable.Rows.Count + 1, columnIndex, row, columnIndex)
                        r1.NumberFormat = "#0.0"
                    End If
                Next
                ws = Nothing

                'OutputTitle
                r1 = sheet.Range(1, 1)
                ' The title overwrites cell A1, which the header write filled, so this must run
                ' after the grid output.
                r1.Text = String.Format("Sample Analytes For {0}:", Connection.SelectedFacility.Name)
                r1.CellStyle.Font.Bold = True
                r1.CellStyle.Font.Size = 14

                ' The name joins the class name, the facility code and a timestamp down to
                ' seconds, giving "SampleReport_<code>_<yyyyMMddHHmmss>.xls".
                Dim outputFileName As String = String.Format("{2}_{0}_{1:yyyyMMddHHmmss}.xls", _Connection.SelectedFacility.Code, Date.Now, Me.GetType.Name)
                Dim outputStream As New System.IO.MemoryStream
                ' The workbook is saved into memory and then closed; the stream itself becomes the
                ' Output content, with the Excel MIME type.
                workbook.SaveAs(outputStream)
                workbook.Close()
                _output = New Output(outputFileName, outputStream, "application/vnd.ms-excel")
                _message = String.Format("Attached file ({0}) contains report file(s).", Me.Output.Name)

            Catch ex As Exception
                ' Exceptions are not rethrown. Callers learn of a failure only through Message,
                ' which holds Err.Erl and the full exception text, and through Output being
                ' Nothing.
                Console.WriteLine(ex.ToString)
                _output = Nothing
                _message = String.Concat(CStr(Err.Erl), ": ", ex.ToString)
            End Try
        Finally
            ' The early returns leave the workbook unsaved; turning off ThrowNotSavedOnDestroy
            ' lets Dispose release the engine on every path without raising over that.
            engine.ThrowNotSavedOnDestroy = False
            engine.Dispose()
        End Try
    End Sub


    Private ReadOnly Property ReportData() As ReportData
        Get
            If _reportData Is Nothing Then
                _reportData = New ReportData(Me._Connection)
            End If
            Return _reportData
        End Get
    End Property

    Private ReadOnly Property LakeAnalysis() As IExecutableReport
        Get
            If _lakeAnalysis Is Nothing Then
                ' The inner report receives whatever Connection holds at first use. Later changes
                ' to Connection do not rebuild it.
                _lakeAnalysis = New LakeResults(Me.Connection)
            End If
            Return _lakeAnalysis
        End Get
    End Property


End Class
