' Menu handlers for the results grid that change reminder, hour, default, minute and colour flags
' in the DataTable behind the grid, plus three toggles that show or hide grid columns. Each bulk
' handler records the top visible row and the selection, then collects the bound rows, either the
' selected grid rows or all of them. It skips any row whose sel column is set and rewrites the
' flags of the rest, marking remindersunset with "to be processed", "useDefault" or 1. It then
' commits with AcceptChanges, restores scroll and selection, repaints and calls updatetotals. The
' toggles flip a Boolean field, save it to My.Settings and sync the menu check mark and column
' visibility.
Imports gcaltoolkit.Form1
Imports gcaltoolkit.Calendar
Imports gcaltoolkit.CommonConnection
Imports gcaltoolkit.Main
Imports gcaltoolkit.Support
Imports gcaltoolkit.ControlsHandling
Imports gcaltoolkit.GridHelper
Imports gcaltoolkit.Main.GSettings
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' State of the three column toggles; each is flipped only by its own menu handler below and
    ''' written to My.Settings under the matching setting key.
    ''' </summary>
    Dim optReadOnly As Boolean
    Dim optNotReadOnly As Boolean
    Dim optReminder As Boolean

    Private Sub SelectedToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' ShowDialog is modal, so this handler does not return until frmResults is closed.
        frmResults.ShowDialog()
    End Sub

    Private Sub SelectedNoRemindersToolStripMenuItem_Click(sender As Object, e As EventArgs)
        SelectNoRemindersRows()
    End Sub

    ''' <summary>
    ''' Works only on the grid's selected rows: a row with sel and noreminders False and reminders
    ''' True has reminders cleared, and falls back to "useDefault" when no other change flag remains
    ''' set.
    ''' </summary>
    Private Sub SelectNoRemindersRows()
        ' The top visible row and the selection are saved first because AcceptChanges and Refresh
        ' below can reset them; both are put back before the totals are recomputed.
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        SaveSelectedRows()
        ' Bound items are copied into a list before any edit, so the edit loop walks a fixed set
        ' rather than the live grid collection.
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.SelectedRows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False Then
                If (UI(noreminders) = False) And (UI(reminders) = True) Then
                    UI(reminders) = False

                    'update the internal reminders if everything is empty
                    If UI(override) = False And UI([default]) = False And Not UI(minutes) And Not UI(hours) And Not UI(noremindersoverride) Then
                        UI(remindersunset) = "useDefault"
                    End If
                End If
            End If
        Next

        ' AcceptChanges marks every row Unchanged, so these edits will not show up as Modified in
        ' DisplayTable's row state afterwards.
        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        RestoreSelectedRows()
        ResultGridView.Refresh()
        updatetotals()
        Return
    End Sub

    ''' <summary>
    ''' Same rule as SelectNoRemindersRows, but applied to every grid row rather than the selection.
    ''' Here updatetotals runs before the selection is restored.
    ''' </summary>
    Private Sub NoSelectedNoRemindersToolStripMenuItem_Click(sender As Object, e As EventArgs)
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        SaveSelectedRows()
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.Rows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False Then
                If (UI(noreminders) = False) And (UI(reminders) = True) Then
                    UI(reminders) = False

                    'update the internal reminders if everything is empty
                    If Not UI(override) And Not UI([default]) And Not UI(minutes) And Not UI(hours) And Not UI(noremindersoverride) Then
                        UI(remindersunset) = "useDefault"
                    End If
                End If
            End If
        Next

        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        updatetotals()
        RestoreSelectedRows()
        ResultGridView.Refresh()
        Return
    End Sub

    Private Sub SelectedWithRemindersToolStripMenuItem_Click(sender As Object, e As EventArgs)
        SelectWithRemindersRows()
    End Sub

    ''' <summary>
    ''' The reverse of SelectNoRemindersRows on the selected rows. A row with sel, reminders and
    ''' noreminders all False gets reminders True and is queued as "to be processed", while a row
    ''' with noreminders True is left alone.
    ''' </summary>
    Private Sub SelectWithRemindersRows()
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        SaveSelectedRows()
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.SelectedRows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False And UI(reminders) = False And UI(noreminders) = False Then
                UI(reminders) = True
                UI(remindersunset) = "to be processed"
            End If
        Next

        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        RestoreSelectedRows()
        ResultGridView.Refresh()
        updatetotals()
        Return
    End Sub

    ''' <summary>
    ''' Applies the same rule as SelectWithRemindersRows to every grid row, not just the selected
    ''' ones.
    ''' </summary>
    Private Sub NoSelectedWithRemindersToolStripMenuItem_Click(sender As Object, e As EventArgs)
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        SaveSelectedRows()
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.Rows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False Then
                If (UI(noreminders) = False) And (UI(reminders) = False) Then
                    UI(reminders) = True
                    UI(remindersunset) = "to be processed"
                End If
            End If
        Next

        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        updatetotals()
        RestoreSelectedRows()
        ResultGridView.Refresh()
        Return
    End Sub

    ''' <summary>
    ''' The reminder logic is done by RecalculateReminders. Only the scroll position is kept here,
    ''' not the selection, and focus is handed back to the grid at the end.
    ''' </summary>
    Private Sub RecalculateToolStripMenuItem_Click(sender As Object, e As EventArgs)
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        RecalculateReminders()
        DisplayTable.AcceptChanges()
        updatetotals()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        ResultGridView.Refresh()
        ResultGridView.Focus()
    End Sub

    ''' <summary>
    ''' For every eligible grid row it clears the popup and email override flags and their minute
    ''' strings. If override, default, minutes and hours are all False, remindersunset is set to 1.
    ''' Unlike the other handlers, noremindersoverride is not checked in that test.
    ''' </summary>
    Private Sub ClearRemindersToolStripMenuItem_Click(sender As Object, e As EventArgs)
        SaveSelectedRows()
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.Rows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False And UI(noreminders) = False And UI(reminders) = False Then
                UI(overridepopup) = False
                UI(overrideemail) = False
                UI(popupminutes) = String.Empty
                UI(emailminutes) = String.Empty
                If UI(override) = False And UI([default]) = False And Not UI(minutes) And Not UI(hours) Then
                    UI(remindersunset) = 1
                End If
            End If
        Next

        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        RestoreSelectedRows()
        ResultGridView.Refresh()
        updatetotals()
    End Sub

    Private Sub FillNotCheckedReminderstoolStripMenuItem_Click(sender As Object, e As EventArgs)
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        SaveSelectedRows()

        ' Walks DisplayTable.Rows by index instead of grid rows. An empty table gives maxrows -1,
        ' so the loop runs zero times.
        Dim maxrows As Integer = DisplayTable.Rows.Count - 1

        For index As Integer = 0 To maxrows
            If DisplayTable.Rows(index).Item(sel) = False And DisplayTable.Rows(index).Item(noreminders) = False And DisplayTable.Rows(index).Item(reminders) = False Then

                ' A row changes only when its chosen overridecolour differs from the finaloverride
                ' already applied, so running this again on an unchanged row does nothing.
                If DisplayTable.Rows(index).Item(finaloverride) <> DisplayTable.Rows(index).Item(overridecolour) Then
                    'set the flag
                    DisplayTable.Rows(index).Item(finaloverride) = DisplayTable.Rows(index).Item(overridecolour)
                    DisplayTable.Rows(index).Item(noremindersoverride) = False

                    If Not DisplayTable.Rows(index).Item(override) And Not DisplayTable.Rows(index).Item([default]) And Not DisplayTable.Rows(index).Item(minutes) And Not DisplayTable.Rows(index).Item(hours) Then
                        DisplayTable.Rows(index).Item(remindersunset) = 1
                    End If

                    ' The final colour is resolved from the chosen value. A named colour comes
                    ' from EventColors.Event, while usecalendarcolour takes the background of the
                    ' calendar whose position in CalendarItems is stored in calendarindex. For
                    ' example, index 2 uses the background of CalendarItems(2).Id.
                    Dim Color As String = DisplayTable.Rows(index).Item(finaloverride)

                    If Color <> usecalendarcolour Then
                        DisplayTable.Rows(index).Item(finalcolor) = EventColors.Event(Color).Background
                    Else
                        Dim calendar As String = CalendarItems(CInt(DisplayTable.Rows(index).Item(calendarindex))).Id
                        Dim calcolor As String = EventColors.Calendar(calendar).Background
                        DisplayTable.Rows(index).Item(finalcolor) = calcolor
                    End If

                End If
            End If
        Next


        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        RestoreSelectedRows()
        ResultGridView.Refresh()
        updatetotals()
    End Sub

    ''' <summary>
    ''' Eligible rows always take editedhours as finalhours. If it differs from originalhours (2
    ''' edited to 3, say), the row is flagged hours True, "to be processed" and not unchanged.
    ''' </summary>
    Private Sub FillNotCheckedHourstoolStripMenuItem_Click(sender As Object, e As EventArgs)
        SaveSelectedRows()
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.Rows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False And UI(noreminders) = False And UI(reminders) = False Then
                If UI(originalhours) <> UI(editedhours) Then
                    UI(finalhours) = UI(editedhours)
                    UI(hours) = True
                    UI(remindersunset) = "to be processed"
                    UI(unchanged) = False
                Else
                    UI(finalhours) = UI(editedhours)
                    UI(hours) = False
                    If UI(override) = False And UI([default]) = False And Not UI(minutes) And Not UI(noremindersoverride) Then
                        UI(remindersunset) = "useDefault"
                    End If
                End If
            End If
        Next

        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        RestoreSelectedRows()
        ResultGridView.Refresh()
        updatetotals()
    End Sub

    ''' <summary>
    ''' Same pattern as the hours handler, applied to the default columns: a changed editeddefault
    ''' sets default True and queues the row, otherwise default is cleared.
    ''' </summary>
    Private Sub FillNotCheckedDefaulttoolStripMenuItem_Click(sender As Object, e As EventArgs)
        SaveSelectedRows()
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.Rows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False And UI(noreminders) = False And UI(reminders) = False Then
                If UI(originaldefault) <> UI(editeddefault) Then
                    UI(finaldefault) = UI(editeddefault)
                    UI([default]) = True
                    UI(remindersunset) = "to be processed"
                    UI(unchanged) = False
                Else
                    UI(finaldefault) = UI(editeddefault)
                    UI([default]) = False
                    If Not UI(override) And Not UI(hours) And Not UI(minutes) And Not UI(noremindersoverride) Then
                        UI(remindersunset) = "useDefault"
                    End If
                End If
            End If
        Next

        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        RestoreSelectedRows()
        ResultGridView.Refresh()
        updatetotals()
    End Sub

    ''' <summary>
    ''' Same pattern again for the minutes columns. finalminutes always receives editedminutes, and
    ''' the minutes flag records whether it differs from originalminutes.
    ''' </summary>
    Private Sub FillNotCheckedMinutestoolStripMenuItem_Click(sender As Object, e As EventArgs)
        SaveSelectedRows()
        prev_row = ResultGridView.FirstDisplayedScrollingRowIndex
        Dim mydata As New List(Of DataRowView)

        For Each row As DataGridViewRow In ResultGridView.Rows
            mydata.Add(row.DataBoundItem)
        Next

        For Each UI As DataRowView In mydata
            If UI(sel) = False And UI(noreminders) = False And UI(reminders) = False Then
                If UI(originalminutes) <> UI(editedminutes) Then
                    UI(finalminutes) = UI(editedminutes)
                    UI(minutes) = True
                    UI(remindersunset) = "to be processed"
                    UI(unchanged) = False
                Else
                    UI(finalminutes) = UI(editedminutes)
                    UI(minutes) = False
                    If Not UI(override) And Not UI(hours) And Not UI([default]) And Not UI(noremindersoverride) Then
                        UI(remindersunset) = "useDefault"
                    End If
                End If
            End If
        Next

        DisplayTable.AcceptChanges()
        ResultGridView.FirstDisplayedScrollingRowIndex = prev_row
        RestoreSelectedRows()
        ResultGridView.Refresh()
        updatetotals()
    End Sub

    ''' <summary>
    ''' Each toggle flips its field before saving it and updating the menu and column, and any
    ''' exception raised along the way is discarded without notice.
    ''' </summary>
    Private Sub ReadOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            optReadOnly = Not optReadOnly
            My.Settings(readonlysetting) = optReadOnly
            If optReadOnly Then
                ReadOnlyToolStripMenuItem.CheckState = CheckState.Checked
                ResultGridView.Columns(readonlycolumn).Visible = True
            Else
                ReadOnlyToolStripMenuItem.CheckState = CheckState.Unchecked
                ResultGridView.Columns(readonlycolumn).Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ReadOnlyToolStripMenuItem_Click for notreadonlycolumn, keeping its own field and
    ''' setting key.
    ''' </summary>
    Private Sub NotReadOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            optNotReadOnly = Not optNotReadOnly
            My.Settings(notreadonlysetting) = optNotReadOnly
            If optNotReadOnly Then
                NotReadOnlyToolStripMenuItem.CheckState = CheckState.Checked
                ResultGridView.Columns(notreadonlycolumn).Visible = True
            Else
                NotReadOnlyToolStripMenuItem.CheckState = CheckState.Unchecked
                ResultGridView.Columns(notreadonlycolumn).Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the other two toggles for remindercolumn, saving under remindersetting.
    ''' </summary>
    Private Sub ReminderToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            optReminder = Not optReminder
            My.Settings(remindersetting) = optReminder
            If optReminder Then
                ReminderToolStripMenuItem.CheckState = CheckState.Checked
                ResultGridView.Columns(remindercolumn).Visible = True
            Else
                ReminderToolStripMenuItem.CheckState = CheckState.Unchecked
                ResultGridView.Columns(remindercolumn).Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
