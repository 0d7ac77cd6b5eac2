Imports gcaltoolkit

''' <summary>
''' Issue 3: the main window's totals, export, search and replace, filter, marks, toggles, columns,
''' keys, colours and sharing.
''' </summary>
Public Class MainWindowTests

    Private ReadOnly settings As gcaltoolkit.My.MySettings = gcaltoolkit.My.MySettings.Default
    Private main As Form1

    Public Sub New()
        Ui.Run(Sub()
                   Ui.Reset()
                   For Each name As String In "showToolTips shiftDatesToNowToolStripMenuItem combineTimesAndDates keepDuration ShowPrivate HideInSync ShowDebugInfo showcreated showeventiteratorid showeventidentifier shownotendtime showrecurrence showlastmodified showorganizer showreadstatus showrsvp showcalendarid showeventidinfull showcolor_eventonly showcolor showrsvp_eventonly".Split(" "c)
                       settings(name) = False
                   Next
               End Sub)
    End Sub

    Private Function Load() As Form1
        main = Ui.ConnectAndLoad("Alice", "Team Planning")
        Ui.Messages.Clear()
        Return main
    End Function

    Private Function Labels() As String
        Return String.Join(" / ", {main.ToolStripStatusLabel6, main.ToolStripStatusLabel4, main.ToolStripStatusLabel9, main.ToolStripStatusLabel8, main.ToolStripStatusLabel7, main.ToolStripStatusLabel5}.Select(Function(l) l.Text.Trim()))
    End Function

    Private Function Row(ByVal title As String) As DataRow
        Return g.calitem.Select("description = '" & title & "'")(0)
    End Function

    Private Function Titles() As String()
        Return main.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("description").Value)).ToArray()
    End Function

    Private Sub SelectRows(ByVal ParamArray titles As String())
        main.DataGridView1.ClearSelection()
        For Each r As DataGridViewRow In main.DataGridView1.Rows
            If titles.Contains(CStr(r.Cells("description").Value)) Then r.Selected = True
        Next
    End Sub

    Private Sub Key(ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Runs the action on the first shown form that matches, once it is open.</summary>
    Private Sub OnDialog(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   action(f)
                               End Sub
        timer.Start()
    End Sub

    Private Sub SaveAs(ByVal path As String)
        OnDialog(Function(f) All(f).OfType(Of Button).Any(Function(b) b.Text.Replace("&", "") = "Save"),
                 Sub(f)
                     All(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                     All(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                 End Sub)
    End Sub

    Private Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    <Fact>
    Public Sub Totals_ShowTheSixCounts_AndFollowTheMarks()
        Ui.Run(Sub()
                   Load()
                   Assert.Equal("8 Events on-screen / 0 hidden (0 updated) / 0 marked-for-deletion / -3 events changed / 0 hidden (2 updated) / 0 hidden (1 updated)", Labels())
                   SelectRows("Dentist", "Quarterly review")
                   main.永久删除这些事件ToolStripMenuItem.PerformClick()
                   Assert.Equal("6 Events on-screen / 0 hidden (0 updated) / 0 marked-for-deletion / -1 events changed / 0 hidden (1 updated) / 0 hidden (0 updated)", Labels())
                   SelectRows("Team stand-up")
                   main.撤消隐藏ToolStripMenuItem.PerformClick()
                   Assert.StartsWith("6 Events on-screen / 1 hidden (1 updated)", Labels())
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportCsv_BothItemsWriteTheFlaggedColumnsOfTheRows_AndNoColumnShowsItsMessage()
        Ui.Run(Sub()
                   Load()
                   main.MenuItem19.PerformClick()
                   main.ShowToolStripMenuItem1.PerformClick()
                   For Each item As ToolStripMenuItem In {main.ExportAsCSVToolStripMenuItem, main.WriteCSVToolStripMenuItem}
                       Dim path As String = IO.Path.GetTempFileName() & ".csv"
                       SaveAs(path)
                       item.PerformClick()
                       Dim lines As String() = IO.File.ReadAllLines(path)
                       Assert.Equal("""description"",""location""", lines(0))
                       Assert.Contains("""Dentist"",""12 High Street, London""", lines)
                       Assert.Equal(9, lines.Length)
                   Next
                   Dim empty As New Form1()
                   OnDialog(Function(f) All(f).OfType(Of Button).Any(Function(b) b.Text.Replace("&", "") = "Save"), Sub(f) f.Close())
                   empty.ExportAsCSVToolStripMenuItem.PerformClick()
                   Assert.Contains("Error: Possibly Cannot change column format to string while datagridview has data.", Ui.Messages)
               End Sub)
    End Sub

    Private Sub SearchReplace(ByVal area As String, ByVal find As String, ByVal replace As String, Optional ByVal where As Integer = 0, Optional ByVal all As Boolean = True, Optional ByVal cancel As Boolean = False)
        OnDialog(Function(f) TypeOf f Is searchreplace,
                 Sub(f)
                     Dim s As searchreplace = f
                     s.ComboBox1.SelectedItem = area : s.TextBox1.Text = find : s.TextBox2.Text = replace
                     s.prefixsuffixCB.SelectedIndex = where : s.searchReplaceOptionCB.SelectedIndex = If(all, 1, 0)
                     If cancel Then s.Button2.PerformClick() Else s.Button1.PerformClick()
                 End Sub)
        main.SearchReplaceToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub SearchReplace_ChangesTheChosenColumnOfCleanRows_AndCancelChangesNothing()
        Ui.Run(Sub()
                   Load()
                   SearchReplace("Event Title", "Christmas party", "Team lunch", cancel:=True)
                   Assert.Equal("Christmas party", Row("Christmas party")("description"))
                   Row("Dentist")("HIDDEN") = True
                   SearchReplace("Event Location", "London", "Leeds")
                   Assert.Equal("12 High Street, London", Row("Dentist")("location"))
                   Row("Dentist")("HIDDEN") = False
                   SearchReplace("Event Title", "e", "E")
                   Assert.Equal("DEntist", Row("DEntist")("description"))
                   Assert.Equal("datachanged", Row("DEntist")("changedSchema"))
                   Assert.True(Row("DEntist")("textdirty"))
                   Assert.Contains("events changed", main.ToolStripStatusLabel8.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchReplace_Branches_PrefixSuffixContentsPatternAndNeverEmptyTitle()
        Ui.Run(Sub()
                   Load()
                   SearchReplace("Event Description", "@l", "Note: ", where:=0)
                   Assert.Equal("Note: Q4 numbers and the 2027 budget.", Row("Quarterly review")("details"))
                   SearchReplace("Event Location", "@l", " (ground floor)", where:=1)
                   Assert.Equal("Room 3.14 (ground floor)", Row("2027 roadmap kickoff")("location"))
                   SearchReplace("Event Title", "D.NT", "Orthodont", all:=False)
                   Assert.Equal("Orthodontist", Row("Orthodontist")("description"))
                   SearchReplace("Event Title", "@l", "", where:=2)
                   Assert.Equal(8, g.calitem.Select("description = 'True'").Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub Filter_FromItsItemAndButton_KeepsMatchingRows_AndClearShowsAll()
        Ui.Run(Sub()
                   Load()
                   For Each open As Action In {Sub() main.FilterToolStripMenuItem.PerformClick(), Sub() main.Button1.PerformClick()}
                       OnDialog(Function(f) TypeOf f Is frmAdvancedFilter, Sub(f)
                                                                              Dim w As frmAdvancedFilter = f
                                                                              w.ColumnComboBox.SelectedItem = main.DataGridView1.Columns("location")
                                                                              w.FilterTextBox.Text = "o'"
                                                                              w.FilterButton.PerformClick()
                                                                          End Sub)
                       open()
                       Assert.Empty(Titles())
                       OnDialog(Function(f) TypeOf f Is frmAdvancedFilter, Sub(f) CType(f, frmAdvancedFilter).ClearButton.PerformClick())
                       open()
                       Assert.Equal(8, Titles().Length)
                   Next
                   OnDialog(Function(f) TypeOf f Is frmAdvancedFilter, Sub(f)
                                                                          Dim w As frmAdvancedFilter = f
                                                                          w.ColumnComboBox.SelectedItem = main.DataGridView1.Columns("location")
                                                                          w.FilterTextBox.Text = "ROOM 3"
                                                                          w.FilterButton.PerformClick()
                                                                      End Sub)
                   main.Button1.PerformClick()
                   Assert.Equal({"2027 roadmap kickoff"}, Titles())
                   Assert.Equal("50[%] O''Neil [[]x[]]", Form1.EscapeLikeValue("50% O'Neil [x]"))
               End Sub)
    End Sub

    <Fact>
    Public Sub UndoVisibleTextEdits_PutsBackTheLoadedTitleLocationAndDetails()
        Ui.Run(Sub()
                   Load()
                   SearchReplace("Event Title", "Dentist", "Vet")
                   Row("Christmas party")("location") = "Elsewhere"
                   main.UndoVisibleTextEditsToolStripMenuItem.PerformClick()
                   Assert.Equal("12 High Street, London", Row("Dentist")("location"))
                   Assert.Equal("The Crown", Row("Christmas party")("location"))
                   Assert.Equal("No", Row("Dentist")("changedSchema"))
                   Assert.False(Row("Dentist")("textdirty"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Toggles_FlipTheirCheckAndSetting_AskWhereTheyShould_AndComeBackOnTheNextLoad()
        Ui.Run(Sub()
                   Load()
                   Dim items = Function() {main.ShowToolTipsToolStripMenuItem, main.ShiftDatesToNowToolStripMenuItem, main.EnableTimesToolStripMenuItem, main.KeepDurationToolStripMenuItem, main.隐藏ToolStripMenuItem1, main.选择ToolStripMenuItem}
                   Dim names = {"showToolTips", "shiftDatesToNowToolStripMenuItem", "combineTimesAndDates", "keepDuration", "HideInSync", "ShowPrivate"}
                   Ui.Answers.Enqueue("No")
                   main.选择ToolStripMenuItem.PerformClick()
                   Assert.False(main.选择ToolStripMenuItem.Checked)
                   For Each item In items()
                       item.PerformClick()
                   Next
                   Assert.Equal({"MsgHideStuff", "Times and dates are combined. Are you sure you want to change this option?", "MsgHideStuff"}, Ui.Messages.ToArray())
                   Assert.True(items().All(Function(i) i.Checked) AndAlso names.All(Function(n) CBool(settings(n))))
                   Assert.True(main.ToolTip1.Active)
                   Ui.Reset()
                   Load()
                   Assert.True(items().All(Function(i) i.Checked))
                   Assert.True(main.MenuItem14.Checked AndAlso main.MenuItem33.Checked AndAlso main.MenuItem29.Checked AndAlso main.MenuItem40.Checked)
                   Ui.Answers.Enqueue("No")
                   main.KeepDurationToolStripMenuItem.PerformClick()
                   Assert.True(CBool(settings("keepDuration")))
               End Sub)
    End Sub

    <Fact>
    Public Sub TimeColumns_OneOfEachPairStaysChecked_AndTheShownColumnsFollow()
        Ui.Run(Sub()
                   Load()
                   Dim c = main.DataGridView1.Columns
                   Assert.True(c("start").Visible AndAlso c("end").Visible AndAlso Not c("dynamic").Visible AndAlso Not c("duration").Visible)
                   main.StartToolStripMenuItem.PerformClick()
                   Assert.True(main.StartToolStripMenuItem.Checked)
                   main.DynamicToolStripMenuItem.PerformClick() : main.StartToolStripMenuItem.PerformClick()
                   main.DurationToolStripMenuItem.PerformClick() : main.EndToolStripMenuItem.PerformClick()
                   main.DurationToolStripMenuItem.PerformClick()
                   Assert.True(main.DurationToolStripMenuItem.Checked)
                   Assert.True(c("dynamic").Visible AndAlso Not c("start").Visible AndAlso Not c("end").Visible AndAlso c("duration").Visible)
                   Assert.Equal("00:45", Row("Dentist")("duration"))
                   Assert.Equal("3d 00:00", Row("Annual leave")("duration"))
                   Assert.EndsWith(" ago", CStr(Row("Dentist")("dynamic")))
                   Assert.StartsWith("in ", CStr(Row("Christmas party")("dynamic")))
               End Sub)
    End Sub

    <Fact>
    Public Sub MoveForwardDaylight_ReloadAndCancelSync()
        Ui.Run(Sub()
                   Load()
                   Dim start As Date = Row("Dentist")("start")
                   main.MoveForwardDaylightToolStripMenuItem.PerformClick()
                   Assert.Equal(start.AddHours(1), Row("Dentist")("start"))
                   Assert.Equal("00:45", Row("Dentist")("duration"))
                   Assert.Equal(Today.AddDays(6), Row("Annual leave")("start"))
                   Assert.True(Row("Dentist")("pushup times"))

                   Dim store As String = Environment.GetEnvironmentVariable("GCAL_STORE")
                   IO.File.WriteAllText(store, IO.File.ReadAllText(store).Replace("summary=""Dentist""", "summary=""Dentist (moved)"""))
                   SelectRows("Christmas party")
                   main.DataGridView1.Focus()
                   Key(Keys.Shift Or Keys.Delete)
                   main.ReloadToolStripMenuItem.PerformClick()
                   Assert.Equal(8, Titles().Length)
                   Assert.Contains("Dentist (moved)", Titles())
                   Assert.Equal(start, Row("Dentist (moved)")("start"))

                   AddHandler main.BackgroundWorker1.DoWork, Sub(s, e)
                                                                 While Not main.BackgroundWorker1.CancellationPending : Threading.Thread.Sleep(10) : End While
                                                                 e.Cancel = True
                                                             End Sub
                   main.BackgroundWorker1.RunWorkerAsync()
                   Ui.Answers.Enqueue("No")
                   main.CancelSyncToolStripMenuItem.PerformClick()
                   Assert.True(main.BackgroundWorker1.IsBusy)
                   main.CancelSyncToolStripMenuItem.PerformClick()
                   Ui.WaitFor(Function() Not main.BackgroundWorker1.IsBusy)
                   Assert.Equal(2, Ui.Messages.Where(Function(m) m.StartsWith("Are you sure")).Count())
               End Sub)
    End Sub

    <Fact>
    Public Sub ColumnItems_ShowHideAndSave_ShowAllHideAll_AndAgreeWhenTheWindowOpens()
        Ui.Run(Sub()
                   settings("showrsvp") = True
                   Load()
                   Dim c = main.DataGridView1.Columns
                   Assert.True(main.MenuItem35.Checked AndAlso c("ch").Visible AndAlso Not c("cm").Visible AndAlso Not c("bq").Visible)
                   Assert.Equal("bob@example.com: accepted, carol@example.com: tentative", Row("Team stand-up")("ch"))
                   main.MenuItem35.PerformClick() : main.MenuItem24.PerformClick()
                   Assert.False(c("ch").Visible OrElse CBool(settings("showrsvp")))
                   Assert.True(c("cb").Visible AndAlso CBool(settings("showeventiteratorid")) AndAlso main.MenuItem24.Checked)
                   main.MenuItem47.PerformClick()
                   Assert.True(gdata.shortcolumns.Cast(Of String).Where(Function(n, i) i Mod 2 = 0).All(Function(n) c(n).Visible))
                   main.MenuItem48.PerformClick()
                   Assert.False(gdata.shortcolumns.Cast(Of String).Where(Function(n, i) i Mod 2 = 0).Any(Function(n) c(n).Visible))
                   main.MenuItem23.PerformClick()
                   Assert.True(c("cm").Visible AndAlso main.MenuItem23.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub Keys_DeleteMarks_ShiftDeleteRemoves_CtrlPSwitchesEditUse()
        Ui.Run(Sub()
                   Load()
                   SelectRows("Dentist")
                   main.txt_NewEventName.Focus()
                   Key(Keys.Back)
                   Assert.False(Row("Dentist")("deleted"))
                   main.DataGridView1.Focus()
                   Key(Keys.Delete)
                   Assert.True(Row("Dentist")("deleted") AndAlso Row("Dentist")("IsDeleted"))
                   Assert.StartsWith("7 Events", main.ToolStripStatusLabel6.Text)
                   SelectRows("Christmas party", "Code freeze")
                   Key(Keys.Shift Or Keys.Delete)
                   Assert.Equal(6, g.calitem.Rows.Count)
                   Assert.StartsWith("5 Events", main.ToolStripStatusLabel6.Text)
                   Key(Keys.Control Or Keys.P)
                   Assert.True(main.DataGridView1.ReadOnly)
                   Key(Keys.Control Or Keys.P)
                   Assert.False(main.DataGridView1.ReadOnly)
               End Sub)
    End Sub

    <Fact>
    Public Sub Colours_SetSelectedAndWholeColumnFromThePalette_AndEscapeCloses()
        Ui.Run(Sub()
                   Load()
                   Row("Sprint planning")("NOTINSYNC") = True
                   main.ApplyColourToVisibleToolStripMenuItem.PerformClick()
                   Dim w As colours = gcaltoolkit.My.MyProject.Forms.colours
                   w.ComboBox1.SelectedIndex = 2
                   SelectRows("Dentist", "Christmas party")
                   w.Button1.PerformClick()
                   Assert.Equal("3", Row("Dentist")("coloridx"))
                   Assert.Equal("#d3a8f0", Row("Dentist")("color"))
                   Assert.True(Row("Dentist")("modified?") AndAlso Row("Dentist")("rowdirty"))
                   Assert.Equal("changed colour", Row("Dentist")("Mod"))
                   w.ComboBox1.SelectedIndex = 4
                   w.Button2.PerformClick()
                   Assert.Equal("3", Row("Dentist")("coloridx"))
                   Assert.Equal("5", Row("Team stand-up")("coloridx"))
                   Assert.Equal("", Row("Sprint planning")("coloridx"))
                   Assert.False(Row("Quarterly review")("modified?"))
                   Assert.Equal("", Row("Quarterly review")("Mod"))
                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, {New KeyEventArgs(Keys.Escape)})
                   Assert.True(w.IsDisposed OrElse Not w.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Marks_EachForAllAndSelectedRows_ShowHide_PickerAndExit()
        Ui.Run(Sub()
                   Load()
                   Row("Dentist")("PAST") = True
                   main.标记为不在同步ToolStripMenuItem1.PerformClick()
                   Assert.Equal(7, g.calitem.Select("NOTINSYNC").Length)
                   Assert.Equal("WhiteSmoke", Row("Christmas party")("BACKCOLOR"))
                   SelectRows("Christmas party")
                   main.撤消标记为不在同步ToolStripMenuItem1.PerformClick()
                   Assert.Equal("White", Row("Christmas party")("BACKCOLOR"))
                   main.隐藏ToolStripMenuItem.PerformClick()
                   SelectRows("Team stand-up")
                   main.撤消隐藏ToolStripMenuItem.PerformClick()
                   Assert.Equal("WhiteSmoke", Row("Team stand-up")("BACKCOLOR"))
                   main.HideToolStripMenuItem.PerformClick()
                   Assert.Equal({"Dentist", "Team stand-up"}, Titles().OrderBy(Function(t) t).ToArray())
                   main.ShowToolStripMenuItem1.PerformClick()
                   Assert.Equal(8, Titles().Length)
                   SelectRows("Team stand-up")
                   main.永久删除这些事件ToolStripMenuItem.PerformClick()
                   Assert.True(Row("Team stand-up")("deleted"))
                   Assert.Equal("MsgOnePendingEvent", Row("Team stand-up")("TITLE"))
                   main.撤消永久删除ToolStripMenuItem.PerformClick()
                   main.永久删除ToolStripMenuItem.PerformClick()
                   main.撤消永久删除这些事件ToolStripMenuItem.PerformClick()
                   Assert.Equal(7, g.calitem.Select("deleted").Length)
                   Assert.Equal("Dentist", Row("Dentist")("TITLE"))
                   main.CalendarPickerToolStripMenuItem.PerformClick()
                   Assert.True(gcaltoolkit.My.MyProject.Forms.startup2.Visible AndAlso Not main.Visible)
                   main.Show()
                   main.ExitToolStripMenuItem.PerformClick()
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    Private Function Rules(ByVal title As String) As String()
        Return g.calTasks.Acl.List(g.groupCalendarNames.First(Function(c) c.Title = title).Id).Fetch().Items.Select(Function(r) r.Id & "=" & r.Role).ToArray()
    End Function

    <Fact>
    Public Sub Sharing_ChangesTheLoadedCalendarsRules_AndEventPickerSelectsTheRow()
        Ui.Run(Sub()
                   Load()
                   Dim steps As Action(Of IndividualSharing)() = {
                       Sub(w) w.WhoTextBox.Text = "erin@example.com",
                       Sub(w) w.RulesListBox.SelectedIndex = 0,
                       Sub(w)
                           w.WhoTextBox.Text = "frank@example.com" : w.RoleComboBox.SelectedItem = "writer"
                       End Sub}
                   Dim items = {main.IndividualSharingToolStripMenuItem, main.IndividualSharingToolStripMenuItem1, main.IndividualSharingToolStripMenuItem2}
                   For i As Integer = 0 To 2
                       Dim [step] = steps(i)
                       OnDialog(Function(f) f.GetType() Is GetType(IndividualSharing), Sub(f)
                                                                                          Dim w As IndividualSharing = f
                                                                                          [step](w)
                                                                                          If w.RulesListBox.SelectedIndex = 0 Then w.RemoveButton.PerformClick() Else w.ShareButton.PerformClick()
                                                                                          w.Close()
                                                                                      End Sub)
                       items(i).PerformClick()
                   Next
                   Assert.Equal({"user:frank@example.com=writer", "group:dev@example.com=writer"}, Rules("Team Planning"))
                   OnDialog(Function(f) TypeOf f Is SpecialSharing, Sub(f)
                                                                         Dim w As SpecialSharing = f
                                                                         w.ScopeComboBox.SelectedItem = "domain" : w.WhoTextBox.Text = "example.com" : w.ShareButton.PerformClick() : w.Close()
                                                                     End Sub)
                   main.SpecialSharingToolStripMenuItem.PerformClick()
                   Assert.Contains("domain=reader", Rules("Team Planning"))
                   main.SetCalendarShareSettingsToolStripMenuItem.PerformClick()
                   Assert.Contains("default=reader", Rules("Team Planning"))
                   Ui.Answers.Enqueue("No")
                   main.SetCalendarShareSettingsToolStripMenuItem.PerformClick()
                   Assert.DoesNotContain("default=reader", Rules("Team Planning"))
                   OnDialog(Function(f) TypeOf f Is EventPicker, Sub(f)
                                                                      Dim w As EventPicker = f
                                                                      w.EventsListBox.SelectedIndex = 3 : w.PickButton.PerformClick()
                                                                  End Sub)
                   main.EventPickerToolStripMenuItem.PerformClick()
                   Assert.Equal({3}, main.DataGridView1.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).ToArray())
               End Sub)
    End Sub

End Class
