' Keeps the mark check boxes of a student-task grid consistent and styles the grid from those
' marks. A click on a mark cell is turned into a value change, except the unexcused-absence tick,
' which is passed straight to the change handler. The change handler then rewrites the present,
' absence and status cells and calls updatetotals. The formatting handler recomputes colours on
' every paint: gray for deleted rows, the row's HTML colour, yellow where a value differs from its
' prev column, and red for present rows. It also sets the ReadOnly locks that the click handler
' reads, so the two handlers share state through the cells themselves as well as through the
' re-entry flag.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-entry guard for the change handler. While it is True, each CellValueChanged raised by the
    ''' handler's own cell writes returns at once instead of rerunning the rules.
    ''' </summary>
    Private valueisbeingchanged As Boolean

    Private Sub DGVstudentstasks_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVstudentstasks.CellValueChanged

        ' validates all preconditions are met for the data before it goes to the grid.

        If valueisbeingchanged = True Then Exit Sub  ' don't recursively call this sub
        ' Set before any cell is written, because every write below raises this same event again.
        valueisbeingchanged = True

        Dim rowindex As Integer = e.RowIndex
        Dim columnindex As Integer = e.ColumnIndex

        Dim dgvr As DataGridViewRow = DGVstudentstasks.Rows(rowindex)
        Dim dgvc As DataGridViewColumn
        dgvc = DGVstudentstasks.Columns(columnindex)

        ' The three marks a present student can earn share one rule set: normally any of them
        ' makes the row present and clears the unexcused absence.
        If dgvc.Name = "gtask.completed" Or dgvc.Name = "gtask.late" Or dgvc.Name = "gtask.absentexcused" Then

            ' On a row not yet present, the mark makes it present. A DBNull left in the changed
            ' cell is replaced by String.Empty.
            If Not (dgvr.Cells("gtask.present").Value) Then
                dgvr.Cells("gtask.present").Value = True
                dgvr.Cells("gtask.absentunexcused").Value = False
                dgvr.Cells("gtask.status").Value = "needsAction"
                If (IsDBNull(dgvr.Cells(dgvc.Name).Value)) Then
                    dgvr.Cells(dgvc.Name).Value = String.Empty
                End If
            ElseIf dgvr.Cells("gtask.absentunexcused").Value = dgvr.Cells("gtask.completed").Value + dgvr.Cells("gtask.late").Value + dgvr.Cells("gtask.absentexcused").Value Then
                ' Reached only on a present row whose Boolean sum matches. VB counts True as -1,
                ' so with completed, late and absentexcused all clear the sum is 0, which equals
                ' an unticked unexcused absence, and the row stops being present.
                dgvr.Cells("gtask.present").Value = False
                ' Status is reset only when no mark and no deletion remains.
                If Not dgvr.Cells("gtask.absentexcused").Value And Not dgvr.Cells("gtask.completed").Value And Not dgvr.Cells("gtask.deleted").Value And Not dgvr.Cells("gtask.absentunexcused").Value Then
                    dgvr.Cells("gtask.status").Value = "needsaction"
                End If
            Else
                ' Any other present row, e.g. completed ticked and unexcused clear (-1 against 0),
                ' stays present and its status is reset.
                dgvr.Cells("gtask.present").Value = True
                dgvr.Cells("gtask.absentunexcused").Value = False
                dgvr.Cells("gtask.status").Value = "needsAction"
                If (IsDBNull(dgvr.Cells(dgvc.Name).Value)) Then
                    dgvr.Cells(dgvc.Name).Value = String.Empty
                End If
            End If

            ' Runs after every change to these three columns, whichever branch was taken.
            updatetotals()

        Else

            If dgvc.Name = "gtask.absentunexcused" Then

                ' The content-click handler calls in here without changing this cell, so this
                ' branch does the toggle itself. Ticking it marks the row absent and not present.
                If Not (dgvr.Cells("gtask.absentunexcused").Value) Then
                    dgvr.Cells("gtask.absentunexcused").Value = True
                    dgvr.Cells("gtask.status").Value = "needsAction"
                    dgvr.Cells("gtask.present").Value = False
                Else
                    dgvr.Cells("gtask.absentunexcused").Value = False
                    ' After unticking, status is restored only when late, the excused absence,
                    ' completed and deleted are all clear.
                    If dgvr.Cells("gtask.late").Value = False And Not dgvr.Cells("gtask.absentexcused").Value And Not dgvr.Cells("gtask.completed").Value And Not dgvr.Cells("gtask.deleted").Value Then
                        dgvr.Cells("gtask.status").Value = "needsaction"
                    End If
                End If

            Else

                If dgvc.Name = "gtask.absentexcused" Then

                    If Not (dgvr.Cells("gtask.absentexcused").Value) Then
                        dgvr.Cells("gtask.absentexcused").Value = True
                        dgvr.Cells("gtask.status").Value = "needsAction"
                        dgvr.Cells("gtask.present").Value = False
                    Else
                        dgvr.Cells("gtask.absentexcused").Value = False
                        If Not dgvr.Cells("gtask.late").Value And Not dgvr.Cells("gtask.absentunexcused").Value And Not dgvr.Cells("gtask.completed").Value And Not dgvr.Cells("gtask.deleted").Value Then
                            dgvr.Cells("gtask.status").Value = "needsaction"
                        End If
                    End If

                End If

            End If

        End If


        ' Checked after the mark branches because deleted matches none of them. Status is then
        ' chosen from the other marks as they stand when deletion is toggled.
        If dgvc.Name = "gtask.deleted" Then

            If Not dgvr.Cells("gtask.late").Value And Not dgvr.Cells("gtask.absentunexcused").Value And Not dgvr.Cells("gtask.completed").Value And Not dgvr.Cells("gtask.absentexcused").Value And Not dgvr.Cells("gtask.deleted").Value And dgvr.Cells("gtask.deleted").Value = False And dgvr.Cells("gtask.absentunexcused").Value = False Then
                ' Every mark and the deletion are clear.
                DGVstudentstasks("gtask.status", rowindex).Value = "needsaction"
            ElseIf dgvr.Cells("gtask.deleted").Value = True And dgvr.Cells("gtask.absentunexcused").Value = False Then
                ' A deleted row with no unexcused absence.
                DGVstudentstasks("gtask.status", rowindex).Value = "needsAction"
            End If

        End If

        ' Cleared only at the end, so the nested events raised by the writes above were all
        ' ignored.
        valueisbeingchanged = False

    End Sub

    ''' <summary>
    ''' A mark cell is never put in edit mode, so leaving it commits nothing; its tick is taken by
    ''' the content click below.
    ''' </summary>
    Private Sub DGVstudentstasks_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DGVstudentstasks.CellBeginEdit
        ' Any column that is not a check-box column, or lacks the gtask. prefix, still opens its
        ' editor.
        If TypeOf DGVstudentstasks.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn And DGVstudentstasks.Columns(e.ColumnIndex).Name.StartsWith("gtask.") Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' One tick on a mark cell. The cell-change handler toggles the unexcused absence itself, so
    ''' that tick is handed straight to it; any other mark takes the tick here, which raises
    ''' CellValueChanged. Locked cells take no tick.
    ''' </summary>
    Private Sub DGVstudentstasks_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVstudentstasks.CellContentClick
        ' Header clicks (row -1) and columns outside the gtask. set are ignored.
        If e.RowIndex < 0 OrElse Not DGVstudentstasks.Columns(e.ColumnIndex).Name.StartsWith("gtask.") Then Exit Sub
        Dim cell As DataGridViewCell = DGVstudentstasks(e.ColumnIndex, e.RowIndex)
        ' ReadOnly is the lock the formatting handler puts on completed and late while present is
        ' ticked, so clicks on those cells are dropped.
        If cell.ReadOnly Or Not TypeOf cell Is DataGridViewCheckBoxCell Then Exit Sub
        If cell.OwningColumn.Name = "gtask.absentunexcused" Then
            ' The same event args go through unchanged; the change handler reads only their row
            ' and column indexes.
            DGVstudentstasks_CellValueChanged(sender, e)
        Else
            ' The cell never enters edit mode, so writing Value directly is the only way its tick
            ' changes.
            cell.Value = Not cell.Value
        End If
    End Sub

    Private Sub DGVstudentstasks_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVstudentstasks.CellFormatting

        ' Runs each time a cell is formatted for display, so every style and lock below is
        ' recomputed on each paint.
        Dim dgvr As DataGridViewRow = DGVstudentstasks.Rows(e.RowIndex)
        Dim dgvc As DataGridViewColumn = DGVstudentstasks.Columns(e.ColumnIndex)

        ' this is the deleted column test

        If dgvr.Cells("gtask.deleted").Value = True Then

            ' The gray style is stored on the task and details cells themselves rather than on
            ' e.CellStyle, so it stays. It copies font and alignment so only the background
            ' differs.
            Dim gray As New DataGridViewCellStyle
            gray.Font = Me.DGVstudentstasks.DefaultCellStyle.Font
            gray.Alignment = Me.DGVstudentstasks.DefaultCellStyle.Alignment
            gray.BackColor = Color.LightGray

            dgvr.Cells("gtask.task").Style = gray
            dgvr.Cells("gtask.details").Style = gray

        End If

        ' now colorize the color cell from its html color value

        If (dgvr.Cells("gtask.color")) IsNot Nothing Then

            ' Any exception from the comparison or from FromHtml is swallowed, so one bad colour
            ' value leaves the cell unstyled rather than stopping the paint.
            Try

                If dgvr.Cells("gtask.color").Value <> String.Empty Then
                    Dim cellbackcolor As Color
                    Dim windowsrowcolor As New DataGridViewCellStyle
                    windowsrowcolor.Font = Me.DGVstudentstasks.DefaultCellStyle.Font
                    windowsrowcolor.Alignment = Me.DGVstudentstasks.DefaultCellStyle.Alignment
                    ' FromHtml takes strings such as "#FF0000", which would give the colour cell a
                    ' red background.
                    cellbackcolor = ColorTranslator.FromHtml(dgvr.Cells("gtask.color").Value)
                    windowsrowcolor.BackColor = cellbackcolor
                    dgvr.Cells("gtask.color").Style = windowsrowcolor
                End If

            Catch ex As Exception

            End Try

        End If


        ' Each branch compares the displayed value with its prev column. When they differ it swaps
        ' e.CellStyle for a yellow one, which affects only this formatting pass. Example: task
        ' "Essay" against prevtask "Essay draft" paints yellow.
        If Not IsDBNull(e.Value) Then
            If dgvc.Name = "gtask.task" Then
                If e.Value <> dgvr.Cells("gtask.prevtask").Value Then
                    Dim yellowtask As New DataGridViewCellStyle
                    yellowtask.Font = Me.DGVstudentstasks.DefaultCellStyle.Font
                    yellowtask.Alignment = Me.DGVstudentstasks.DefaultCellStyle.Alignment
                    yellowtask.ForeColor = Me.DGVstudentstasks.DefaultCellStyle.ForeColor
                    yellowtask.BackColor = Color.Yellow
                    e.CellStyle = yellowtask
                End If
            ElseIf dgvc.Name = "gtask.details" Then
                If e.Value <> dgvr.Cells("gtask.prevdetails").Value Then
                    Dim yellowdetails As New DataGridViewCellStyle
                    yellowdetails.Font = Me.DGVstudentstasks.DefaultCellStyle.Font
                    yellowdetails.Alignment = Me.DGVstudentstasks.DefaultCellStyle.Alignment
                    yellowdetails.ForeColor = Me.DGVstudentstasks.DefaultCellStyle.ForeColor
                    yellowdetails.BackColor = Color.Yellow
                    e.CellStyle = yellowdetails
                End If
            ElseIf dgvc.Name = "gtask.notes" Then
                ' A DBNull prevnotes is normalised to String.Empty before the comparison below.
                If (IsDBNull(dgvr.Cells("gtask.prevnotes").Value)) Then
                    dgvr.Cells("gtask.prevnotes").Value = String.Empty
                End If
                If e.Value <> dgvr.Cells("gtask.prevnotes").Value Then
                    Dim yellownotes As New DataGridViewCellStyle
                    yellownotes.Font = Me.DGVstudentstasks.DefaultCellStyle.Font
                    yellownotes.Alignment = Me.DGVstudentstasks.DefaultCellStyle.Alignment
                    yellownotes.ForeColor = Me.DGVstudentstasks.DefaultCellStyle.ForeColor
                    yellownotes.BackColor = Color.Yellow
                    e.CellStyle = yellownotes
                End If
            ElseIf dgvc.Name = "gtask.completed" Then
                If e.Value <> dgvr.Cells("gtask.prevcompleted").Value Then
                    Dim yellowcompleted As New DataGridViewCellStyle
                    ' The check-box styles set centre alignment directly instead of copying the
                    ' grid's default style.
                    yellowcompleted.Alignment = DataGridViewContentAlignment.MiddleCenter
                    yellowcompleted.BackColor = Color.Yellow
                    e.CellStyle = yellowcompleted
                End If
            ElseIf dgvc.Name = "gtask.late" Then
                If e.Value <> dgvr.Cells("gtask.prevlate").Value Then
                    Dim yellowlate As New DataGridViewCellStyle
                    yellowlate.Alignment = DataGridViewContentAlignment.MiddleCenter
                    yellowlate.BackColor = Color.Yellow
                    e.CellStyle = yellowlate
                End If
            ElseIf dgvc.Name = "gtask.absentexcused" Then
                If e.Value <> dgvr.Cells("gtask.prevabsentexcused").Value Then
                    Dim yellowabsentexcused As New DataGridViewCellStyle
                    yellowabsentexcused.Font = Me.DGVstudentstasks.DefaultCellStyle.Font
                    yellowabsentexcused.Alignment = Me.DGVstudentstasks.DefaultCellStyle.Alignment
                    yellowabsentexcused.BackColor = Color.Yellow
                    e.CellStyle = yellowabsentexcused
                End If

            End If
        End If

        If (dgvc.Name = "gtask.present") Then
            ' Setting a cell value here raises CellValueChanged from inside formatting. A row
            ' marked unexcused absent is never present.
            If (e.Value = True And dgvr.Cells("gtask.absentunexcused").Value = True) Then
                dgvr.Cells("gtask.present").Value = False
                e.Value = False
            End If
            ' A present row gets a red task cell and locks task, details, notes, completed and
            ' late. The locks only take effect once this present cell has been formatted.
            If e.Value = True Then
                Dim redpresent As New DataGridViewCellStyle
                redpresent.Font = Me.DGVstudentstasks.DefaultCellStyle.Font
                redpresent.Alignment = Me.DGVstudentstasks.DefaultCellStyle.Alignment
                redpresent.BackColor = Color.Red
                dgvr.Cells("gtask.task").Style = redpresent
                dgvr.Cells("gtask.task").ReadOnly = True
                dgvr.Cells("gtask.details").ReadOnly = True
                dgvr.Cells("gtask.notes").ReadOnly = True
                dgvr.Cells("gtask.completed").ReadOnly = True
                dgvr.Cells("gtask.late").ReadOnly = True
            ElseIf dgvr.Cells("gtask.absentunexcused").Value = False Then
                dgvr.Cells("gtask.task").Style = DGVstudentstasks.RowsDefaultCellStyle
                dgvr.Cells("gtask.task").ReadOnly = False
                dgvr.Cells("gtask.details").ReadOnly = False
                dgvr.Cells("gtask.notes").ReadOnly = False
                dgvr.Cells("gtask.completed").ReadOnly = False
                dgvr.Cells("gtask.late").ReadOnly = False
            End If
        End If

    End Sub

End Class
