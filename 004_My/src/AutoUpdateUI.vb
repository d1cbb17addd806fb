''' <summary>
''' Form that shows which files need updating and reports progress while they update. The caller
''' must set FilesNeedsUpdate before the form loads, because Load reads its keys to fill the list
''' and size the progress bar. The buttons raise updateNow or updateLater for the caller to handle,
''' and the caller then calls IncrementProgressbar once per file.
''' </summary>
Public Class AutoUpdateUI
    Sub New()
        InitializeComponent()
        Try
            ' If the icon resource fails to load, the error is ignored and the default icon stays.
            Icon = My.Resources.EQuIS5Icon
        Catch
        End Try
    End Sub
    Private _FilesNeedsUpdate As SortedList
    Public Event updateNow()
    Public Event updateLater()

    Public Property FilesNeedsUpdate() As SortedList
        Get
            Return _FilesNeedsUpdate
        End Get
        Set(ByVal value As SortedList)
            _FilesNeedsUpdate = value
        End Set
    End Property


    Private Sub AutoUpdateUI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For Each strKey As String In _FilesNeedsUpdate.Keys
            ' Shows only the part after the last "/", so "dir/app.dll" is listed as "app.dll".
            Dim lstitem As String = strKey.Substring(strKey.LastIndexOf("/") + 1)
            ' A key ending in "/" gives an empty name and is left out of the list.
            If Not lstitem.Equals("") Then
                lstFilesneedsUpdate.Items.Add(lstitem)
            End If

        Next
        ' Maximum is the full key count, one step per IncrementProgressbar call.
        Progressbar.Maximum = _FilesNeedsUpdate.Keys.Count

    End Sub

    Private Sub btnUpdateNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateNow.Click
        RaiseEvent updateNow()
    End Sub

    Private Sub btnUpdateLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateLater.Click
        RaiseEvent updateLater()
        Me.Close()
    End Sub

    Public Sub IncrementProgressbar(ByVal filename As String)
        Progressbar.Increment(1)

        ' Splits on "\" rather than the "/" used for the list, so "C:\x\app.dll" shows as
        ' "app.dll".
        StatusBar.Text = filename.Substring(filename.LastIndexOf("\") + 1)

        ' Repaints the status text at once instead of waiting for the message loop.
        StatusBar.Refresh()
    End Sub

    Private Sub lstFilesneedsUpdate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFilesneedsUpdate.SelectedIndexChanged
        ' Clearing every selection keeps the list for display only.
        lstFilesneedsUpdate.SelectedItems.Clear()
    End Sub

End Class
