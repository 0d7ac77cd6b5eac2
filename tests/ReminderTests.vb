Imports gcaltoolkit

''' <summary>
''' The Reminders menu of the main window and the reminder columns it works on.
''' </summary>
Public Class ReminderTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own freshly loaded main
    ''' window here, and Dispose closes it afterwards.
    ''' </summary>
    Private main As Form1

    Public Sub New()
        Ui.Run(Sub()
                   Ui.Reset()
                   ' These three settings decide whether the read-only, not-read-only and reminder
                   ' columns are shown. Forcing them to False is what lets the column test below
                   ' expect all three hidden at the start.
                   For Each name As String In {"readonlysetting", "notreadonlysetting", "remindersetting"}
                       gcaltoolkit.My.MySettings.Default.Item(name) = False
                   Next
                   ' The counts asserted below assume the ten rows this load gives, for example 8
                   ' after skipping two rows and 9 after keeping one.
                   main = Ui.ConnectAndLoad("Alice", "Team Planning", "UK Holidays")
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(AddressOf main.Dispose)
    End Sub

    Private Function Row(ByVal id As String) As DataRow
        ' Queries the table itself rather than the grid's view, so rows hidden by a RowFilter are
        ' still found. An id with no matching row makes Select return an empty array, and the (0)
        ' index throws.
        Return g.calitem.Select(g.idcolumn & " = '" & id & "'")(0)
    End Function

    Private Function Cells(ByVal id As String, ByVal ParamArray columns As String()) As String()
        ' CStr turns every cell into text, which is why the assertions compare against strings
        ' such as "False" or "1440". The row is looked up again for each requested column.
        Return columns.Select(Function(c) CStr(Row(id)(c))).ToArray()
    End Function

    Private Sub Highlight(ByVal ParamArray ids As String())
        ' Clearing first leaves only the listed ids selected. An id whose row is not in the grid
        ' is simply not selected.
        main.DataGridView1.ClearSelection()
        For Each r As DataGridViewRow In main.DataGridView1.Rows
            If ids.Contains(CStr(r.Cells(g.idcolumn).Value)) Then r.Selected = True
        Next
    End Sub

    Private Function Rows() As IEnumerable(Of DataRow)
        Return g.calitem.Rows.Cast(Of DataRow)()
    End Function

    <Fact>
    Public Sub ApplyAndDelete_OnHighlightedRows()
        Ui.Run(Sub()
                   ' Only ev-dentist is highlighted, so the apply action must flag that row alone
                   ' and mark it "to be processed", while rows such as ev-review keep
                   ' "useDefault".
                   Highlight("ev-dentist")
                   main.ApplyDefaultReminderToHighlightedToolStripMenuItem.PerformClick()
                   Assert.Equal({"ev-dentist"}, Rows.Where(Function(r) r(reminders)).Select(Function(r) CStr(r(g.idcolumn))).ToArray())
                   Assert.Equal("to be processed", Row("ev-dentist")(remindersunset))
                   Assert.Equal("useDefault", Row("ev-review")(remindersunset))
                   ' The highlighted row is still selected after the menu action, so the delete
                   ' below works on the same row.
                   Assert.True(main.DataGridView1.SelectedRows(0).Cells(g.idcolumn).Value = "ev-dentist")
                   main.DeleteRemindersFromHighlightedToolStripMenuItem.PerformClick()
                   Assert.False(Row("ev-dentist")(reminders))
                   Assert.Equal("useDefault", Row("ev-dentist")(remindersunset))
               End Sub)
    End Sub

    <Fact>
    Public Sub ApplyAndDelete_OnVisibleRows_SkipSelAndNoRemindersRows_AndKeepOtherChanges()
        Ui.Run(Sub()
                   ' ev-party is marked by sel and tp-freeze by noreminders, and both must be left
                   ' out: of the ten rows, 10 − 2 = 8 get the flag and "to be processed".
                   Row("ev-party")(sel) = True
                   Row("tp-freeze")(noreminders) = True
                   main.ApplyDefaultReminderToVisibleToolStripMenuItem.PerformClick()
                   Assert.Equal(8, Rows.Count(Function(r) r(reminders) AndAlso r(remindersunset) = "to be processed"))
                   Assert.False(Row("ev-party")(reminders))
                   Assert.False(Row("tp-freeze")(reminders))
                   Row("ev-review")(hours) = True
                   main.DeleteRemindersFromVisibleToolStripMenuItem.PerformClick()
                   Assert.False(Rows.Any(Function(r) r(reminders)))
                   ' ev-review keeps "to be processed" because its hours flag still stands after
                   ' the reminders flag is cleared, so only 10 − 1 = 9 rows read "useDefault".
                   Assert.Equal("to be processed", Row("ev-review")(remindersunset))
                   Assert.Equal(9, Rows.Count(Function(r) r(remindersunset) = "useDefault"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Recalculate_SetsRemindersUnsetFromTheFlags()
        Ui.Run(Sub()
                   ' Two rows get a flag, while ev-party gets only the text. After recalculation
                   ' the text follows the flags alone, so ev-party drops back to "useDefault".
                   Row("ev-dentist")(minutes) = True
                   Row("ev-review")(reminders) = True
                   Row("ev-party")(remindersunset) = "to be processed"
                   main.RecalculateToolStripMenuItem.PerformClick()
                   For Each r As DataRow In Rows()
                       Dim flagged As Boolean = {"ev-dentist", "ev-review"}.Contains(r(g.idcolumn))
                       Assert.Equal(If(flagged, "to be processed", "useDefault"), r(remindersunset))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearReminders_EmptiesTheOverridesOfRowsNotChecked()
        Ui.Run(Sub()
                   ' tp-freeze is checked by the reminders flag and so keeps its email minutes.
                   ' ev-dentist carries only the hours flag and loses its popup minutes.
                   Row("tp-freeze")(reminders) = True
                   Row("ev-dentist")(hours) = True
                   main.ClearRemindersToolStripMenuItem.PerformClick()
                   ' ev-review was loaded with popup 10, email 1440 and both overrides on.
                   ' Clearing empties the minutes, turns the overrides off and leaves
                   ' remindersunset at "1".
                   Assert.Equal({"", "", "False", "False", "1"}, Cells("ev-review", popupminutes, emailminutes, overridepopup, overrideemail, remindersunset))
                   Assert.Equal("", Row("ev-dentist")(popupminutes))
                   Assert.Equal("useDefault", Row("ev-dentist")(remindersunset))
                   Assert.Equal("2880", Row("tp-freeze")(emailminutes))
               End Sub)
    End Sub

    <Fact>
    Public Sub FillNotCheckedReminders_SetsTheFinalColourFromTheEventOrCalendarPalette()
        Ui.Run(Sub()
                   ' ev-party is filtered out of the view, yet its noremindersoverride flag is
                   ' reset below, so the fill reaches rows the grid does not show.
                   g.calview.RowFilter = g.idcolumn & " <> 'ev-party'"
                   Row("ev-standup")(overridecolour) = "9"
                   Row("ev-party")(overridecolour) = usecalendarcolour
                   Row("ev-party")(noremindersoverride) = True
                   Row("tp-freeze")(overridecolour) = "7"
                   Row("tp-freeze")(reminders) = True
                   main.FillNotCheckedReminderstoolStripMenuItem.PerformClick()
                   ' An event colour of "9" is copied into finaloverride and turned into its
                   ' palette colour, and the row's remindersunset becomes "1".
                   Assert.Equal({"9", "#5680e6", "1"}, Cells("ev-standup", finaloverride, finalcolor, remindersunset))
                   Assert.Equal({"calendar", "#8fe0d6", "False"}, Cells("ev-party", finaloverride, finalcolor, noremindersoverride))
                   ' tp-freeze is checked by reminders, so the "7" set above is not copied and
                   ' finaloverride keeps "4".
                   Assert.Equal("4", Row("tp-freeze")(finaloverride))
                   Assert.Equal("useDefault", Row("ev-dentist")(remindersunset))
                   g.calview.RowFilter = ""
               End Sub)
    End Sub

    <Fact>
    Public Sub FillNotCheckedHoursDefaultMinutes_CopyTheEditsAndFlagOnlyRealChanges()
        Ui.Run(Sub()
                   Dim review As DataRow = Row("ev-review")
                   ' ev-review loads with original hours 24, default False and minutes 0 (see the
                   ' load test), so 2, True and 15 all differ and each sets its flag.
                   review(editedhours) = 2
                   review(editeddefault) = True
                   review(editedminutes) = 15
                   main.FillNotCheckedHourstoolStripMenuItem.PerformClick()
                   main.FillNotCheckedDefaulttoolStripMenuItem.PerformClick()
                   main.FillNotCheckedMinutestoolStripMenuItem.PerformClick()
                   Assert.Equal({"2", "True", "15", "True", "True", "True", "False", "to be processed"}, Cells("ev-review", finalhours, finaldefault, finalminutes, hours, [default], minutes, unchanged, remindersunset))
                   Assert.Equal(9, Rows.Count(Function(r) r(remindersunset) = "useDefault" AndAlso r(unchanged)))

                   ' 24 hours matches the loaded original, so the hours flag turns off. The row
                   ' still stays "to be processed" while the default and minutes flags remain.
                   review(editedhours) = 24
                   review(editeddefault) = False
                   main.FillNotCheckedHourstoolStripMenuItem.PerformClick()
                   Assert.Equal({"24", "False", "to be processed"}, Cells("ev-review", finalhours, hours, remindersunset))
                   main.FillNotCheckedDefaulttoolStripMenuItem.PerformClick()
                   review(editedminutes) = 0
                   main.FillNotCheckedMinutestoolStripMenuItem.PerformClick()
                   ' With default False and minutes 0 back at their originals, every flag is off
                   ' and remindersunset returns to "useDefault", but unchanged stays False.
                   Assert.Equal({"False", "False", "useDefault", "False"}, Cells("ev-review", [default], minutes, remindersunset, unchanged))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadOnlyNotReadOnlyReminder_ShowAndHideTheirColumns_AreSaved_AndComeBackAtLoad()
        Ui.Run(Sub()
                   Dim items = {main.ReadOnlyToolStripMenuItem, main.NotReadOnlyToolStripMenuItem, main.ReminderToolStripMenuItem}
                   Dim columns = {readonlycolumn, notreadonlycolumn, remindercolumn}
                   Dim settings = {"readonlysetting", "notreadonlysetting", "remindersetting"}
                   ' Each column must start hidden because the constructor set its setting to
                   ' False. One click shows it, checks the menu item and stores True.
                   For i As Integer = 0 To 2
                       Assert.False(main.DataGridView1.Columns(columns(i)).Visible)
                       items(i).PerformClick()
                       Assert.True(main.DataGridView1.Columns(columns(i)).Visible)
                       Assert.True(items(i).Checked)
                       Assert.True(gcaltoolkit.My.MySettings.Default.Item(settings(i)))
                   Next
                   main.ReadOnlyToolStripMenuItem.PerformClick()
                   Assert.False(main.DataGridView1.Columns(readonlycolumn).Visible)
                   Assert.False(gcaltoolkit.My.MySettings.Default.readonlysetting)

                   ' Binding another view and then g.calview again makes the grid bind anew, so
                   ' the visibility checked next must agree with the saved settings: read-only
                   ' off, the other two on.
                   main.DataGridView1.DataSource = New DataView(g.calitem)
                   main.DataGridView1.DataSource = g.calview
                   Assert.Equal({False, True, True}, columns.Select(Function(c) main.DataGridView1.Columns(c).Visible).ToArray())
                   Assert.Equal({False, True, True}, items.Select(Function(m) m.Checked).ToArray())
                   main.NotReadOnlyToolStripMenuItem.PerformClick()
                   Assert.False(main.DataGridView1.Columns(notreadonlycolumn).Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Selected_OpensResultsWithTheHighlightedRowsAndTheShownColumns()
        Ui.Run(Sub()
                   Dim shown As New List(Of String)
                   Dim titles As New List(Of String)
                   Highlight("ev-review", "ev-dentist")
                   ' The results window is read and closed by a delegate queued before the click.
                   ' It runs from the message loop that window pumps while the click is still in
                   ' progress, and Button1 closes it so PerformClick can return to the asserts.
                   main.BeginInvoke(Sub()
                                        Dim results As frmResults = gcaltoolkit.My.MyProject.Forms.frmResults
                                        For Each r As DataGridViewRow In results.DataGridView1.Rows
                                            titles.Add(r.Cells("description").Value)
                                        Next
                                        shown.AddRange(results.DataGridView1.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
                                        results.Button1.PerformClick()
                                    End Sub)
                   main.SelectedToolStripMenuItem.PerformClick()
                   ' Titles come back as "Dentist" then "Quarterly review", not in the order the
                   ' ids were passed to Highlight.
                   Assert.Equal({"Dentist", "Quarterly review"}, titles.ToArray())
                   Assert.Contains("description", shown)
                   ' The id and reminder columns, both hidden in the main grid, stay hidden in the
                   ' results, while description is shown.
                   Assert.DoesNotContain(g.idcolumn, shown)
                   Assert.DoesNotContain(remindercolumn, shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub Load_FillsTheReminderColumnsFromTheEventsCalendarAndColour()
        Ui.Run(Sub()
                   Dim cols = {popupminutes, emailminutes, overridepopup, overrideemail, originaldefault, originalhours, originalminutes, remindercolumn, overridecolour, finalcolor, readonlycolumn, notreadonlycolumn}
                   ' ev-review has its own popup and email minutes, so both overrides are on and
                   ' the reminder column reads "email 1440, popup 10".
                   Assert.Equal({"10", "1440", "True", "True", "False", "24", "0", "email 1440, popup 10", "5", "#fcd65a", "False", "True"}, Cells("ev-review", cols))
                   ' ev-standup has no overrides: its minutes are empty, originaldefault is True,
                   ' the reminder column reads "default" and its colour comes from its calendar.
                   Assert.Equal({"", "", "False", "False", "True", "0", "0", "default", "calendar", "#8fe0d6", "False", "True"}, Cells("ev-standup", cols))
                   Assert.Equal({"", "", "False", "False", "True", "0", "0", "default", "calendar", "#f3675f", "True", "False"}, Cells("hol-christmas", cols))
                   Assert.Equal({"30", "0", "30"}, Cells("ev-dentist", popupminutes, editedhours, editedminutes))
                   ' Right after load the final columns equal their originals and every row is
                   ' unflagged, unchanged and "useDefault". The edit tests above start from this
                   ' state.
                   For Each r As DataRow In Rows()
                       Assert.Equal(r(originalhours), r(finalhours))
                       Assert.Equal(r(overridecolour), r(finaloverride))
                       Assert.Equal("useDefault", r(remindersunset))
                       Assert.True(r(unchanged))
                       Assert.False(r(sel) Or r(noreminders) Or r(reminders) Or r(override) Or r([default]) Or r(hours) Or r(minutes) Or r(noremindersoverride))
                   Next
               End Sub)
    End Sub

End Class
