Partial Public Class Form1

    ''' <summary>
    ''' Sets each row's remindersunset from its flags: "to be processed" while a reminder change is
    ''' flagged on the row, else "useDefault".
    ''' </summary>
    Private Sub RecalculateReminders()
        For Each row As DataRow In DisplayTable.Rows
            If row(reminders) Or row(override) Or row([default]) Or row(minutes) Or row(hours) Or row(noremindersoverride) Then
                row(remindersunset) = "to be processed"
            Else
                row(remindersunset) = "useDefault"
            End If
        Next
    End Sub

    ''' <summary>
    ''' When the grid is bound, the Read only, Not read only and Reminder flags are read back from
    ''' their settings, with their menu checks and columns.
    ''' </summary>
    Private Sub ReadReminderOptions(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.DataSourceChanged
        If Not DataGridView1.Columns.Contains(readonlycolumn) Then Return
        optReadOnly = CBool(My.Settings(Main.GSettings.readonlysetting))
        optNotReadOnly = CBool(My.Settings(Main.GSettings.notreadonlysetting))
        optReminder = CBool(My.Settings(Main.GSettings.remindersetting))
        ReadOnlyToolStripMenuItem.Checked = optReadOnly
        NotReadOnlyToolStripMenuItem.Checked = optNotReadOnly
        ReminderToolStripMenuItem.Checked = optReminder
        DataGridView1.Columns(readonlycolumn).Visible = optReadOnly
        DataGridView1.Columns(notreadonlycolumn).Visible = optNotReadOnly
        DataGridView1.Columns(remindercolumn).Visible = optReminder
    End Sub

End Class
