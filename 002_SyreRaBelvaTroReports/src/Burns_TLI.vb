Imports SyreRa.Common.Data

''' <summary>
''' Trophic index of each station of the facility, from the means of its chlorophyll a, Secchi
''' depth, total phosphorus and total nitrogen. Running the report puts one row per station in
''' DataSource; a part the station lacks stays empty and the index is the mean of the others.
''' </summary>
Public Class Burns_TLI
    Inherits DataDynamics.ActiveReports.ActiveReport3

    ''' <summary>
    ''' Burns: Trophic Level Index of Burns, Rutherford and Clayton (1999), Lake and Reservoir
    ''' Management 15(4), with Chla, TP, TN in mg/m3 and SD in m:
    ''' TLc = 2.22 + 2.54 log10(Chla), TLs = 5.10 + 2.27 log10(1/SD - 1/40),
    ''' TLp = 0.218 + 2.92 log10(TP), TLn = -3.61 + 3.01 log10(TN).
    ''' TLI: Trophic State Index of Carlson (1977), Limnology and Oceanography 22(2), with Chla and
    ''' TP in ug/L and SD in m: TSI(SD) = 60 - 14.41 ln(SD), TSI(Chla) = 9.81 ln(Chla) + 30.6,
    ''' TSI(TP) = 14.42 ln(TP) + 4.15; with TN in mg/L after Kratzer and Brezonik (1981), Water
    ''' Resources Bulletin 17(4): TSI(TN) = 54.45 + 14.43 ln(TN).
    ''' </summary>
    Public Enum reportTypes
        Burns
        TLI
    End Enum

    ' rt_analyte.analyte_type codes of the parts; 0 marks the Secchi depth of dt_measure_datum.
    Private Const typeSecchi As Integer = 0
    Private Const typeChla As Integer = 4
    Private Const typeTP As Integer = 5
    Private Const typeTN As Integer = 6

    Private m_reportType As reportTypes
    Private m_connection As Connection

    Public Sub New()
        Me.New(reportTypes.Burns)
    End Sub

    Public Sub New(ByVal reportType As reportTypes)
        m_reportType = reportType
    End Sub

    Public Property Connection() As Connection
        Get
            Return m_connection
        End Get
        Set(ByVal value As Connection)
            m_connection = value
        End Set
    End Property

    Private Sub Burns_TLI_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        Me.DataSource = Compute()
    End Sub

    ''' <summary>
    ''' Results are converted to ug/L before they are averaged; a value that is not a number or
    ''' has no conversion is left out.
    ''' </summary>
    Public Function Compute() As DataTable
        Dim sql As String = "SELECT br.sys_loc_code, a.analyte_type, br.result_value, br.result_unit " & _
                            "FROM dt_basic_result br INNER JOIN rt_analyte a ON br.cas_rn = a.cas_rn " & _
                            "WHERE br.facility_id = @facility_id AND a.analyte_type IN (4, 5, 6) AND COALESCE(br.reportable_yn, 'Y') = 'Y' " & _
                            "UNION ALL SELECT sys_loc_code, 0, CAST(secchi_depth AS varchar(40)), 'm' FROM dt_measure_datum " & _
                            "WHERE facility_id = @facility_id AND secchi_depth > 0"
        Dim command As IDbCommand = Connection.CreateCommand(sql)
        command.Parameters.Add(Connection.CreateDataParameter("@facility_id", Connection.FacilityId))
        Connection.PrepareTextCommand(command)
        Dim adapter As IDbDataAdapter = Connection.CreateDataAdapter()
        adapter.SelectCommand = command
        Dim data As New DataSet
        adapter.Fill(data)
        Dim results As DataTable = data.Tables(0)
        Dim units As New Units(Connection)

        ' station -> part -> sum and count
        Dim sums As New SortedDictionary(Of String, Double(,))
        For Each row As DataRow In results.Rows
            Dim value As Double
            If Not Double.TryParse(row("result_value").ToString, value) Then Continue For
            Dim part As Integer = CInt(row("analyte_type"))
            If part <> typeSecchi AndAlso Not String.Equals(row("result_unit").ToString, "ug/L", StringComparison.OrdinalIgnoreCase) Then
                value = units.ConvertValue_ToDouble(CStr(value), row("result_unit").ToString, "ug/L")
                If Double.IsNaN(value) Then Continue For
            End If
            Dim station As String = row("sys_loc_code").ToString
            If Not sums.ContainsKey(station) Then sums.Add(station, New Double(typeTN, 1) {})
            sums(station)(part, 0) += value
            sums(station)(part, 1) += 1
        Next

        Dim table As New DataTable(m_reportType.ToString)
        table.Columns.Add("sys_loc_code", GetType(String))
        For Each name As String In New String() {"chlorophyll_a", "secchi_depth", "total_phosphorus", "total_nitrogen", "index_chlorophyll_a", "index_secchi_depth", "index_total_phosphorus", "index_total_nitrogen", "trophic_index"}
            table.Columns.Add(name, GetType(Double))
        Next
        Dim parts() As Integer = {typeChla, typeSecchi, typeTP, typeTN}
        For Each station As String In sums.Keys
            Dim row As DataRow = table.NewRow
            row("sys_loc_code") = station
            Dim total As Double = 0
            Dim count As Integer = 0
            For i As Integer = 0 To 3
                Dim part As Integer = parts(i)
                If sums(station)(part, 1) = 0 Then Continue For
                Dim mean As Double = sums(station)(part, 0) / sums(station)(part, 1)
                Dim index As Double = PartIndex(part, mean)
                row(1 + i) = mean
                If Double.IsNaN(index) OrElse Double.IsInfinity(index) Then Continue For
                row(5 + i) = index
                total += index
                count += 1
            Next
            If count > 0 Then row("trophic_index") = total / count
            table.Rows.Add(row)
        Next
        Return table
    End Function

    ''' <summary>The index of one part from its mean (ug/L, Secchi in m); see reportTypes.</summary>
    Private Function PartIndex(ByVal part As Integer, ByVal mean As Double) As Double
        If m_reportType = reportTypes.Burns Then
            Select Case part
                Case typeChla : Return 2.22 + 2.54 * Math.Log10(mean)
                Case typeSecchi : Return 5.1 + 2.27 * Math.Log10(1 / mean - 1 / 40)
                Case typeTP : Return 0.218 + 2.92 * Math.Log10(mean)
                Case Else : Return -3.61 + 3.01 * Math.Log10(mean)
            End Select
        End If
        Select Case part
            Case typeChla : Return 9.81 * Math.Log(mean) + 30.6
            Case typeSecchi : Return 60 - 14.41 * Math.Log(mean)
            Case typeTP : Return 14.42 * Math.Log(mean) + 4.15
            Case Else : Return 54.45 + 14.43 * Math.Log(mean / 1000)
        End Select
    End Function

End Class
