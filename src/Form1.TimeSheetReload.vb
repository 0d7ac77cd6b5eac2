Imports System.ComponentModel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim profirstdisplayedrow As Integer
    Dim savedsortexpression As String
    ''' <summary>
    ''' What the update worker pulled: the fresh rows, and the calendars whose rows they replace.
    ''' </summary>
    Dim pulledrows As DataTable
    Dim pulledcalendars As New List(Of Integer)

    ''' <summary>
    ''' Starts the update worker with the window disabled but for its menus, where Cancel sync
    ''' stops it; Frmreporter_RunWorkerCompleted enables it again.
    ''' </summary>
    Private Sub ReLoadTimeSheet_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReLoadTimeSheet_Button.Click
        For Each ctl As Control In Me.Controls
            If ctl IsNot MainMenuStrip Then ctl.Enabled = False
        Next
        Me.Inputs_GroupBox.Visible = False
        Me.SpinningImage_Gif_PictureBox.Visible = True
        loadcalendarevents = True
        bgw_creater.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the update worker: pulls the events of every calendar chosen at load again, over the
    ''' range they were loaded with, into pulledrows, reporting progress after each calendar.
    ''' Nothing in this program downloads spreadsheets or publishes to fusion tables, so only
    ''' loadcalendarevents has work to do.
    ''' </summary>
    Private Sub UpdateRows(ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs, ByVal loadcalendarevents As Boolean, ByVal downloadspreadsheets As Boolean, ByVal publishtofusion As Boolean)
        pulledrows = g.GetGroupData()
        pulledcalendars.Clear()
        If Not loadcalendarevents Then Exit Sub
        Dim loaded As List(Of Integer) = gdata.loadedcalendars
        ' The pulled events go into pulledrows, so the table the grid shows is changed only by
        ' addrowstotimesheet, on the window's thread.
        For i As Integer = 0 To loaded.Count - 1
            If worker.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
            g.DataImportListView(loaded(i), pulledrows)
            pulledcalendars.Add(loaded(i))
            worker.ReportProgress((i + 1) * 100 \ loaded.Count)
        Next
    End Sub

    ''' <summary>
    ''' Puts the pulled rows into the table: each calendar pulled again has its rows replaced by
    ''' the fresh ones, and a calendar the worker did not reach keeps the rows it had.
    ''' </summary>
    Private Sub addrowstotimesheet()
        ' The view shows no rows while they are replaced, so the grid (under Mono it follows
        ' single row changes badly) rebuilds its rows once, when they are back.
        TimeSheet_DataGridView.EndEdit()
        TimeSheet_DataGridView.CurrentCell = Nothing
        TimeSheetView.RowStateFilter = DataViewRowState.None
        For Each idx As Integer In pulledcalendars
            For Each row As DataRow In TimeSheetTable.Select(g.calendarindexcolumn & " = " & idx)
                TimeSheetTable.Rows.Remove(row)
            Next
        Next
        For Each row As DataRow In pulledrows.Rows
            TimeSheetTable.ImportRow(row)
        Next
        TimeSheetView.RowStateFilter = DataViewRowState.CurrentRows
    End Sub

End Class
