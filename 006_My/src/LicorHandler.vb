' Reshapes rows of Licor text files as they load into the "Licor" table. SetupOpenFileDialog
' stores the dialog, and Open later reads its selected file names, so SetupOpenFileDialog must be
' called first; Open disposes the dialog on both return paths. Open loads the files in the reverse
' of the order FileNames gives, and each added row fires RowChanged into ProcessRows, which
' rewrites that row in place. The depth field and the static location in ProcessRows carry over
' between rows and files, so numbering continues when a new file starts at the same location.
Imports SyreRa.EDP
Imports System.Data

Public Class LicorHandler
    Inherits SyreRa.EDP.EddCustomHandler
    ' add vl columns and populate from text
    Dim depth As Double = 0.0
    ''' <summary>
    ''' Late-bound dialog kept from SetupOpenFileDialog until Open reads FileNames and disposes it.
    ''' </summary>
    Dim _OpenDialog
    Sub ProcessRows(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        ' Location prefix of the last processed row; Static keeps it between calls.
        Static loc As String

        Try

            If e.Action = DataRowAction.Add Then
                ' Rows whose first column begins with "#" are left untouched, and this includes
                ' rows this method marks below.
                If Not e.Row.Item(0).ToString.StartsWith("#") Then

                    Dim value As String = e.Row.Item(2).ToString 'raw value

                    Dim vl As String = e.Row.Item(3).ToString
                    Dim qc As String = e.Row.Item(4).ToString

                    ' The writes below stand or fall together: a failure cancels them all.
                    e.Row.BeginEdit()
                    ' Example: locations "A 1", "A 2", "B 1" give depths "0.1", 1, "0.1", since
                    ' depth counts up within a location and restarts when the text before the
                    ' first space changes. A location with no space makes Substring throw, which
                    ' cancels the edit.
                    If depth = 0.0 OrElse loc <> e.Row.Item(1).substring(0, e.Row.Item(1).indexof(" ")) Then
                        'first row or new location
                        depth = 0.0
                        e.Row.Item(3) = "0.1"
                    Else
                        e.Row.Item(3) = depth
                    End If

                    depth += 1.0

                    loc = e.Row.Item(1).substring(0, e.Row.Item(1).indexof(" ")) 'strip off units from location
                    ' Rep keeps the leading space, e.g. " 2" from "A 2".
                    Dim Rep As String = e.Row.Item(1).substring(e.Row.Item(1).indexof(" ")) 'units from location

                    e.Row.Item(1) = loc ' Licor
                    e.Row.Item(2) = Rep  ' Rep
                    ' Value, vl and qc move from columns 2–4 to 4–6, because columns 1–3 now hold
                    ' location, Rep and depth.
                    e.Row.Item(4) = value  ' result
                    e.Row.Item(5) = vl  ' vl
                    e.Row.Item(6) = qc  ' qc

                    ' A non-numeric value, vl or qc makes CDbl throw, so the row's edits are
                    ' cancelled.
                    If CDbl(value) < 0 OrElse CDbl(vl) < 0 OrElse CDbl(qc) < 0 Then

                        e.Row.Item(0) = String.Format("#{0}", e.Row.Item(0))
                    End If
                    e.Row.EndEdit()
                End If
                e.Row.ClearErrors()
            End If

        Catch ex As Exception
            e.Row.CancelEdit()
        End Try
    End Sub

    ''' <summary>
    ''' Any failure, such as a missing column or a Time shorter than five characters, is swallowed
    ''' and the default DateTime is returned.
    ''' </summary>
    Public Function GetDateTime(ByVal eddRow As DataRow, ByVal targetRow As DataRow) As DateTime
        Dim dt As DateTime
        Try
            If targetRow.Table.Columns("result_date").ExtendedProperties.Contains("SMALLDATETIME") Then
                ' For SMALLDATETIME, only the first five characters of Time (e.g. "13:45") are
                ' kept. Date and Time are joined with a space.
                dt = DateTime.Parse(eddRow.Item("Date") & " " & eddRow.Item("Time").ToString.Substring(0, 5), _
                                    System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
            Else
                dt = DateTime.Parse(eddRow.Item("Date") & " " & eddRow.Item("Time"), _
                                            System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat)
            End If
        Catch ex As Exception
        End Try
        Return dt
    End Function

    Public Overrides Sub SetupOpenFileDialog(ByVal dialog As Object, ByVal FormatName As String)
        Select Case FormatName
            Case "Licor"
                dialog.title = "Select Licor .txt Files"
                ' Prepends the txt filter to whatever filter the dialog already has.
                dialog.Filter = "RUSS Files (*.txt)|*.txt|" & dialog.Filter
                dialog.Multiselect = True
            Case Else
                dialog.title = "Select Data File"
                dialog.Filter = "All Files (*.*)|*.*"
                dialog.Multiselect = False
        End Select
        Me._OpenDialog = dialog
    End Sub

    Public Overloads Overrides Function Open(ByVal filename As String, ByRef Efd As SyreRa.EDP.EddFormatDefinition, Optional ByVal ActiveTable As String = "") As Boolean
        Efd.LoadMode = EddFormatDefinition.EddLoadModes.NewTables
        Dim files As String() = Me._OpenDialog.FileNames
        Array.Reverse(files)
        For Each filestr In files
            ' Removing before adding keeps a single subscription, so rows are not processed twice
            ' on repeated calls.
            RemoveHandler Efd.Tables("Licor").RowChanged, AddressOf ProcessRows
            AddHandler Efd.Tables("Licor").RowChanged, AddressOf ProcessRows
            ' Stops at the first file that fails to load.
            If Not SyreRa.EDP.IO.TextFile.LoadFile(filestr, Efd.Tables("Licor")) Then
                Me._OpenDialog.Dispose()
                Me._OpenDialog = Nothing
                Return False
            End If

        Next
        Me._OpenDialog.Dispose()
        Me._OpenDialog = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Left empty; ProcessRows is attached in Open.
    ''' </summary>
    Public Overrides Sub AddDataHandlers(ByRef Efd As EddFormatDefinition)

    End Sub

End Class
