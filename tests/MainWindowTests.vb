Imports gcaltoolkit

''' <summary>
''' The main window's totals, export, search and replace, filter, marks, toggles, columns,
''' keys, colours and sharing, on Alice and Team Planning loaded from the sample store.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Default is one settings object shared by every test, so values saved by one test would reach
    ''' the next unless the constructor resets them.
    ''' </summary>
    Private ReadOnly settings As gcaltoolkit.My.MySettings = gcaltoolkit.My.MySettings.Default
    Private m As Form1

    ''' <summary>
    ''' Runs on the UI thread through Ui.Run. It resets Ui and sets every Boolean setting to False,
    ''' so each toggle starts off whatever an earlier test saved. Settings of other types are left
    ''' as they are.
    ''' </summary>
    Public Sub New()
        Ui.Run(Sub()
            Ui.Reset()
            For Each p As Configuration.SettingsProperty In settings.Properties
                If p.PropertyType Is GetType(Boolean) Then settings(p.Name) = False
            Next
        End Sub)
    End Sub

    ''' <summary>
    ''' Messages is cleared after loading, so a test's assertions on Messages see only the dialogs
    ''' raised by its own steps.
    ''' </summary>
    Private Sub Load()
        m = Ui.ConnectAndLoad("Alice", "Team Planning")
        Ui.Messages.Clear()
    End Sub

    ''' <summary>
    ''' The six status labels are read in a fixed order (6, 4, 9, 8, 7, 5), trimmed and joined with
    ''' " / ", so one string comparison checks every count at once.
    ''' </summary>
    Private Function Labels() As String
        Return String.Join(" / ", {m.ToolStripStatusLabel6, m.ToolStripStatusLabel4, m.ToolStripStatusLabel9, m.ToolStripStatusLabel8, m.ToolStripStatusLabel7, m.ToolStripStatusLabel5}.Select(Function(l) l.Text.Trim()))
    End Function

    ''' <summary>
    ''' Takes the first table row whose description equals title. The title is pasted into the
    ''' Select expression as it stands, and indexing an empty result throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Function Row(ByVal title As String) As DataRow
        Return g.calitem.Select("description = '" & title & "'")(0)
    End Function

    ''' <summary>
    ''' Titles of the grid rows that are visible, in grid order, so a row left out by the view or
    ''' hidden in the grid is not counted.
    ''' </summary>
    Private Function Shown() As String()
        Return m.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("description").Value)).ToArray()
    End Function

    ''' <summary>
    ''' Selects exactly the named rows and clears all others. It then focuses the grid, so key
    ''' handling that depends on the focused control acts on the grid.
    ''' </summary>
    Private Sub Pick(ByVal ParamArray titles As String())
        m.DataGridView1.ClearSelection()
        For Each r As DataGridViewRow In m.DataGridView1.Rows
            r.Selected = titles.Contains(CStr(r.Cells("description").Value))
        Next
        m.DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Calls the protected Control.OnKeyDown through reflection, so KeyDown handlers run without a
    ''' real keyboard message. Modifier keys are passed combined into k, as in Keys.Shift Or
    ''' Keys.Delete.
    ''' </summary>
    Private Sub Key(ByVal target As Control, ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>
    ''' A modal dialog blocks the code that opens it, so the handler is armed first. A Forms timer
    ''' ticks every 50 ms on the UI thread, even inside the modal loop. It looks for a visible open
    ''' form that matches, stops itself and runs act once. If no form ever matches, it keeps
    ''' polling.
    ''' </summary>
    Private Sub OnForm(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
            Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso match(x))
            If f Is Nothing Then Return
            timer.Stop()
            act(f)
        End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Matches on the exact type, so a form derived from T is not picked.
    ''' </summary>
    Private Sub Dlg(Of T As Form)(ByVal act As Action(Of T))
        OnForm(Function(f) f.GetType() Is GetType(T), Sub(f) act(CType(f, T)))
    End Sub

    ''' <summary>
    ''' Yields every descendant control, each parent before its own children, so controls nested in
    ''' panels are found too.
    ''' </summary>
    Private Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ' Answers Mono's save dialog with the path.
    Private Sub SaveAs(ByVal path As String)
        ' Mnemonic ampersands are removed, so a button captioned "&Save" still matches.
        Dim save = Function(f As Form) All(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
        OnForm(Function(f) save(f) IsNot Nothing, Sub(f)
            ' The file-name box is taken to be the first control whose type is exactly ComboBox
            ' and whose style is DropDown. Its text is set to the path before Save is clicked.
            All(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
            save(f).PerformClick()
        End Sub)
    End Sub

    ''' <summary>
    ''' Arms the search-and-replace dialog before opening it. where sets the prefix/suffix choice by
    ''' index. all picks option index 1, or index 0 when False. cancel clicks Button2 instead of
    ''' Button1.
    ''' </summary>
    Private Sub Replace(ByVal area As String, ByVal find As String, ByVal by As String, Optional ByVal where As Integer = 0, Optional ByVal all As Boolean = True, Optional ByVal cancel As Boolean = False)
        Dlg(Of searchreplace)(Sub(s)
            s.ComboBox1.SelectedItem = area : s.TextBox1.Text = find : s.TextBox2.Text = by
            s.prefixsuffixCB.SelectedIndex = where : s.searchReplaceOptionCB.SelectedIndex = If(all, 1, 0)
            If cancel Then s.Button2.PerformClick() Else s.Button1.PerformClick()
        End Sub)
        m.SearchReplaceToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub Totals_ShowTheSixCounts_AndFollowTheMarks()
        Ui.Run(Sub()
            Load()
            ' Each part follows the label order of Labels. Acting on the two picked rows drops
            ' on-screen from 8 to 6 and changes the other counts as written.
            Assert.Equal("8 Events on-screen / 0 hidden (0 updated) / 0 marked-for-deletion / -3 events changed / 0 hidden (2 updated) / 0 hidden (1 updated)", Labels())
            Pick("Dentist", "Quarterly review")
            m.永久删除这些事件ToolStripMenuItem.PerformClick()
            Assert.Equal("6 Events on-screen / 0 hidden (0 updated) / 0 marked-for-deletion / -1 events changed / 0 hidden (1 updated) / 0 hidden (0 updated)", Labels())
            m.隐藏ToolStripMenuItem.PerformClick()
            Assert.StartsWith("6 Events on-screen / 6 hidden (6 updated)", Labels())
        End Sub)
    End Sub

    <Fact>
    Public Sub ExportCsv_BothItemsWriteTheFlaggedColumns_AndNoColumnShowsItsMessage()
        Ui.Run(Sub()
            Load()
            ' Both items are clicked before export. The test then expects exactly the description,
            ' location and reminders columns in the header.
            m.MenuItem19.PerformClick() : m.MenuItem34.PerformClick()
            For Each item In {m.ExportAsCSVToolStripMenuItem, m.WriteCSVToolStripMenuItem}
                ' GetTempFileName creates an empty file. Appending ".csv" gives a second path that
                ' the save dialog answer fills instead.
                Dim path As String = IO.Path.GetTempFileName() & ".csv"
                SaveAs(path)
                item.PerformClick()
                Dim lines As String() = IO.File.ReadAllLines(path)
                ' One header line plus one line per loaded event: 1 + 8 = 9.
                Assert.Equal(9, lines.Length)
                Assert.Equal("""description"",""location"",""reminders""", lines(0))
                Assert.Contains("""Dentist"",""12 High Street, London"",""popup 30""", lines)
                Assert.Contains("""Team stand-up"","""",""default""", lines)
            Next
            ' A new window with nothing loaded is expected to report the error through a message
            ' rather than throw.
            Call New Form1().ExportAsCSVToolStripMenuItem.PerformClick()
            Assert.Equal({"Error: Possibly Cannot change column format to string while datagridview has data."}, Ui.Messages.ToArray())
        End Sub)
    End Sub

    <Fact>
    Public Sub SearchReplace_ChangesTheChosenColumnOfCleanRows_AndCancelChangesNothing()
        Ui.Run(Sub()
            Load()
            ' Cancelling the dialog must leave the matching title unchanged.
            Replace("Event Title", "Christmas party", "Team lunch", cancel:=True)
            Assert.Equal(1, g.calitem.Select("description = 'Christmas party'").Length)
            ' With Dentist marked HIDDEN, the location replace is expected to skip it and keep
            ' "London".
            Row("Dentist")("HIDDEN") = True
            Replace("Event Location", "London", "Leeds")
            Assert.Equal("12 High Street, London", Row("Dentist")("location"))
            Row("Dentist")("HIDDEN") = False
            Replace("Event Title", "e", "E")
            Assert.Equal("DEntist", Row("DEntist")("description"))
            ' The edited row is expected to be flagged as text-dirty with changedSchema set to
            ' "datachanged".
            Assert.True(Row("DEntist")("textdirty") AndAlso Row("DEntist")("changedSchema") = "datachanged")
        End Sub)
    End Sub

    <Fact>
    Public Sub SearchReplace_PrefixSuffixPatternAndATitleNeverLeftEmpty()
        Ui.Run(Sub()
            Load()
            ' "@l" with position 0 puts the replacement in front of the whole value. Position 1,
            ' in the next step, puts it after.
            Replace("Event Description", "@l", "Note: ", where:=0)
            Assert.Equal("Note: Q4 numbers and the 2027 budget.", Row("Quarterly review")("details"))
            Replace("Event Location", "@l", " (ground floor)", where:=1)
            Assert.Equal("Room 3.14 (ground floor)", Row("2027 roadmap kickoff")("location"))
            ' "D.NT" is expected to match "Dent" in "Dentist", the dot standing for any one
            ' character and the letters matched regardless of case. Replacing it gives "Orthodont"
            ' & "ist" = "Orthodontist".
            Replace("Event Title", "D.NT", "Orthodont", all:=False)
            Assert.Equal(1, g.calitem.Select("description = 'Orthodontist'").Length)
            ' With position 2 and an empty replacement, all 8 titles are expected to read "True",
            ' so none is left empty.
            Replace("Event Title", "@l", "", where:=2)
            Assert.Equal(8, g.calitem.Select("description = 'True'").Length)
        End Sub)
    End Sub

    <Fact>
    Public Sub Filter_FromItsItemAndButton_KeepsMatchingRows_AndClearShowsAll()
        Ui.Run(Sub()
            Load()
            ' The menu item and the button run the same five cases against the location column.
            For Each item As Action In {Sub() m.FilterToolStripMenuItem.PerformClick(), Sub() m.Button1.PerformClick()}
                For Each text As String In {"o'", "ROOM 3", "5*f", "*", Nothing}
                    Dim t As String = text
                    Dlg(Of frmAdvancedFilter)(Sub(w)
                        w.ColumnComboBox.SelectedItem = m.DataGridView1.Columns("location")
                        w.FilterTextBox.Text = t
                        If t Is Nothing Then w.ClearButton.PerformClick() Else w.FilterButton.PerformClick()
                    End Sub)
                    item()
                    ' Nothing clears the filter and shows all 8 rows. "ROOM 3" matches only "Room
                    ' 3.14", since the case-sensitive setting was reset to False. The quote and
                    ' the wildcard texts must match no row, so they are taken literally.
                    Assert.Equal(If(t Is Nothing, 8, If(t = "ROOM 3", 1, 0)), Shown().Length)
                Next
            Next
            ' Worked example: % becomes [%], ' becomes '', [ becomes [[], ] becomes []], and *
            ' becomes [*].
            Assert.Equal("50[%] O''Neil [[]x[]] [*]", Form1.EscapeLikeValue("50% O'Neil [x] *"))
        End Sub)
    End Sub

    <Fact>
    Public Sub UndoVisibleTextEdits_PutsBackTheLoadedText()
        Ui.Run(Sub()
            Load()
            Replace("Event Title", "Dentist", "Vet")
            Row("Christmas party")("location") = "Elsewhere"
            ' Both the replace-made title and the direct location edit are expected to go back to
            ' their loaded values, and the row's dirty flags to be cleared.
            m.UndoVisibleTextEditsToolStripMenuItem.PerformClick()
            Assert.Equal("The Crown", Row("Christmas party")("location"))
            Assert.False(Row("Dentist")("textdirty") OrElse Row("Dentist")("changedSchema") <> "No")
        End Sub)
    End Sub

    <Fact>
    Public Sub Toggles_FlipCheckAndSetting_AskWhereTheyShould_AndComeBackOnTheNextLoad()
        Ui.Run(Sub()
            Load()
            Dim items = Function() {m.ShowToolTipsToolStripMenuItem, m.ShiftDatesToNowToolStripMenuItem, m.EnableTimesToolStripMenuItem, m.KeepDurationToolStripMenuItem, m.隐藏ToolStripMenuItem1, m.选择ToolStripMenuItem}
            ' The queued "No" answers the first confirmation, so this first click is refused. The
            ' loop clicks the item again and is expected to apply it.
            Ui.Answers.Enqueue("No")
            m.选择ToolStripMenuItem.PerformClick()
            For Each item In items()
                item.PerformClick()
            Next
            ' Only the times-and-dates item and the two clicks of the last item raise a prompt;
            ' the other items change without asking.
            Assert.Equal({"MsgHideStuff", "Times and dates are combined. Are you sure you want to change this option?", "MsgHideStuff"}, Ui.Messages.ToArray())
            Assert.True("showToolTips shiftDatesToNowToolStripMenuItem combineTimesAndDates keepDuration HideInSync ShowPrivate".Split(" "c).All(Function(n) CBool(settings(n))))
            ' A second window is loaded after Reset, and its items and menu entries must come back
            ' checked from the saved settings.
            Ui.Reset()
            Load()
            Assert.True(items().All(Function(i) i.Checked))
            Assert.True(m.MenuItem14.Checked AndAlso m.MenuItem33.Checked AndAlso m.MenuItem29.Checked AndAlso m.MenuItem40.Checked)
            ' Answering "No" here must leave keepDuration as it was, True.
            Ui.Answers.Enqueue("No")
            m.KeepDurationToolStripMenuItem.PerformClick()
            Assert.True(CBool(settings("keepDuration")))
        End Sub)
    End Sub

    <Fact>
    Public Sub TimeColumns_OneOfEachPairStaysChecked_AndTheShownColumnsFollow()
        Ui.Run(Sub()
            Load()
            ' Clicking an already checked time column keeps it checked, so one item of each pair
            ' always stays checked.
            m.StartToolStripMenuItem.PerformClick()
            Assert.True(m.StartToolStripMenuItem.Checked)
            For Each item In {m.DynamicToolStripMenuItem, m.StartToolStripMenuItem, m.DurationToolStripMenuItem, m.EndToolStripMenuItem, m.DurationToolStripMenuItem}
                item.PerformClick()
            Next
            Assert.True(m.DurationToolStripMenuItem.Checked)
            ' After the sequence, dynamic and duration are expected to be shown and start and end
            ' hidden.
            Assert.Equal({True, False, False, True}, {"dynamic", "start", "end", "duration"}.Select(Function(n) m.DataGridView1.Columns(n).Visible).ToArray())
            ' Durations are expected as hh:mm, with a "d" day count in front once a span reaches
            ' whole days, as in 3d 00:00.
            Assert.Equal("00:45", Row("Dentist")("duration"))
            Assert.Equal("3d 00:00", Row("Annual leave")("duration"))
            Assert.EndsWith(" ago", CStr(Row("Dentist")("dynamic")))
            Assert.StartsWith("in ", CStr(Row("Christmas party")("dynamic")))
        End Sub)
    End Sub

    <Fact>
    Public Sub MoveForwardDaylight_Reload_AndCancelSync()
        Ui.Run(Sub()
            Dim store As String = Environment.GetEnvironmentVariable("GCAL_STORE")
            ' An empty calendar marked selected is added to the store file before loading, so
            ' three calendars are loaded.
            IO.File.WriteAllText(store, IO.File.ReadAllText(store).Replace("</store>", "<calendar id=""empty"" summary=""Empty"" selected=""true""/></store>"))
            m = Ui.ConnectAndLoad("Alice", "Team Planning", "Empty")
            Dim start As Date = Row("Dentist")("start")
            m.MoveForwardDaylightToolStripMenuItem.PerformClick()
            Assert.Equal(start.AddHours(1), Row("Dentist")("start"))
            Assert.Equal(Today.AddDays(6), Row("Annual leave")("start"))

            Dim xml As String = IO.File.ReadAllText(store).Replace("""Dentist""", """Dentist (moved)""")
            ' The store is changed behind the window: Dentist is renamed, and an event starting at
            ' 08:00 today is added to the empty calendar.
            IO.File.WriteAllText(store, xml.Replace("selected=""true""/>", "selected=""true""><event id=""em-new"" summary=""Added later"" startDateTime=""" & Today.ToString("yyyy-MM-dd") & "T08:00:00""/></calendar>"))
            Pick("Christmas party")
            Key(m, Keys.Shift Or Keys.Delete)
            m.ReloadToolStripMenuItem.PerformClick()
            ' Reload reads the store afresh. The row removed with Shift+Delete comes back and the
            ' new event is added, so 8 + 1 = 9 rows show. Dentist shows its stored start, not the
            ' moved one.
            Assert.Equal(9, Shown().Length)
            Assert.Equal(start, Row("Dentist (moved)")("start"))
            Assert.Equal("Empty", Row("Added later")(g.calendarnamecolumn))

            ' This extra handler keeps the worker busy until cancellation is asked for, so the
            ' cancel prompt can be tested while a sync runs.
            AddHandler m.BackgroundWorker1.DoWork, Sub(s, e)
                While Not m.BackgroundWorker1.CancellationPending : Threading.Thread.Sleep(10) : End While
            End Sub
            m.ReLoadTimeSheet_Button.PerformClick()
            ' Answering "No" to the first cancel prompt must leave the worker running and the
            ' menus usable. The second click, with no queued answer, is expected to stop it.
            Ui.Answers.Enqueue("No")
            m.CancelSyncToolStripMenuItem.PerformClick()
            Assert.True(m.BackgroundWorker1.IsBusy)
            Assert.True(m.MainMenuStrip.Enabled AndAlso m.CancelSyncToolStripMenuItem.Enabled)
            m.CancelSyncToolStripMenuItem.PerformClick()
            Ui.WaitFor(Function() Not m.BackgroundWorker1.IsBusy AndAlso m.ReLoadTimeSheet_Button.Enabled)
            ' Both cancel clicks must have asked for confirmation.
            Assert.Equal(2, Ui.Messages.Where(Function(t) t.StartsWith("Are you sure")).Count())
        End Sub)
    End Sub

    <Fact>
    Public Sub ColumnItems_ShowHideAndSave_ShowAllHideAll_AndAgreeWhenTheWindowOpens()
        Ui.Run(Sub()
            ' showrsvp is set before the window is built, so the column state on opening is
            ' checked against the setting.
            settings("showrsvp") = True
            Load()
            Dim c = m.DataGridView1.Columns
            ' The first 14 names in column 0 of gdata.shortcolumns are the columns that the
            ' show-all and hide-all items act on.
            Dim names = Enumerable.Range(0, 14).Select(Function(i) gdata.shortcolumns(i, 0)).ToArray()
            Assert.True(m.MenuItem35.Checked AndAlso c("ch").Visible AndAlso Not c("cm").Visible AndAlso Not c("bq").Visible)
            Assert.Equal("bob@example.com: accepted, carol@example.com: tentative", Row("Team stand-up")("ch"))
            m.MenuItem35.PerformClick() : m.MenuItem24.PerformClick()
            ' Unchecking an item hides its column and saves False. Checking one shows its column
            ' and saves True.
            Assert.False(c("ch").Visible OrElse CBool(settings("showrsvp")))
            Assert.True(c("cb").Visible AndAlso m.MenuItem24.Checked AndAlso CBool(settings("showeventiteratorid")))
            m.MenuItem47.PerformClick()
            Assert.True(names.All(Function(n) c(n).Visible))
            m.MenuItem48.PerformClick()
            Assert.False(names.Any(Function(n) c(n).Visible) OrElse CBool(settings("showreadstatus")))
            m.MenuItem23.PerformClick()
            Assert.True(c("cm").Visible AndAlso m.MenuItem23.Checked)
        End Sub)
    End Sub

    <Fact>
    Public Sub Keys_DeleteMarks_ShiftDeleteRemoves_CtrlPSwitchesEditUse()
        Ui.Run(Sub()
            Load()
            Pick("Dentist")
            m.txt_NewEventName.Focus()
            ' Backspace pressed while the text box has focus must not mark the selected row.
            Key(m, Keys.Back)
            Assert.False(Row("Dentist")("deleted"))
            m.DataGridView1.Focus()
            Key(m, Keys.Delete)
            Assert.True(Row("Dentist")("deleted") AndAlso Row("Dentist")("IsDeleted"))
            Pick("Christmas party", "Code freeze")
            Key(m, Keys.Shift Or Keys.Delete)
            ' Shift+Delete removes the two picked rows from the table itself, 8 - 2 = 6.
            Assert.Equal(6, g.calitem.Rows.Count)
            Assert.StartsWith("5 Events", m.ToolStripStatusLabel6.Text)
            ' Ctrl+P switches the grid between read-only and editable, and pressing it again
            ' switches back.
            Key(m, Keys.Control Or Keys.P)
            Assert.True(m.DataGridView1.ReadOnly)
            Key(m, Keys.Control Or Keys.P)
            Assert.False(m.DataGridView1.ReadOnly)
        End Sub)
    End Sub

    <Fact>
    Public Sub Colours_SetSelectedAndWholeColumnFromThePalette_AndEscapeCloses()
        Ui.Run(Sub()
            Load()
            ' A row marked NOTINSYNC is expected to keep its colour when the whole column is
            ' coloured.
            Row("Sprint planning")("NOTINSYNC") = True
            m.ApplyColourToVisibleToolStripMenuItem.PerformClick()
            Dim w As colours = gcaltoolkit.My.MyProject.Forms.colours
            w.ComboBox1.SelectedIndex = 2
            Pick("Dentist", "Christmas party")
            w.Button1.PerformClick()
            ' Palette index 2 is expected to give colour id "3" and its html colour. The row is
            ' labelled "changed colour" and flagged modified and dirty.
            Assert.Equal({"3", "#d3a8f0", "changed colour"}, {Row("Dentist")("coloridx"), Row("Dentist")("color"), Row("Dentist")("Mod")})
            Assert.True(Row("Dentist")("modified?") AndAlso Row("Dentist")("rowdirty"))
            w.ComboBox1.SelectedIndex = 4
            w.Button2.PerformClick()
            ' Button2 colours the other rows with id "5". Dentist keeps its "3", the NOTINSYNC row
            ' stays empty, and Quarterly review is not flagged modified.
            Assert.Equal({"3", "5", "", "5"}, {"Dentist", "Team stand-up", "Sprint planning", "Quarterly review"}.Select(Function(t) CStr(Row(t)("coloridx"))).ToArray())
            Assert.False(Row("Quarterly review")("modified?"))
            ' With no palette entry chosen, neither button changes any colour.
            w.ComboBox1.SelectedIndex = -1
            w.Button1.PerformClick() : w.Button2.PerformClick()
            Assert.Equal({"3", "5"}, {Row("Dentist")("coloridx"), Row("Team stand-up")("coloridx")})
            Key(w, Keys.Escape)
            Assert.True(w.IsDisposed)
        End Sub)
    End Sub

    <Fact>
    Public Sub Marks_ForAllAndSelectedRows_ShowHide_PickerAndExit()
        Ui.Run(Sub()
            Load()
            Row("Dentist")("PAST") = True
            ' The item is clicked twice. The test expects 7 rows marked, so the row whose PAST
            ' flag was set is left unmarked.
            m.标记为不在同步ToolStripMenuItem1.PerformClick()
            m.标记为不在同步ToolStripMenuItem1.PerformClick()
            Assert.Equal(7, g.calitem.Select("NOTINSYNC").Length)
            Pick("Christmas party")
            m.撤消标记为不在同步ToolStripMenuItem1.PerformClick()
            Assert.Equal("White", Row("Christmas party")("BACKCOLOR"))
            m.隐藏ToolStripMenuItem.PerformClick()
            m.隐藏ToolStripMenuItem.PerformClick()
            Pick("Team stand-up")
            m.撤消隐藏ToolStripMenuItem.PerformClick()
            Assert.Equal("WhiteSmoke", Row("Team stand-up")("BACKCOLOR"))
            ' The current cell is put on the third grid row before Hide, so the grid must give up
            ' that row while the hidden rows are left out.
            m.DataGridView1.CurrentCell = m.DataGridView1.Rows(2).Cells("description")
            m.HideToolStripMenuItem.PerformClick()
            Assert.Equal({"Team stand-up", "Dentist"}, Shown())
            Row("Dentist")("PAST") = False
            m.隐藏ToolStripMenuItem.PerformClick()
            m.HideToolStripMenuItem.PerformClick()
            Assert.Empty(Shown())
            ' Show puts back all 8 rows, including those marked hidden while Hide was in force.
            m.ShowToolStripMenuItem1.PerformClick()
            Assert.Equal(8, Shown().Length)
            Row("Dentist")("PAST") = True
            Pick("Team stand-up")
            m.永久删除这些事件ToolStripMenuItem.PerformClick()
            ' A pending deletion is expected to set the row's TITLE to the message key, and
            ' undoing it to restore the title.
            Assert.True(Row("Team stand-up")("deleted") AndAlso Row("Team stand-up")("TITLE") = "MsgOnePendingEvent")
            m.撤消永久删除ToolStripMenuItem.PerformClick()
            Assert.False(Row("Team stand-up")("deleted") OrElse Row("Team stand-up")("TITLE") <> "Team stand-up")
            m.永久删除ToolStripMenuItem.PerformClick()
            Assert.Equal(7, g.calitem.Select("deleted").Length)
            m.撤消永久删除这些事件ToolStripMenuItem.PerformClick()
            ' Undo for all rows must leave no row deleted and every TITLE equal to its loaded
            ' INITITL.
            Assert.Empty(g.calitem.Select("deleted OR TITLE <> INITITL"))
            m.CalendarPickerToolStripMenuItem.PerformClick()
            Assert.True(gcaltoolkit.My.MyProject.Forms.startup2.Visible AndAlso Not m.Visible)
            m.Show()
            m.ExitToolStripMenuItem.PerformClick()
            Assert.True(m.IsDisposed)
        End Sub)
    End Sub

    <Fact>
    Public Sub Sharing_ChangesTheLoadedCalendarsRules_AndEventPickerSelectsTheRow()
        Ui.Run(Sub()
            ' Reads the rules from the store each time, through the service, so the assertions see
            ' what was written rather than what the window shows.
            Dim rules = Function() g.calTasks.Acl.List("team@group.calendar.example.com").Fetch().Items.Select(Function(r) r.Id & "=" & r.Role).ToArray()
            Load()
            ' The first dialog shares with erin as writer. The second removes rule 0, which is
            ' erin, because Insert puts a new rule first. The third shares with frank.
            Dim steps As Action(Of IndividualSharing)() = {Sub(w) w.WhoTextBox.Text = "erin@example.com", Sub(w) w.RulesListBox.SelectedIndex = 0, Sub(w) w.WhoTextBox.Text = "frank@example.com"}
            Dim items = {m.IndividualSharingToolStripMenuItem, m.IndividualSharingToolStripMenuItem1, m.IndividualSharingToolStripMenuItem2}
            For i As Integer = 0 To 2
                Dim [step] = steps(i)
                Dlg(Of IndividualSharing)(Sub(w)
                    w.RoleComboBox.SelectedItem = "writer" : [step](w)
                    If w.RulesListBox.SelectedIndex = 0 Then w.RemoveButton.PerformClick() Else w.ShareButton.PerformClick()
                    w.Close()
                End Sub)
                items(i).PerformClick()
            Next
            ' frank is listed ahead of the group rule already in the store, because Insert adds
            ' each new rule at the front.
            Assert.Equal({"user:frank@example.com=writer", "group:dev@example.com=writer"}, rules())
            For Each domain As String In {"example.org", "example.net"}
                Dim who As String = domain
                Dlg(Of SpecialSharing)(Sub(w)
                    w.ScopeComboBox.SelectedItem = "domain" : w.WhoTextBox.Text = who : w.ShareButton.PerformClick() : w.Close()
                End Sub)
                m.SpecialSharingToolStripMenuItem.PerformClick()
            Next
            Assert.Contains("domain:example.org=reader", rules())
            Assert.Contains("domain:example.net=reader", rules())
            ' With no queued answer this click takes the Yes branch and adds the public "default"
            ' reader rule. The next click, answered "No", deletes it.
            m.SetCalendarShareSettingsToolStripMenuItem.PerformClick()
            Assert.Contains("default=reader", rules())
            Ui.Answers.Enqueue("No")
            m.SetCalendarShareSettingsToolStripMenuItem.PerformClick()
            Assert.DoesNotContain("default=reader", rules())
            ' Dentist is marked hidden and left out, so the event picker is expected to list 7
            ' events, and picking index 3 selects the fourth row shown.
            Row("Dentist")("HIDDEN") = True
            m.HideToolStripMenuItem.PerformClick()
            Dim listed As Integer
            Dlg(Of EventPicker)(Sub(w)
                listed = w.EventsListBox.Items.Count : w.EventsListBox.SelectedIndex = 3 : w.PickButton.PerformClick()
            End Sub)
            m.EventPickerToolStripMenuItem.PerformClick()
            Assert.Equal(7, listed)
            Assert.Equal({Shown()(3)}, m.DataGridView1.SelectedRows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("description").Value)).ToArray())
        End Sub)
    End Sub

End Class
