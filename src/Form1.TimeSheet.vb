' Draws the timesheet grid's customer cell as a coloured status badge, switches the grid into and
' out of a read-only preview of rows that are not yet handled, and handles the events of the
' background worker that reloads rows. StartPreview saves the row filter, the first shown row, the
' selected rows and the sort, and RestorePrePreview puts them back, so the two must alternate;
' inpreview records which one runs next. The worker reads the three flags when it starts, reports
' progress to the progress bar, and on completion reports any error, merges the pulled rows and
' enables the window again. The two date pickers keep the start strictly before the end.
Imports System.ComponentModel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three flags are passed to UpdateRows when the worker starts, so changing them while it
    ''' runs has no effect on that run.
    ''' </summary>
    Dim loadcalendarevents As Boolean
    Dim downloadspreadsheets As Boolean
    Dim publishtofusion As Boolean
    ''' <summary>
    ''' Set only by StartPreview and RestorePrePreview; CheckBox1_CheckedChanged uses it to choose
    ''' which of the two to call.
    ''' </summary>
    Dim inpreview As Boolean
    ''' <summary>
    ''' The row filter that was in place before the preview, put back by RestorePrePreview.
    ''' </summary>
    Dim FilterBeforePreview As String

    ''' <summary>
    ''' Paints only the customer column's data cells, because the header row has RowIndex -1. It
    ''' fills the cell with its back colour, draws the bottom and right grid lines, and then draws a
    ''' badge over that. Because e.Handled is set, the cell's own value is never drawn.
    ''' </summary>
    Private Sub TimeSheet_DataGridView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)


        If TimeSheet_DataGridView.Columns(CELLCUSTOMER).Index = e.ColumnIndex AndAlso e.RowIndex >= 0 Then
            ' The badge is inset by one pixel on each side, so the grid lines drawn at Bottom - 1
            ' and Right - 1 stay visible. For example, a 100x22 cell at (10,40) gets a badge at
            ' (11,41) that is 98x20.
            Dim graphicsRectangle As New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
            Dim backcolorBrush As SolidBrush = New SolidBrush(e.CellStyle.BackColor)
            Dim gridBrush As SolidBrush = New SolidBrush(TimeSheet_DataGridView.GridColor)

            Dim gridLinePen As Pen = New Pen(gridBrush)
            e.Graphics.FillRectangle(backcolorBrush, e.CellBounds)
            e.Graphics.DrawLine(gridLinePen, e.CellBounds.Left, e.CellBounds.Bottom - 1, _
                e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
            e.Graphics.DrawLine(gridLinePen, e.CellBounds.Right - 1, e.CellBounds.Top, _
                e.CellBounds.Right - 1, e.CellBounds.Bottom)
            ' Column indexes are looked up by name on every paint, so these lookups follow any
            ' reordering of the columns.
            Dim CurrentRow As Int32
            Dim unconfirmedcolumn As Int32
            Dim checkedcolumn As Int32
            Dim doneandverifiedcolumn As Int32
            Dim plannedandconfirmedcolumn As Int32
            Dim plannedbutnotconfirmedcolumn As Int32
            Dim invoicedcolumn As Int32
            Dim isoncontractstartedcolumn As Int32
            Dim isoncontractstarted2column As Int32
            Dim isoncontracttalkedcolumn As Int32
            Dim straightcontractstartedcolumn As Int32
            Dim straightcontracttalkedcolumn As Int32
            Dim straightcontractfullcolumn As Int32
            Dim onlinecolumn As Int32
            Dim dateColumn As Int32

            CurrentRow = e.RowIndex
            unconfirmedcolumn = TimeSheet_DataGridView.Columns(CELLUNCONFIRMED).Index
            checkedcolumn = TimeSheet_DataGridView.Columns(CELLCHECKED).Index
            isoncontractstarted2column = TimeSheet_DataGridView.Columns(CELLISONCONTRACTSTARTED2).Index
            straightcontractfullcolumn = TimeSheet_DataGridView.Columns(CELLSTRAIGHTCONTRACTFULL).Index
            isoncontracttalkedcolumn = TimeSheet_DataGridView.Columns(CELLISONCONTRACTTALKED).Index
            straightcontractstartedcolumn = TimeSheet_DataGridView.Columns(CELLSTRAIGHTCONTRACTSTARTED).Index
            straightcontracttalkedcolumn = TimeSheet_DataGridView.Columns(CELLSTRAIGHTCONTRACTTALKED).Index
            plannedandconfirmedcolumn = TimeSheet_DataGridView.Columns(CELLPLANNEDANDCONFIRMED).Index

            onlinecolumn = TimeSheet_DataGridView.Columns(CELLONCONTRACT).Index
            isoncontractstartedcolumn = TimeSheet_DataGridView.Columns(CELLISONCONTRACTSTARTED).Index
            doneandverifiedcolumn = TimeSheet_DataGridView.Columns(CELLDONEANDVERIFIED).Index
            plannedbutnotconfirmedcolumn = TimeSheet_DataGridView.Columns(CELLPLANNEDBUTNOTCONFIRMED).Index
            invoicedcolumn = TimeSheet_DataGridView.Columns(CELLINVOICED).Index
            dateColumn = TimeSheet_DataGridView.Columns(CELLDATE).Index
            'row cell in ONCONTRACT
            If TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                If TimeSheet_DataGridView.Item(unconfirmedcolumn, CurrentRow).Value = True Then
                    e.Graphics.FillRectangle(Brushes.Red, graphicsRectangle)
                    e.Graphics.DrawString(CELLUNCONFIRMED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                ElseIf TimeSheet_DataGridView.Item(checkedcolumn, CurrentRow).Value = True Then
                    e.Graphics.FillRectangle(Brushes.Red, graphicsRectangle)
                    e.Graphics.DrawString(CELLCHECKED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                End If
            Else
                If TimeSheet_DataGridView.Item(checkedcolumn, CurrentRow).Value <> False Then

                    e.Graphics.FillRectangle(Brushes.Green, graphicsRectangle)
                    If TimeSheet_DataGridView.Item(invoicedcolumn, CurrentRow).Value = True Then
                        e.Graphics.DrawString(CELLINVOICED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    Else
                        e.Graphics.DrawString(CELLONCONTRACT, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    End If
                End If
            End If
            ' Second pass. It paints into the same rectangle after the first pass, so its badge
            ' replaces the first one. For example, a row not on contract with unconfirmed, and
            ' contract started both true, and checked and planned and confirmed both false, ends
            ' up yellow with the contract-started label instead of red.
            If TimeSheet_DataGridView.Item(plannedandconfirmedcolumn, CurrentRow).Value = False Then
                If TimeSheet_DataGridView.Item(checkedcolumn, CurrentRow).Value = False Then
                    ' Within this chain the first true flag decides the label, so reordering the
                    ' ElseIf branches changes which label shows. Each branch also requires the row
                    ' not to be on contract.
                    If TimeSheet_DataGridView.Item(isoncontractstartedcolumn, CurrentRow).Value = True And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                        e.Graphics.FillRectangle(Brushes.Yellow, graphicsRectangle)
                        e.Graphics.DrawString(CELLISONCONTRACTSTARTED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    ElseIf TimeSheet_DataGridView.Item(plannedbutnotconfirmedcolumn, CurrentRow).Value = True And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                        e.Graphics.FillRectangle(Brushes.Yellow, graphicsRectangle)
                        e.Graphics.DrawString(CELLUNCONFIRMED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    ElseIf TimeSheet_DataGridView.Item(isoncontractstarted2column, CurrentRow).Value = True And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                        e.Graphics.FillRectangle(Brushes.Yellow, graphicsRectangle)
                        e.Graphics.DrawString(CELLISONCONTRACTSTARTED2, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    ElseIf TimeSheet_DataGridView.Item(straightcontractfullcolumn, CurrentRow).Value = True And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                        e.Graphics.FillRectangle(Brushes.Yellow, graphicsRectangle)
                        e.Graphics.DrawString(CELLSTRAIGHTCONTRACTFULL, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    ElseIf TimeSheet_DataGridView.Item(isoncontracttalkedcolumn, CurrentRow).Value = True And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                        e.Graphics.FillRectangle(Brushes.Yellow, graphicsRectangle)
                        e.Graphics.DrawString(CELLISONCONTRACTTALKED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    ElseIf TimeSheet_DataGridView.Item(straightcontractstartedcolumn, CurrentRow).Value = True And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                        e.Graphics.FillRectangle(Brushes.Yellow, graphicsRectangle)
                        e.Graphics.DrawString(CELLSTRAIGHTCONTRACTSTARTED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    ElseIf TimeSheet_DataGridView.Item(straightcontracttalkedcolumn, CurrentRow).Value = True And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                        e.Graphics.FillRectangle(Brushes.Yellow, graphicsRectangle)
                        e.Graphics.DrawString(CELLSTRAIGHTCONTRACTTALKED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                    End If
                End If
            ElseIf TimeSheet_DataGridView.Item(checkedcolumn, CurrentRow).Value = False And TimeSheet_DataGridView.Item(onlinecolumn, CurrentRow).Value = False Then
                e.Graphics.FillRectangle(Brushes.Green, graphicsRectangle)
                If TimeSheet_DataGridView.Item(doneandverifiedcolumn, CurrentRow).Value = True Then
                    e.Graphics.DrawString(CELLDONEANDVERIFIED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                ElseIf TimeSheet_DataGridView.Item(isoncontractstarted2column, CurrentRow).Value = True Then
                    e.Graphics.DrawString(CELLISONCONTRACTSTARTED2, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                ElseIf TimeSheet_DataGridView.Item(straightcontractfullcolumn, CurrentRow).Value = True Then
                    e.Graphics.DrawString(CELLSTRAIGHTCONTRACTFULL, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                ElseIf TimeSheet_DataGridView.Item(isoncontracttalkedcolumn, CurrentRow).Value = True Then
                    e.Graphics.DrawString(CELLISONCONTRACTTALKED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                ElseIf TimeSheet_DataGridView.Item(straightcontractstartedcolumn, CurrentRow).Value = True Then
                    e.Graphics.DrawString(CELLSTRAIGHTCONTRACTSTARTED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                ElseIf TimeSheet_DataGridView.Item(straightcontracttalkedcolumn, CurrentRow).Value = True Then
                    e.Graphics.DrawString(CELLSTRAIGHTCONTRACTTALKED, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2, StringFormat.GenericDefault)
                End If
            End If

            ' Stops the grid from painting its default content over the badge.
            e.Handled = True

            ' A new pen and two new brushes are created for every painted cell, so they are
            ' released here each time.
            gridLinePen.Dispose()
            gridBrush.Dispose()
            backcolorBrush.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Toggles on inpreview rather than on the box's Checked value, so each change alternates
    ''' between starting the preview and restoring the view.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If inpreview = False Then
            StartPreview()
        Else
            RestorePrePreview()
        End If

    End Sub
    Private Sub StartPreview()
        ' Must be saved before the filter below replaces it, since RestorePrePreview writes this
        ' value back unchanged.
        FilterBeforePreview = TimeSheetView.RowFilter
        ' A DataView filter expression that keeps only rows whose unconfirmed, on-contract and
        ' checked columns are all false.
        Dim newfilter As String = CELLUNCONFIRMED & " = false AND " & CELLONCONTRACT & " = false AND " & CELLCHECKED & " = false"
        'backup current first displayed row
        profirstdisplayedrow = TimeSheet_DataGridView.FirstDisplayedScrollingRowIndex
        'create a backup of the col sorts
        SaveSelectedRows()
        ' Saved because the three columns made sortable below let a header click change the sort
        ' during the preview; RestorePrePreview restores it.
        savedsortexpression = TimeSheetTable.DefaultView.Sort
        TimeSheetView.RowFilter = newfilter
        ' Commits any cell still being edited and drops the selection, so no edit or highlight
        ' carries over to rows of the filtered view.
        TimeSheet_DataGridView.EndEdit()
        TimeSheet_DataGridView.ClearSelection()
        TimeSheet_DataGridView.Invalidate()
        Inputs_GroupBox.Text = CELLPREVIEWPREVIEWINGFILTEREDROWS
        Inputs_GroupBox.BackColor = Color.Red
        ToolTip1.SetToolTip(Me.Inputs_GroupBox, CELLPREVIEWPREVIEWINGFILTEREDROWSTOOLTIP)
        inpreview = True
        ' Every toolbar action that edits, saves or publishes rows is disabled while previewing.
        ' Together with the read-only grid, this keeps the preview from changing data;
        ' RestorePrePreview enables the same buttons again.
        AddRows_ToolStripButton.Enabled = False
        EditDuration_ToolStripButton.Enabled = False
        GoLast_ToolStripButton.Enabled = False
        SaveChanges_ToolStripButton.Enabled = False
        UseCustomerSource_ToolStripButton.Enabled = False
        UpdateChanges_ToolStripButton.Enabled = False
        PublishToFusion_ToolStripButton.Enabled = False
        MoveToEnd_ToolStripButton.Enabled = False
        AdHoc_ToolStripButton.Enabled = False
        MarkAsCharged_ToolStripButton.Enabled = False
        ReinstatePreviousCharge_ToolStripButton.Enabled = False
        RemoveRows_ToolStripButton.Enabled = False

        TimeSheet_DataGridView.Columns(CELLCHECKED).SortMode = DataGridViewColumnSortMode.Automatic
        TimeSheet_DataGridView.Columns(CELLDATE).SortMode = DataGridViewColumnSortMode.Automatic
        TimeSheet_DataGridView.Columns(CELLPROCESSED).SortMode = DataGridViewColumnSortMode.Automatic
        TimeSheet_DataGridView.ReadOnly = True
        updatetotals()
        TimeSheet_DataGridView.Focus()

    End Sub
    Private Sub RestorePrePreview()


        ' The saved filter goes back first, so the sort, scroll position and selection restored
        ' below apply to the full set of rows.
        TimeSheetView.RowFilter = FilterBeforePreview
        Inputs_GroupBox.Text = CELLPREVIEWRESTORENORMALVIEW
        Inputs_GroupBox.BackColor = Color.LightSteelBlue
        ToolTip1.SetToolTip(Me.Inputs_GroupBox, CELLPREVIEWRESTORENORMALVIEWTOOLTIP)
        inpreview = False
        AddRows_ToolStripButton.Enabled = True
        EditDuration_ToolStripButton.Enabled = True
        GoLast_ToolStripButton.Enabled = True
        SaveChanges_ToolStripButton.Enabled = True
        UseCustomerSource_ToolStripButton.Enabled = True
        UpdateChanges_ToolStripButton.Enabled = True
        PublishToFusion_ToolStripButton.Enabled = True
        MoveToEnd_ToolStripButton.Enabled = True
        AdHoc_ToolStripButton.Enabled = True
        MarkAsCharged_ToolStripButton.Enabled = True
        ReinstatePreviousCharge_ToolStripButton.Enabled = True
        RemoveRows_ToolStripButton.Enabled = True

        ' Undoes the sort modes set in StartPreview, so the normal view cannot be re-sorted by
        ' clicking a header.
        TimeSheet_DataGridView.Columns(CELLCHECKED).SortMode = DataGridViewColumnSortMode.NotSortable
        TimeSheet_DataGridView.Columns(CELLDATE).SortMode = DataGridViewColumnSortMode.NotSortable
        TimeSheet_DataGridView.Columns(CELLPROCESSED).SortMode = DataGridViewColumnSortMode.NotSortable
        Dim mydgr As DataGridViewRow
        TimeSheetTable.DefaultView.Sort = savedsortexpression
        TimeSheet_DataGridView.ReadOnly = False
        ' Must run after the grid becomes editable. Per-row read-only settings lock the checked
        ' cell of every row already on contract.
        For Each mydgr In TimeSheet_DataGridView.Rows
            If mydgr.Cells(CELLONCONTRACT).Value = True Then
                mydgr.Cells(CELLCHECKED).ReadOnly = True
            End If

        Next

        ' These columns stay read-only in the normal view even though the grid as a whole is
        ' editable again.
        TimeSheet_DataGridView.Columns(CELLID).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLDATE).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLDONEBUTNOTVERIFIED).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLDISPUTED).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLCHARGE).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLCUSTOMER).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLCONTRACTNOTDONE).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLISBILLABLE).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLISONCONTRACTENDED).ReadOnly = True
        TimeSheet_DataGridView.Columns(CELLISONCONTRACTFULL).ReadOnly = True
        ' The saved index refers to rows under the restored filter and sort, which is why those
        ' are restored before it.
        TimeSheet_DataGridView.FirstDisplayedScrollingRowIndex = profirstdisplayedrow
        RestoreSelectedRows()
        TimeSheet_DataGridView.Invalidate()
        ' Forces an immediate repaint, so the badges redraw before the handler returns.
        TimeSheet_DataGridView.Update()

    End Sub

    Private Sub Frmreporter_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        'Do WORK
        Try
            ' The three flags are read when the work begins, so they must be set before the worker
            ' starts. Any exception from UpdateRows is thrown on, so it reaches the completed
            ' handler as e.Error.
            Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
            UpdateRows(worker, e, loadcalendarevents, downloadspreadsheets, publishtofusion)
        Catch bgex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs after DoWork ends, whether the work finished, was cancelled or threw. A thrown error
    ''' arrives here in e.Error.
    ''' </summary>
    Private Sub Frmreporter_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        'WORK IS DONE
        Try
            ' A cancelled run shows no message, but the merge below still runs. addrowstotimesheet
            ' replaces only the calendars listed in pulledcalendars, so calendars finished before
            ' the stop get fresh rows and the rest keep theirs.
            If e.Cancelled Then

            ElseIf e.Error IsNot Nothing Then
                Dim msg As String = String.Empty
                ' Adds a hint for the two known authentication messages. If both texts appear in
                ' the error, the revoked hint wins because it is checked second.
                If e.Error.Message.Contains(EXPIREDAUTHTOKEN) Then
                    msg = AUTHTOKENRENEWED
                End If
                If e.Error.Message.Contains(AUTHREVOKED) Then
                    msg = AUTHTOKENREVOKED
                End If
                MsgBox(WORKFAILED + e.Error.Message + vbCrLf + vbCrLf + msg)

            End If
            addrowstotimesheet()
            updatetotals()
            ' Marks every row of the table unchanged after the merge, so merged rows do not count
            ' as the user's edits.
            TimeSheetTable.AcceptChanges()
            Dim mydgr As DataGridViewRow
            ' The rows were replaced by the merge, so the checked cell is locked again on each row
            ' that is on contract, as in RestorePrePreview.
            For Each mydgr In TimeSheet_DataGridView.Rows
                If mydgr.Cells(CELLONCONTRACT).Value = True Then
                    mydgr.Cells(CELLCHECKED).ReadOnly = True
                End If
            Next
            TimeSheet_DataGridView.Invalidate()
            Dim ctl As Control
            ' Re-enables every top-level control that ReLoadTimeSheet_Button_Click disabled. A
            ' control that fails is skipped, so the others are still enabled.
            For Each ctl In Me.Controls
                Try
                    ctl.Enabled = True

                Catch ex As Exception

                End Try
            Next

            Me.ReLoadTimeSheet_Button.Enabled = True
            Me.SpinningImage_Gif_PictureBox.Visible = False
            Me.Inputs_GroupBox.Visible = True
            MoveToEnd_ToolStripButton.Enabled = True
            AdHoc_ToolStripButton.Enabled = True
            MarkAsCharged_ToolStripButton.Enabled = True
            ReinstatePreviousCharge_ToolStripButton.Enabled = True
            ToolProgressBar.Value = 0

        Catch bgex As Exception
            If bgex.InnerException IsNot Nothing Then
                MsgBox(WORKFAILED + bgex.InnerException.Message.ToString())
            Else
                MsgBox(WORKFAILED + bgex.Message)
            End If
            Dim ctl As Control
            For Each ctl In Me.Controls
                Try
                    ctl.Enabled = True

                Catch ex As Exception

                End Try
            Next

            Me.ReLoadTimeSheet_Button.Enabled = True
            Me.SpinningImage_Gif_PictureBox.Visible = False
            Me.Inputs_GroupBox.Visible = True
            ToolProgressBar.Value = 0
        End Try

        TimeSheet_DataGridView.Focus()

    End Sub

    ''' <summary>
    ''' Values come from UpdateRows as (i + 1) * 100 \ count. For three calendars the bar reads 33,
    ''' 66 and then 100.
    ''' </summary>
    Private Sub Frmreporter_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
        Me.ToolProgressBar.Value = e.ProgressPercentage

    End Sub


    ''' <summary>
    ''' Keeps the start strictly before the end. If the start is set to the end's moment or later,
    ''' it becomes exactly one day before the end. Setting Value raises this event again, but the
    ''' condition is then false, so it stops after one pass.
    ''' </summary>
    Private Sub StartDate_DateTimePicker_ValueChanged(sender As System.Object, e As System.EventArgs)
        If (StartDate_DateTimePicker.Value >= EndDate_DateTimePicker.Value) Then
            StartDate_DateTimePicker.Value = EndDate_DateTimePicker.Value.AddDays(-1)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the start picker. An end at or before the start becomes exactly one day after the
    ''' start, and the re-raised event then finds nothing to change.
    ''' </summary>
    Private Sub EndDate_DateTimePicker_ValueChanged(sender As System.Object, e As System.EventArgs)
        If (EndDate_DateTimePicker.Value <= StartDate_DateTimePicker.Value) Then
            EndDate_DateTimePicker.Value = StartDate_DateTimePicker.Value.AddDays(1)
        End If
    End Sub
End Class
