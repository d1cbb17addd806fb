' Maintains the Profile and Sample grids of the event form as pivot tables built from
' dt_basic_result. CreateProfileSampleTable builds a table with a depth key and one column per
' analyte of the matching method analyte group. FillProfileSampleTables loads the results into it,
' converting each value to the column's unit, and ColumnChanged writes each later cell edit back
' to dt_basic_result and saves it through _Connection. Each cell's reportable flag is kept as the
' DataRow column error text ("Y" or "N"); the Include and Exclude tools set it and the grids show
' it as strikeout. The ColumnChanged handlers must be off while tables are filled and back on
' afterwards, and the toolbar picks the active grid per tab and can export it to an Excel file.
Imports SyreRa.Common
Imports SyreRa.Common.Collections
Imports SyreRa.Common.Data
Imports SyreRa.Common.Forms
Imports SyreRa.Common.IO
Imports SyreRa.Common.ui
Imports SyreRa.Common.ui.DataControls
Imports SyreRa.EQuIS
Imports SyreRa.EQuIS.Windows
Imports SyreRa.EQuIS.WinForms
Imports Infragistics.Win
Imports Infragistics.win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.win.UltraWinTabControl
Imports System.Drawing
Imports System.Reflection
Imports System.Data
Imports System.Drawing.Printing
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports SyreRa.EQuIS.Engine
Imports System.Text
Imports System.IO
Imports System.Windows.Forms

Imports SyreRa.BelvaTro

Namespace BelvaTro.Forms
Partial Public Class EventData
    Inherits System.Windows.Forms.Form

#Region " Private Variables and Properties "

    ''' <summary>
    ''' Pivot of profile results: one row per depth (the primary key) and one Single column per
    ''' analyte, named by its cas_rn and carrying its unit in ExtendedProperties("unit").
    ''' ColumnChanged is attached with AddHandler rather than through WithEvents, so it can be
    ''' switched off while the table is filled.
    ''' </summary>
    Private WithEvents _ProfileTable As DataTable
    ''' <summary>
    ''' Same layout as the profile table plus Depth To and Sample ID columns; rows are keyed on
    ''' depth alone, so results at the same depth fill the same row.
    ''' </summary>
    Private WithEvents _SampleTable As DataTable

#End Region

#Region " Save Event Data "

    Private Sub SaveEventData(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Ending the pending edit on the bound dt_location_parameter row pushes the control
            ' values into the table first, so the current row is already ModifiedCurrent when the
            ' Insert below selects rows.
            Me.BindingContext(Me.EventDataSet, Me.EventDataSet.dt_location_parameter.TableName).EndCurrentEdit()
            ' Only rows in ModifiedCurrent state are passed, with the SaveParent and SaveChild
            ' modes combined.
            _Connection.Insert(Me.EventDataSet.dt_location_parameter, DataViewRowState.ModifiedCurrent, Nothing, Connection.UpdateModes.SaveParent Or Connection.UpdateModes.SaveChild)
        Catch ex As Exception
            ' A failure is shown to the user instead of leaving the grid event; the cursor is
            ' restored in Finally either way.
            SyreRa.Common.Message.Show(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

    Private Sub cboElevUnit_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cboElevUnit.InitializeLayout
        Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand = e.Layout.Bands(0)
        ' Narrows the elevation unit dropdown to rows whose unit_type matches "length", so only
        ' length units are offered.
        band.ColumnFilters("unit_type").FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Match, "length")
        band = Nothing
    End Sub


#Region " Isothermal "
    Private Sub chkIsothermal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsothermal.CheckedChanged
        ' Checking isothermal disables the numEpiThermo and numThermoHypo inputs and clears their
        ' number-line marks; unchecking enables them and draws the marks again.
        numEpiThermo.Enabled = (Not chkIsothermal.Checked)
        numThermoHypo.Enabled = (Not chkIsothermal.Checked)
        If chkIsothermal.Checked Then
            ClearNumberLine(numEpiThermo)
            ClearNumberLine(numThermoHypo)
        Else
            DrawNumberLine(numEpiThermo)
            DrawNumberLine(numThermoHypo)
        End If
    End Sub
#End Region

#Region " Grid Events "

#Region " Building Tables "

    ''' <summary>
    ''' Replaces the caller's table with a new empty one for whichTable ("Profile" or "Sample", any
    ''' case). dataTable is ByRef, so the caller's field ends up pointing at the new table.
    ''' whichTable must be one of those two, because only they add the depth column the primary key
    ''' is built on.
    ''' </summary>
    Private Sub CreateProfileSampleTable(ByRef dataTable As DataTable, ByVal whichTable As String)
        Dim dcol As DataColumn
        If dataTable IsNot Nothing Then
            ' The old table's handler is removed before disposal, so ColumnChanged no longer runs
            ' for a table that is being discarded.
            RemoveHandler dataTable.ColumnChanged, AddressOf ColumnChanged
            dataTable.Dispose()
            dataTable = Nothing
        End If

        ' The facility row is the one at the current binding position; its elev_unit becomes the
        ' unit of every depth column, and the unit stays empty when the facility has none.
        Dim facilityRow As EventDataSet.dt_facilityRow = Me.EventDataSet.dt_facility.Rows(Me.BindingContext(Me.EventDataSet, Me.EventDataSet.dt_facility.TableName).Position)

        ' Get the depth unit
        Dim elevUnits As String = String.Empty
        If Not facilityRow.Iselev_unitNull Then
            elevUnits = facilityRow.elev_unit
        End If

        ' Get the pointer to the values combo for profile and sample tables.
        ' Set the depth unit to that of the loc_param
        Dim cboTool As ComboBoxTool = Nothing
        dataTable = New DataTable(whichTable)
        With dataTable

            Select Case whichTable.ToUpper
                Case "PROFILE"
                    ' Each case also picks the chart's series combo for this table, which receives
                    ' one item per analyte below.
                    cboTool = CType(toolbarManagerChart.Tools("Profile.Series.List"), ComboBoxTool)
                    dcol = .Columns.Add("depth", GetType(Decimal))
                    dcol.Caption = "Depth"
                    dcol.ExtendedProperties.Add("unit", elevUnits)
                    dcol = Nothing
                Case "SAMPLE"
                    cboTool = CType(toolbarManagerChart.Tools("Sample.Series.List"), ComboBoxTool)
                    dcol = .Columns.Add("depth", GetType(Decimal))
                    dcol.Caption = "Depth From"
                    dcol.ExtendedProperties.Add("unit", elevUnits)
                    dcol = Nothing
                    ' Depth To and Sample ID exist in the sample table only; ColumnChanged treats
                    ' them as shared by every result of the row rather than as analytes.
                    dcol = .Columns.Add("end_depth", GetType(Decimal))
                    dcol.Caption = "Depth To"
                    dcol.ExtendedProperties.Add("unit", elevUnits)
                    dcol = Nothing
                    dcol = .Columns.Add("sys_sample_code", GetType(String))
                    dcol.Caption = "Sample ID"
            End Select

            ' Get the analytes in the Grid
            Dim MTH_ANL_GRP_Rows() As EventDataSet.rt_mth_anl_groupRow
            ' A group belongs to this table when its code contains whichTable, e.g. a code ending
            ' in "_PROFILE" for "Profile". Only the first matching group is used; with none, the
            ' table keeps just its depth columns.
            MTH_ANL_GRP_Rows = CType(Me.EventDataSet.rt_mth_anl_group.Select(String.Format(" method_analyte_group_code LIKE '%{0}%' ", whichTable)), EventDataSet.rt_mth_anl_groupRow())
            If MTH_ANL_GRP_Rows.Length > 0 Then
                ' Members are taken in display_order, so grid columns and combo items come out in
                ' that order; doubling quotes keeps a code containing an apostrophe from breaking
                ' the filter.
                Dim dvMemberView As New DataView(Me.EventDataSet.rt_mth_anl_group_member, _
                                           String.Format(" method_analyte_group_code = '{0}'", MTH_ANL_GRP_Rows(0).method_analyte_group_code.Replace("'", "''")), _
                                           "display_order", DataViewRowState.CurrentRows)
                For Each drv As DataRowView In dvMemberView
                    Dim Anl_member_row As EventDataSet.rt_mth_anl_group_memberRow = drv.Row
                    ' The column name is the cas_rn, which FillProfileSampleTables and
                    ' ColumnChanged use to match results; two members with the same cas_rn would
                    ' make Columns.Add throw.
                    dcol = .Columns.Add(Anl_member_row.cas_rn, GetType(Single))
                    dcol.Caption = Anl_member_row.chemical_name
                    dcol.ExtendedProperties.Add("unit", Anl_member_row.default_units)

                    ' Add the rows to the combo
                    If Not cboTool Is Nothing Then
                        cboTool.ValueList.ValueListItems.Add(Anl_member_row.cas_rn, Anl_member_row.chemical_name)
                    End If
                    dcol = Nothing
                Next
            End If

            ' Depth is the key that Rows.Find uses when results are filled in.
            .PrimaryKey = New DataColumn() {.Columns("depth")}
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the rows of both pivot tables from dt_basic_result; both tables must already exist
    ''' from CreateProfileSampleTable. Each result goes to the row for its depth, creating the row
    ''' on first use. A result whose analyte has no column in a table is skipped for that table.
    ''' </summary>
    Private Sub FillProfileSampleTables()
        ' The handlers of the last load come off first, so loading does not save each value back.
        RemoveHandler _ProfileTable.ColumnChanged, AddressOf ColumnChanged
        RemoveHandler _SampleTable.ColumnChanged, AddressOf ColumnChanged
        ' Rows are cleared but columns kept, so a reload reuses the analyte layout.
        _ProfileTable.Rows.Clear()
        _SampleTable.Rows.Clear()
        ' cas_rn_list gathers each distinct analyte found in the results and later decides which
        ' combo items are struck out; analytesListNotConverted gathers each distinct failing unit
        ' pair for one warning.
        Dim cas_rn_list As New ArrayList
        Dim conversionError As Boolean = False
        Dim analytesListNotConverted As New List(Of String)

        For Each resultRow As EventDataSet.dt_basic_resultRow In Me.EventDataSet.dt_basic_result
            ' Add the Value to Column in the Profile Table
            If _ProfileTable.Columns.Contains(resultRow.cas_rn) Then
                Dim drProfileView As DataRow = _ProfileTable.Rows.Find(resultRow.depth)

                ' Add A Row to the profile table
                If drProfileView Is Nothing Then
                    drProfileView = _ProfileTable.NewRow
                    drProfileView("depth") = resultRow.depth
                    _ProfileTable.Rows.Add(drProfileView)
                End If

                drProfileView.BeginEdit()
                ' The reportable flag is stored as the column error text, upper-cased so "y" and
                ' "Y" read the same; ColumnChanged and grid_InitializeRow read it back from there.
                If Not resultRow.Isreportable_ynNull Then drProfileView.SetColumnError(resultRow.cas_rn, resultRow.reportable_yn.ToUpper)

                ' Get the result unit and value
                Dim result_value As String = resultRow.result_value
                Dim result_unit As String = resultRow.result_unit

                Dim col_unit As String = CStr(drProfileView.Table.Columns(resultRow.cas_rn).ExtendedProperties("unit"))
                ' The value is converted to the column's unit; e.g. if the converter turns "1500"
                ' ug/l into 1.5 for a mg/l column, the cell shows 1.5.
                Dim new_Value As Double = m_UnitConverter.ConvertValue_ToDouble(result_value, result_unit, col_unit)

                ' Equals is used because NaN = NaN is False, while Double.NaN.Equals(Double.NaN)
                ' is True; NaN marks a failed conversion here.
                If Not new_Value.Equals(Double.NaN) Then
                    ' When the units differ, ignoring case and outer spaces, the result row itself
                    ' is rewritten in the column unit and so becomes modified in dt_basic_result.
                    ' In the example above it becomes "1.5" mg/l.
                    drProfileView(resultRow.cas_rn) = new_Value
                    ' Convert the result value and unit to the new_unit
                    If Not result_unit.Trim.ToLower.Equals(col_unit.Trim.ToLower) Then resultRow.result_unit = col_unit : resultRow.result_value = CStr(new_Value)
                Else
                    ' The cell is left empty, and the pair, e.g. 'ppb' => 'mg/l', is listed once
                    ' however many results share it.
                    conversionError = True
                    Dim conversionErrorItem As String = String.Format("'{0}' => '{1}'", result_unit, col_unit)
                    If Not analytesListNotConverted.Contains(conversionErrorItem) Then analytesListNotConverted.Add(conversionErrorItem)
                End If

                drProfileView.EndEdit()
            End If

            ' Add the Value to Column in the Sample Table
            If _SampleTable.Columns.Contains(resultRow.cas_rn) Then
                ' Sample rows use the same depth key as profile rows, so the steps below mirror
                ' the profile branch.
                Dim drSampleView As DataRow = _SampleTable.Rows.Find(resultRow.depth)
                ' Get the Sample for the depth

                ' Add A Row to the sample table
                If drSampleView Is Nothing Then
                    drSampleView = _SampleTable.NewRow
                    drSampleView("depth") = resultRow.depth
                    _SampleTable.Rows.Add(drSampleView)
                End If

                ' Now add the result value
                drSampleView.BeginEdit()
                If Not resultRow.Isreportable_ynNull Then drSampleView.SetColumnError(resultRow.cas_rn, resultRow.reportable_yn.ToUpper)

                ' Get the result unit and value
                Dim result_value As String = resultRow.result_value
                Dim result_unit As String = resultRow.result_unit

                Dim col_unit As String = CStr(drSampleView.Table.Columns(resultRow.cas_rn).ExtendedProperties("unit"))
                Dim new_Value As Double = m_UnitConverter.ConvertValue_ToDouble(result_value, result_unit, col_unit)

                If Not new_Value.Equals(Double.NaN) Then
                    drSampleView(resultRow.cas_rn) = new_Value
                    ' Convert the result value and unit to the new_unit
                    If Not result_unit.Trim.ToLower.Equals(col_unit.Trim.ToLower) Then resultRow.result_unit = col_unit : resultRow.result_value = CStr(new_Value)
                Else
                    conversionError = True
                    Dim conversionErrorItem As String = String.Format("'{0}' => '{1}'", result_unit, col_unit)
                    If Not analytesListNotConverted.Contains(conversionErrorItem) Then analytesListNotConverted.Add(conversionErrorItem)
                End If


                drSampleView.EndEdit()
                ' Depth To and Sample ID come from the result, so the last result read at a depth
                ' sets them for the whole row.
                If Not resultRow.Isend_depthNull Then drSampleView("end_depth") = resultRow.end_depth
                If Not resultRow.Issys_sample_codeNull Then drSampleView("sys_sample_code") = resultRow.sys_sample_code
                If Not resultRow.Isreportable_ynNull Then drSampleView.SetColumnError(resultRow.cas_rn, resultRow.reportable_yn.ToUpper)

                drSampleView.EndEdit()
            End If

            ' Recorded for every result, whether or not either table has a column for it.
            If cas_rn_list.IndexOf(resultRow.cas_rn) < 0 Then cas_rn_list.Add(resultRow.cas_rn)

        Next

        ' Check for conversion Error
        If conversionError Then
            Dim errorMessageDetails As New StringBuilder
            For Each item As String In analytesListNotConverted
                errorMessageDetails.Append(item)
                errorMessageDetails.Append(", ")
            Next
            ' Drops the trailing ", " after the last pair; e.g. two pairs give "'ug/l' => 'mg/l',
            ' 'ppb' => 'mg/l'".
            If errorMessageDetails.Length > 2 Then errorMessageDetails.Remove(errorMessageDetails.Length - 2, 2)
            SyreRa.Common.Message.Show(String.Format("Results in Event,Profile, or Sample Table are do not match standard Analyte units.  You should add conversion factors to table 'rt_unit_conversion_factor'.  Please add the following conversion factors to table 'rt_unit_conversion_factor': {0}", errorMessageDetails.ToString), SyreRa.Common.Message.Type.Warning, "Unable to Convert Result Units to Analyte Units", MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
        End If

        ' The handlers go back on only now, so from here each user edit in either grid reaches
        ' ColumnChanged and is saved.
        AddHandler _ProfileTable.ColumnChanged, AddressOf ColumnChanged
        AddHandler _SampleTable.ColumnChanged, AddressOf ColumnChanged

        ' Set the list items to strikout if
        ' The analyte is no longer in the Profile/Sample
        Dim seriesList As ComboBoxTool = CType(toolbarManagerChart.Tools("Sample.Series.List"), ComboBoxTool)
        ' Series items whose cas_rn has no result at all are struck out and the rest are reset.
        ' The check uses analytes from all results, not only those placed in this table.
        With seriesList
            Dim sampleValueList As Infragistics.Win.ValueList = .ValueList
            Dim Values As Infragistics.Win.ValueListItemEnumerator = sampleValueList.ValueListItems.GetEnumerator
            While Values.MoveNext
                Dim oValueItem As Infragistics.Win.ValueListItem = Values.Current
                If cas_rn_list.IndexOf(oValueItem.DataValue.ToString) < 0 Then
                    oValueItem.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.True
                Else
                    oValueItem.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.False
                End If
            End While
            sampleValueList = Nothing
        End With

        ' The analyte is no longer in the Profile/Sample
        seriesList = CType(toolbarManagerChart.Tools("Profile.Series.List"), ComboBoxTool)
        ' Same strikeout pass for the profile series combo.
        With seriesList
            Dim prfValueList As Infragistics.Win.ValueList = .ValueList
            Dim Values As Infragistics.Win.ValueListItemEnumerator = prfValueList.ValueListItems.GetEnumerator
            While Values.MoveNext
                Dim oValueItem As Infragistics.Win.ValueListItem = Values.Current
                If cas_rn_list.IndexOf(oValueItem.DataValue.ToString) < 0 Then
                    oValueItem.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.True
                Else
                    oValueItem.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.False
                End If
            End While
            prfValueList = Nothing
        End With

    End Sub

#End Region

#Region " Exclude/Include "

    ''' <summary>
    ''' Sets the reportable flag of the cell being edited in the active grid to "Y" (include) or "N"
    ''' (exclude), shows it as strikeout, and saves it. Nothing happens when there is no active grid
    ''' or active cell, or when the cell is not in edit mode.
    ''' </summary>
    Private Sub IncludeCurrentValue(ByVal include As Boolean)
        Dim Grid As UltraGrid = _ActiveGrid
        If Grid Is Nothing Then Exit Sub
        If Grid.ActiveCell Is Nothing Then Exit Sub
        If Not Grid.ActiveCell.IsInEditMode Then Exit Sub

        Dim rowView As DataRowView = CType(Grid.ActiveCell.Row.ListObject, DataRowView)
        Dim dataRow As DataRow = rowView.Row
        Dim dataColumn As DataColumn = dataRow.Table.Columns(Grid.ActiveCell.Column.Key)
        If include Then
            dataRow.SetColumnError(dataColumn, "Y")
            Grid.ActiveCell.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.False
        Else
            dataRow.SetColumnError(dataColumn, "N")
            Grid.ActiveCell.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.True
        End If

        ' Calling ColumnChanged directly with the cell's current value saves the flag even though
        ' the value did not change. For the depth column that call exits early, so no flag is
        ' saved there.
        ColumnChanged(Nothing, New DataColumnChangeEventArgs(rowView.Row, dataColumn, rowView.Row(dataColumn)))
    End Sub

#End Region

#Region " Column Changed "

    ''' <summary>
    ''' Writes one edited cell back to dt_basic_result and saves that table. The row key is
    ''' facility, station, analyte column name, depth and event date; Depth To and Sample ID go to
    ''' each result of the grid row.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Do not insert depth value;wait for reportable_yn to be inserted.
            If e.Column.ColumnName.Equals("depth") Then Exit Sub
            ' Depth To and Sample ID are not analytes: they belong to every result of the row.
            If e.Column.ColumnName.Equals("end_depth") OrElse e.Column.ColumnName.Equals("sys_sample_code") Then
                For Each r As EventDataSet.dt_basic_resultRow In Me.EventDataSet.dt_basic_result
                    ' Only results at this row's depth whose analyte is a column of this table are
                    ' updated; results of other analytes at the same depth keep their values.
                    If r.depth = CDec(e.Row("depth")) AndAlso e.Row.Table.Columns.Contains(r.cas_rn) Then r.BeginEdit() : r(e.Column.ColumnName) = e.ProposedValue : r.EndEdit()
                Next
                _Connection.Save(Me.EventDataSet.dt_basic_result, Nothing)
                Exit Sub
            End If

            ' find the record.
            Dim dr As EventDataSet.dt_basic_resultRow = _
                Me.EventDataSet.dt_basic_result.FindByfacility_idsys_loc_codecas_rndepthresult_date _
                (_Connection.FacilityId, txtStation.Text, e.Column.ColumnName, CDec(e.Row("depth")), CDate(dtEventDate.Value))
            ' The station text and event date on the form complete the key, so they must match
            ' those the grid was filled for. With no result yet for the key, a new row is built
            ' but stays detached until the check after EndEdit.
            If dr Is Nothing Then
                dr = Me.EventDataSet.dt_basic_result.Newdt_basic_resultRow

                dr.BeginEdit()
                ' Get the required fields
                dr.facility_id = _Connection.FacilityId
                dr.sys_loc_code = txtStation.Text
                dr.depth = CDec(e.Row("depth"))
                dr.result_date = CDate(dtEventDate.Value)
                dr.cas_rn = e.Column.ColumnName
            Else
                dr.BeginEdit()
            End If

            ' The typed value is stored in its text form.
            dr.result_value = CStr(e.ProposedValue)

            Dim resultUnit As String = CStr(e.Column.ExtendedProperties("unit"))
            ' A column without a unit leaves the row's existing result_unit unchanged.
            If Not String.IsNullOrEmpty(resultUnit) Then dr.result_unit = resultUnit

            ' The flag comes back from the column error set by FillProfileSampleTables or
            ' IncludeCurrentValue; an empty error leaves reportable_yn unchanged.
            Dim reportable_yn As String = e.Row.GetColumnError(e.Column)
            If Not String.IsNullOrEmpty(reportable_yn) Then dr.reportable_yn = reportable_yn

            dr.EndEdit()
            ' A value typed where no result was joins the results; only analyte columns (Single) hold results.
            If dr.RowState = DataRowState.Detached AndAlso e.Column.DataType Is GetType(Single) Then Me.EventDataSet.dt_basic_result.Adddt_basic_resultRow(dr)
            ' Each edit calls Save immediately rather than waiting for the form to be saved.
            _Connection.Save(Me.EventDataSet.dt_basic_result, Nothing)
        Catch ex As Exception
            SyreRa.Common.Message.Show(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region


    Private Sub grid_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs)
        ' Fixed headers let the depth and sample columns stay in view while the analyte columns
        ' scroll.
        e.Layout.UseFixedHeaders = True
        Dim band As UltraGridBand = e.Layout.Bands(0)
        ' Two header lines leave room for the unit under the caption, e.g. "Depth" above "(m)".
        band.ColHeaderLines = 2

        Dim col As UltraGridColumn
        Dim dcol As DataColumn
        For Each col In band.Columns
            col.Header.Appearance.TextHAlign = HAlign.Center
            ' The grid's data source must be the DataTable itself, because the unit is read from
            ' its columns' ExtendedProperties.
            dcol = CType(e.Layout.Grid.DataSource, DataTable).Columns(col.Key)

            If dcol.ExtendedProperties.ContainsKey("unit") Then
                'is there a unit value behind this column?
                With col.Header
                    .Caption = .Caption + _
                                Environment.NewLine + _
                                String.Format("({0})", dcol.ExtendedProperties("unit"))
                End With
                If dcol.ExtendedProperties("unit").ToString.Equals("%") Then
                    ' Percent columns show one decimal, e.g. 12.34 as 12.3 and 5 as 5.0.
                    col.Format = "##.0"
                End If
            End If
            Select Case col.Key.ToLower
                Case "depth", "end_depth"
                    ' Depths show one or two decimals, e.g. 3 as 3.0 and 3.456 as 3.46. A click
                    ' selects the text for replacement, and the column is pinned.
                    col.Format = "#0.0#"
                    col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
                    col.Header.Fixed = True
                Case "sys_sample_code"
                    col.Header.Fixed = True
            End Select
        Next
        band = Nothing
    End Sub

    Private Sub grid_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs)

        Dim drv As DataRowView = CType(e.Row.ListObject, DataRowView)
        Dim dr As DataRow = drv.Row
        For Each dcell As UltraGridCell In e.Row.Cells
            ' DataRow.GetColumnError returns an empty string when no flag is set, so only an
            ' explicit "N" strikes the cell; this restores the look each time the grid initialises
            ' the row.
            Dim colError As String = dr.GetColumnError(dcell.Column.Key)
            If colError.Equals("N") Then
                dcell.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.True
            End If
        Next
    End Sub


#End Region

#Region " Toolbar "

    Private Sub toolbarManager_BeforeToolDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolDropdownEventArgs) Handles toolbarManager.BeforeToolDropdown
        ' The active tab decides which grid later tool clicks act on; any other tab key leaves the
        ' previous grid in place.
        Select Case ultraTabControl.ActiveTab.Key
            Case "eventTable"
                _ActiveGrid = gridEvent
                ' Include and Exclude are never offered on the event tab.
                toolbarManager.Tools("Include").SharedProps.Visible = False
                toolbarManager.Tools("Exclude").SharedProps.Visible = False
                Exit Sub
            Case "profileTable"
                _ActiveGrid = gridProfile
            Case "sampleTable"
                _ActiveGrid = gridSample
        End Select
        ' With no active cell, the two tools keep the visibility they had before.
        If _ActiveGrid.ActiveCell Is Nothing Then Exit Sub
        ' They are offered only while a cell is being edited, matching the edit-mode check in
        ' IncludeCurrentValue.
        toolbarManager.Tools("Include").SharedProps.Visible = _ActiveGrid.ActiveCell.IsInEditMode
        toolbarManager.Tools("Exclude").SharedProps.Visible = _ActiveGrid.ActiveCell.IsInEditMode
    End Sub

    Private Sub toolbarManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles toolbarManager.ToolClick
        ' SendTo.Excel exports whichever grid BeforeToolDropdown last chose.
        Select Case e.Tool.Key
            Case "Exclude"
                IncludeCurrentValue(False)
            Case "Include"
                IncludeCurrentValue(True)
            Case "SendTo.Excel"
                SendToExcel(_ActiveGrid)
        End Select
    End Sub

    Private Sub SendToExcel(ByVal grid As UltraGrid)
        If grid Is Nothing Then Exit Sub
        Try
            Dim FullName As String = String.Empty
            ' Holding Shift skips the dialog and writes to a new temp path with an .xls extension.
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
                FullName = Path.ChangeExtension(Path.GetTempFileName, ".xls")
            Else
                ' Get the filename
                Dim filterDate As String = dtEventDate.Value.ToString.Replace("/", "-")
                FullName = String.Format("{0}{1}_{2:yyyyMMdd}.xls", Settings.GetLocalWorkingFolder(_Connection), grid.Name, filterDate)
                Dim saveDialog As New SaveFileDialog
                saveDialog.InitialDirectory = Path.GetDirectoryName(FullName)
                saveDialog.FileName = FullName
                saveDialog.Filter = "Microsoft Excel Workbooks (*.xls)|*.xls"

                If saveDialog.ShowDialog() = DialogResult.OK Then
                    FullName = saveDialog.FileName
                Else
                    ' Cancelling the dialog leaves the name empty, which skips the export below.
                    FullName = String.Empty
                End If

                saveDialog.Dispose()
            End If

            If FullName.Length > 0 Then
                ' An existing file is deleted first, so the export writes a fresh file.
                If System.IO.File.Exists(FullName) Then
                    System.IO.File.Delete(FullName)
                End If
                XlsIO.ExportToExcel(grid, FullName, False)
                ' The written file is opened with the program associated with .xls files.
                System.Diagnostics.Process.Start(FullName)
            End If
        Catch ex As Exception
            ' Only the message text is shown, unlike the other handlers, which pass the whole
            ' exception.
            SyreRa.Common.Message.Show(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

#Region " Functional Methods "

    ''' <summary>
    ''' Returns the pivot table for "PROFILE" or "SAMPLE"; any other value gives Nothing.
    ''' </summary>
    Private Function selectSeriesTable(ByVal whichTable As String) As DataTable
        Select Case whichTable
            Case "PROFILE"
                Return _ProfileTable
            Case "SAMPLE"
                Return _SampleTable
        End Select
        Return Nothing
    End Function

#End Region

End Class
End Namespace
