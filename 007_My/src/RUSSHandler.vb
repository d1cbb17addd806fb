' Loads one or more RUSS fixed-format .dat files into an EDD format definition and supplies
' per-row helpers for mapping. SetupOpenFileDialog must run before Open, because Open takes its
' file list from the dialog stored there. While each file loads, a RowChanged handler turns the
' first four added rows into comment rows, reads the unit and site from the first one, and stamps
' both onto every row. After each file, Open adds a Water_Surface_Elevation row built from that
' file's last row.
Imports SyreRa.EDP
Imports SyreRa.EDP.IO

Public Class RUSSHandler
	Inherits EddCustomHandler

	''' <summary>
	''' Counts the header rows marked so far in the current file; Open resets it before each file.
	''' </summary>
	Private _HeaderRows As Integer
	''' <summary>
	''' LocCode and Site keep the values from the last parsed header, so they carry over to all
	''' later rows.
	''' </summary>
	Private LocCode As String
	Private Site As String
	Private _OpenDialog

	Public Overrides Sub AddDataHandlers(ByRef Efd As EddFormatDefinition)
		AddHandler Efd.Tables("RUSS").RowChanged, AddressOf SetCommentRows
	End Sub

	Private Sub SetCommentRows(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
		If e.Action = DataRowAction.Add Then
			' Columns 0, 10 and 11 are unlocked only while this handler writes to them and are
			' locked again below.
			e.Row.Table.Columns(0).ReadOnly = False
			e.Row.Table.Columns(10).ReadOnly = False
			e.Row.Table.Columns(11).ReadOnly = False
			If e.Action = DataRowAction.Add AndAlso _HeaderRows < 4 Then
				' A row that already starts with "#" is not counted as a header, but its errors
				' are still cleared.
				If Not e.Row(0).ToString.StartsWith("#") Then
					e.Row(0) = String.Format("#{0}", e.Row(0))
					_HeaderRows += 1
					'Parse out the Location Code and Site
					If _HeaderRows = 1 Then
						' The first eleven columns are joined with no separator, so "Unit:" and
						' "Site:" text split across columns is put back together.
						Dim sHeader As String = String.Format("{0}{1}{2}{3}{4}{5}{6}{7}{8}{9}{10}", e.Row.ItemArray)
						Dim lower As String = sHeader.ToLower
						Dim LocCodeIndex As Integer = lower.IndexOf("unit:")
						Dim SiteIndex As Integer = lower.IndexOf("site:")
						' The unit is the text between "unit:" and "site:", so "Unit: A12 Site:
						' North" gives "A12" and "North". This needs "unit:" to come before
						' "site:".
						LocCode = sHeader.Substring(LocCodeIndex + 5, SiteIndex - (LocCodeIndex + 5)).Trim
						Site = sHeader.Substring(SiteIndex + 5).Trim
					End If
				End If
				e.Row.ClearErrors()
			End If
			' Every added row, header or data, gets the current LocCode and Site.
			e.Row(10) = LocCode
			e.Row(11) = Site
			e.Row.Table.Columns(0).ReadOnly = True
			e.Row.Table.Columns(10).ReadOnly = True
			e.Row.Table.Columns(11).ReadOnly = True
		End If
	End Sub

	''' <summary>
	''' Joins Date (dashes turned into slashes) and Time. For a SMALLDATETIME target the time is cut
	''' to five characters, so "12:34:56" becomes "12:34". Any failure returns the default DateTime.
	''' </summary>
	Public Function GetDateTime(ByVal eddRow As DataRow, ByVal targetRow As DataRow) As DateTime
		Try
			If targetRow.Table.Columns("result_date").ExtendedProperties.Contains("SMALLDATETIME") Then
				Return CDate(eddRow("Date").ToString.Replace("-", "/") & " " & eddRow("Time").ToString.Substring(0, 5))
			Else
				Return CDate(eddRow("Date").ToString.Replace("-", "/") & " " & eddRow("Time"))
			End If
		Catch ex As Exception

		End Try

	End Function

    ''' <summary>
    ''' Uses the first Station_Parameter row with this LocCode and returns Maximum_Surface_Elevation
    ''' minus Reservoir_Bottom, so 250.5 and 200 give 50.5. It returns DBNull if there is no such
    ''' row or either value is null.
    ''' </summary>
    Public Function GetReservoirBottom(ByVal eddRow As DataRow, ByVal targetRow As DataRow) As Object
        Dim findStr As String = String.Format("{0}='{1}'", "LocCode", eddRow("LocCode"))
        Dim poolDataRows As DataRow() = eddRow.Table.DataSet.Tables("Station_Parameter").Select(findStr)
        Dim maximumSurfaceElevation As Single
        Dim reservoirBottom As Single
        If poolDataRows.Length = 0 OrElse poolDataRows(0)("Maximum_Surface_Elevation") Is DBNull.Value OrElse poolDataRows(0)("Reservoir_Bottom") Is DBNull.Value Then
            Return DBNull.Value
        Else
            maximumSurfaceElevation = poolDataRows(0)("Maximum_Surface_Elevation")
            reservoirBottom = poolDataRows(0)("Reservoir_Bottom")
            Return maximumSurfaceElevation - reservoirBottom
        End If
    End Function

    ''' <summary>
    ''' Returns True when the column holds any value other than DBNull.
    ''' </summary>
    Public Function IsInlet2ndPopulated(ByVal eddRow As DataRow) As Boolean
        Return Not eddRow("Inlet2nd") Is DBNull.Value
    End Function

	Public Function IsTier1Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier1") Is DBNull.Value
	End Function

	Public Function IsTier2Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier2") Is DBNull.Value
	End Function

	Public Function IsTier3Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier3") Is DBNull.Value
	End Function

	Public Function IsTier4Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier4") Is DBNull.Value
	End Function

	Public Function IsTier5Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier5") Is DBNull.Value
	End Function

	Public Function IsTier6Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier6") Is DBNull.Value
	End Function

	Public Function IsTier7Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier7") Is DBNull.Value
	End Function

	Public Function IsTier8Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier8") Is DBNull.Value
	End Function

	Public Function IsTier9Populated(ByVal eddRow As DataRow) As Boolean
		Return Not eddRow("Tier9") Is DBNull.Value
	End Function

	''' <summary>
	''' The dialog is kept so that Open can read its FileNames.
	''' </summary>
	Public Overrides Sub SetupOpenFileDialog(ByVal dialog As Object, ByVal FormatName As String)
		Select Case FormatName
			Case "RUSS"
				dialog.title = "Select RUSS .dat Files"
				dialog.Filter = "RUSS Files (*.dat)|*.dat|" & dialog.Filter
				dialog.Multiselect = True
			Case Else
				dialog.title = "Select Data File"
				dialog.Filter = "All Files (*.*)|*.*"
				dialog.Multiselect = False
		End Select
		_OpenDialog = dialog
	End Sub

    ''' <summary>
    ''' The filename argument is not used; the files come from the stored dialog and are loaded in
    ''' reverse order.
    ''' </summary>
    Public Overrides Function Open(ByVal filename As String, ByRef Efd As EddFormatDefinition, Optional ByVal ActiveTable As String = "") As Boolean
		_HeaderRows = 0
		Efd.LoadMode = EddFormatDefinition.EddLoadModes.Bulk
		Dim FileArray() As String = _OpenDialog.FileNames
		Array.Reverse(FileArray)
		CType(Efd.Tables("Water_Surface_Elevation"), EddTable).InitializeLoad()
		For Each currentFile As String In FileArray
			_HeaderRows = 0
			' Removing before adding leaves exactly one subscription, so the handler never runs
			' twice for a row.
			RemoveHandler Efd.Tables("RUSS").RowChanged, AddressOf SetCommentRows
			AddHandler Efd.Tables("RUSS").RowChanged, AddressOf SetCommentRows
			' One failed file ends the batch with False, and rows from files loaded earlier stay
			' in place.
			If Not FixedFile.LoadFile(currentFile, CType(Efd.Tables("RUSS"), EddTable)) Then
				Return False
			Else
				Try
					With Efd.Tables("RUSS")
						' Errors here, such as an empty RUSS table, are swallowed, so no summary
						' row is added.
						Dim loadedLocCode As String = .Rows(.Rows.Count - 1)("LocCode").ToString
						Dim loadedDate As String = .Rows(.Rows.Count - 1)("Date").ToString
						Dim newRow As DataRow = Efd.Tables("Water_Surface_Elevation").NewRow
						newRow("LocCode") = loadedLocCode
						newRow("Start_Date") = loadedDate
						Efd.Tables("Water_Surface_Elevation").Rows.Add(newRow)
					End With
				Catch ex As Exception
				End Try

			End If
		Next
		CType(Efd.Tables("Water_Surface_Elevation"), EddTable).FinalizeLoad()
		' Sorting the view puts the summary rows in order even though the files were loaded in
		' reverse.
		Efd.Tables("Water_Surface_Elevation").DefaultView.Sort = "LocCode,Start_Date"
		Return True
    End Function
End Class
