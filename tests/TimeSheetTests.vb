Imports System.ComponentModel
Imports gcaltoolkit

''' <summary>
''' The time sheet: the customer status painting, the preview, the update worker
''' and the start and end pickers.
''' </summary>
Public Class TimeSheetTests

    ''' <summary>
    ''' The project's default form instances, used where a window is needed without connecting
    ''' first.
    ''' </summary>
    Private ReadOnly forms As gcaltoolkit.My.MyProject.MyForms = gcaltoolkit.My.MyProject.Forms

    Public Sub New()
        ' Each test starts with no program windows open, no recorded messages and a fresh copy of
        ' the store.
        Ui.Run(AddressOf Ui.Reset)
    End Sub

    ''' <summary>Sets the named flags of the event's row, as ticking them in the grid does.</summary>
    Private Shared Sub Flag(ByVal id As String, ByVal ParamArray names As String())
        ' Takes the first row whose id matches; an id with no row makes the index throw. The flags
        ' are written straight to the DataRow, so the grid only shows them through its binding.
        Dim row As DataRow = g.calitem.Select(g.idcolumn & " = '" & id & "'")(0)
        For Each name As String In names
            ' Each named column must exist in the table and hold a Boolean, or the assignment
            ' throws.
            row(name) = True
        Next
    End Sub

    ''' <summary>The colour the grid paints inside the customer cell of each row, by event id.</summary>
    Private Shared Function CustomerColours(ByVal main As Form1) As Dictionary(Of String, Color)
        Dim grid As DataGridView = main.DataGridView1
        ' Making a customer cell current and then clearing the selection keeps the selection
        ' colour from covering the colour under test.
        grid.CurrentCell = grid(grid.Columns(timesheet.CELLCUSTOMER).Index, 0)
        grid.ClearSelection()
        Dim bmp As New Bitmap(grid.Width, grid.Height)
        ' The whole grid is drawn off screen, so only rows within the grid's visible height have
        ' usable cell rectangles.
        grid.DrawToBitmap(bmp, New Rectangle(0, 0, grid.Width, grid.Height))
        Dim result As New Dictionary(Of String, Color)
        For Each r As DataGridViewRow In grid.Rows
            Dim cell As Rectangle = grid.GetCellDisplayRectangle(grid.Columns(timesheet.CELLCUSTOMER).Index, r.Index, False)
            ' The pixel 4 pixels in from the bottom-right corner of the customer cell is sampled,
            ' clear of the grid lines and of the cell text.
            Dim c As Color = bmp.GetPixel(cell.Right - 4, cell.Bottom - 4)
            ' Rebuilding the colour from its red, green and blue drops alpha and any named-colour
            ' identity, so it compares equal to the FromArgb constants below; Color equality would
            ' otherwise fail against a named colour such as Color.Red.
            result(CStr(r.Cells(g.idcolumn).Value)) = Color.FromArgb(c.R, c.G, c.B)
        Next
        Return result
    End Function

    Private Shared ReadOnly Red As Color = Color.FromArgb(255, 0, 0)
    Private Shared ReadOnly Green As Color = Color.FromArgb(0, 128, 0)
    Private Shared ReadOnly Yellow As Color = Color.FromArgb(255, 255, 0)
    Private Shared ReadOnly Plain As Color = Color.FromArgb(255, 255, 255)

    <Fact>
    Public Sub CustomerCells_ShowTheStatusOfTheirRowsFlags()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.ConnectAndLoad("Alice")
                   Flag("ev-dentist", timesheet.CELLCHECKED)
                   Flag("ev-review", timesheet.CELLCHECKED, timesheet.CELLONCONTRACT)
                   Dim colours = CustomerColours(main)
                   ' Checked alone paints red, checked together with on-contract paints green, and
                   ' a row with no flags stays white.
                   Assert.Equal(Red, colours("ev-dentist"))
                   Assert.Equal(Green, colours("ev-review"))
                   Assert.Equal(Plain, colours("ev-party"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PaintingRules_PlannedStatusesPaintOverRed_AndOnContractUncheckedRowsStayPlain()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.ConnectAndLoad("Alice")
                   Flag("ev-standup", timesheet.CELLUNCONFIRMED, timesheet.CELLPLANNEDBUTNOTCONFIRMED)
                   Flag("ev-dentist", timesheet.CELLPLANNEDANDCONFIRMED, timesheet.CELLDONEANDVERIFIED)
                   Flag("ev-review", timesheet.CELLPLANNEDANDCONFIRMED, timesheet.CELLCHECKED)
                   Flag("ev-party", timesheet.CELLONCONTRACT, timesheet.CELLISONCONTRACTSTARTED, timesheet.CELLUNCONFIRMED)
                   Flag("ev-leave", timesheet.CELLUNCONFIRMED)
                   Dim colours = CustomerColours(main)
                   ' Unconfirmed with planned-but-not-confirmed paints yellow, where unconfirmed
                   ' alone paints red.
                   Assert.Equal(Yellow, colours("ev-standup"))
                   ' Planned-and-confirmed with done-and-verified paints green, while
                   ' planned-and-confirmed with checked stays red.
                   Assert.Equal(Green, colours("ev-dentist"))
                   Assert.Equal(Red, colours("ev-review"))
                   ' An on-contract row that is started and unconfirmed but not checked stays
                   ' white.
                   Assert.Equal(Plain, colours("ev-party"))
                   Assert.Equal(Red, colours("ev-leave"))
               End Sub)
    End Sub

    Private Shared Function Ids(ByVal main As Form1) As String()
        ' Event ids in the order the grid shows its rows.
        Return main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(g.idcolumn).Value)).ToArray()
    End Function

    <Fact>
    Public Sub Preview_ShowsOnlyUnflaggedRowsReadOnly_AndUntickingPutsTheViewBack()
        Ui.Run(Sub()
                   Dim store As String = Environment.GetEnvironmentVariable("GCAL_STORE")
                   ' Range(10, 20) gives minutes 10 to 29, so twenty events start today between
                   ' 07:10 and 07:29, each minute two digits long; they go into the store just
                   ' before ev-party so they load into the same calendar.
                   Dim bulk As String = String.Concat(Enumerable.Range(10, 20).Select(Function(i) "<event id=""bulk" & i & """ summary=""Bulk"" startDateTime=""" & Today.ToString("yyyy-MM-dd") & "T07:" & i & ":00""/>"))
                   IO.File.WriteAllText(store, IO.File.ReadAllText(store).Replace("<event id=""ev-party""", bulk & "<event id=""ev-party"""))
                   Dim main As Form1 = Ui.ConnectAndLoad("Alice", "Team Planning")
                   Dim grid As DataGridView = main.DataGridView1
                   Dim buttons As ToolStripItem() = main.ToolStrip1.Items.Cast(Of ToolStripItem).ToArray()
                   Flag("ev-dentist", timesheet.CELLCHECKED)
                   Flag("ev-review", timesheet.CELLCHECKED, timesheet.CELLONCONTRACT)
                   Flag("tp-freeze", timesheet.CELLUNCONFIRMED)
                   ' The view is narrowed to one calendar before the preview; the ids, scroll
                   ' position and selected row captured next are what unticking must restore.
                   g.calview.RowFilter = g.calendarindexcolumn & " = 0"
                   Dim shown As String() = Ids(main)
                   grid.FirstDisplayedScrollingRowIndex = 5
                   grid.ClearSelection()
                   grid.Rows(7).Selected = True
                   main.CheckBox1.Checked = True
                   ' 5 sample events plus 20 bulk events plus 3 from the second calendar make 28,
                   ' and hiding the 3 flagged rows leaves 25, so the preview spans both loaded
                   ' calendars rather than keeping the filter.
                   Assert.Equal(25, grid.Rows.Count)
                   Assert.Empty(Ids(main).Intersect({"ev-dentist", "ev-review", "tp-freeze"}))
                   Assert.Equal(Color.Red, main.GroupBox1.BackColor)
                   Assert.Equal(timesheet.CELLPREVIEWPREVIEWINGFILTEREDROWS, main.GroupBox1.Text)
                   ' Twelve toolbar items must be disabled while previewing.
                   Assert.Equal(12, buttons.Count(Function(b) Not b.Enabled))
                   Assert.True(grid.ReadOnly)
                   ' Sorting still works in the preview; newest date first puts tp-kickoff at the
                   ' top.
                   grid.Sort(grid.Columns(timesheet.CELLDATE), ListSortDirection.Descending)
                   Assert.Equal("tp-kickoff", Ids(main)(0))

                   main.CheckBox1.Checked = False
                   ' Unticking must put back the filtered rows in their order, the scroll offset
                   ' of 5, the single selected row 7, the normal colour, the buttons and editing.
                   Assert.Equal(shown, Ids(main))
                   Assert.Equal(5, grid.FirstDisplayedScrollingRowIndex)
                   Assert.Equal({7}, grid.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).ToArray())
                   Assert.Equal(Color.LightSteelBlue, main.GroupBox1.BackColor)
                   Assert.True(buttons.All(Function(b) b.Enabled))
                   Assert.False(grid.ReadOnly)
                   ' After the view comes back, the checked cell stays read-only on the
                   ' on-contract row but not on the other checked row, the id column is read-only,
                   ' and the date column is no longer sortable.
                   Assert.True(grid.Rows(Array.IndexOf(shown, "ev-review")).Cells(timesheet.CELLCHECKED).ReadOnly)
                   Assert.False(grid.Rows(Array.IndexOf(shown, "ev-dentist")).Cells(timesheet.CELLCHECKED).ReadOnly)
                   Assert.True(grid.Columns(timesheet.CELLID).ReadOnly)
                   Assert.Equal(DataGridViewColumnSortMode.NotSortable, grid.Columns(timesheet.CELLDATE).SortMode)
                   main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub Reload_PullsTheLoadedCalendarsAgainWithProgress_AndEnablesTheWindowAfter()
        Ui.Run(Sub()
                   Dim store As String = Environment.GetEnvironmentVariable("GCAL_STORE")
                   ' A third calendar is added whose only event is dated 2000-01-01; this literal
                   ' is added after Reset moved the sample dates, so it stays in the past until
                   ' the rewrite below moves it to today.
                   IO.File.WriteAllText(store, IO.File.ReadAllText(store).Replace("</store>", "<calendar id=""empty"" summary=""Empty"" selected=""true""><event id=""em-old"" summary=""Old"" startDate=""2000-01-01""/></calendar></store>"))
                   Dim main As Form1 = Ui.ConnectAndLoad("Alice", "Team Planning", "Empty")
                   Flag("ev-dentist", timesheet.CELLCHECKED)
                   ' The store is changed after loading: a summary is renamed, the old event moves
                   ' to today, and ev-party is swapped for ev-new at 08:00, so the reload must
                   ' pick all of these up.
                   Dim xml As String = IO.File.ReadAllText(store).Replace("Sprint planning", "Sprint review").Replace("2000-01-01", Today.ToString("yyyy-MM-dd"))
                   xml = System.Text.RegularExpressions.Regex.Replace(xml, "<event id=""ev-party""[^>]*/>", "<event id=""ev-new"" summary=""New"" startDateTime=""" & Today.ToString("yyyy-MM-dd") & "T08:00:00""/>")
                   IO.File.WriteAllText(store, xml)
                   Dim progress As New List(Of Integer)
                   ' Records the progress bar value on each report of the worker.
                   AddHandler main.bgw_creater.ProgressChanged, Sub(s, e) progress.Add(main.progStatus.Value)
                   ' A cell edit is left open when the reload starts.
                   main.DataGridView1.CurrentCell = main.DataGridView1.Rows(1).Cells("location")
                   main.DataGridView1.BeginEdit(True)
                   main.ReLoadTimeSheet_Button.PerformClick()
                   ' While the worker runs, the reload button and panel are disabled, the group
                   ' box is hidden and the spinner is shown.
                   Assert.False(main.ReLoadTimeSheet_Button.Enabled)
                   Assert.False(main.Panel2.Enabled)
                   Assert.False(main.GroupBox1.Visible)
                   Assert.True(main.SpinningImage_Gif_PictureBox.Visible)
                   ' WaitFor pumps messages, so the worker's progress and completion handlers run
                   ' on this thread while it waits.
                   Ui.WaitFor(Function() main.ReLoadTimeSheet_Button.Enabled)

                   ' ev-new takes ev-party's place, and em-old now appears last.
                   Assert.Equal({"ev-standup", "ev-dentist", "ev-new", "ev-review", "ev-leave", "tp-planning", "tp-freeze", "tp-kickoff", "em-old"}, Ids(main))
                   Assert.Equal("Sprint review", main.DataGridView1.Rows(5).Cells("description").Value)
                   Assert.Equal("Team Planning", main.DataGridView1.Rows(5).Cells(timesheet.CELLCUSTOMER).Value)
                   ' The checked flag set on ev-dentist before the reload is gone afterwards.
                   Assert.False(g.calitem.Rows.Cast(Of DataRow).Any(Function(r) r(timesheet.CELLCHECKED)))
                   ' One report per loaded calendar: with three calendars the bar reads 33, 66 and
                   ' 100, and it goes back to 0 when the work ends.
                   Assert.Equal({33, 66, 100}, progress.ToArray())
                   Assert.Equal(0, main.progStatus.Value)
                   Assert.True(main.Controls.Cast(Of Control).All(Function(c) c.Enabled))
                   Assert.True(main.GroupBox1.Visible)
                   Assert.False(main.SpinningImage_Gif_PictureBox.Visible)
                   Assert.Empty(Ui.Messages.Where(Function(m) m.StartsWith(timesheet.WORKFAILED)))
               End Sub)
    End Sub

    ''' <summary>
    ''' A store that has gone fails with its path in the message, so folders named with the auth
    ''' texts bring them into it.
    ''' </summary>
    <Fact>
    Public Sub Reload_WhenTheStoreFails_ShowsTheErrorWithTheAuthTextThatApplies_AndKeepsTheRows()
        ' Each folder name runs as its own UI action with its own Reset, since the store file is
        ' moved and deleted along the way.
        For Each folder As String In {"plain", "token expired", "token expired or revoked"}
            Dim f As String = folder
            Ui.Run(Sub()
                       Ui.Reset()
                       ' A fresh folder per run, with the folder name as the last directory, so
                       ' the store path in the error message carries that text.
                       Dim store As String = IO.Path.Combine(IO.Path.GetTempPath(), "ts" & Guid.NewGuid().ToString("N"), f, "store.xml")
                       IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(store))
                       IO.File.Move(Environment.GetEnvironmentVariable("GCAL_STORE"), store)
                       Environment.SetEnvironmentVariable("GCAL_STORE", store)
                       Dim main As Form1 = Ui.ConnectAndLoad("Team Planning")
                       ' The store is deleted after loading, so the reload has to fail.
                       IO.File.Delete(store)
                       main.ReLoadTimeSheet_Button.PerformClick()
                       Ui.WaitFor(Function() main.ReLoadTimeSheet_Button.Enabled)
                       Dim shown As String = Ui.Messages.Last()
                       Assert.StartsWith(timesheet.WORKFAILED, shown)
                       Assert.Contains(store, shown)
                       ' A plain path expects nothing after the blank line; a path containing
                       ' "revoked" expects the revoked text, otherwise the renewed text, so "token
                       ' expired or revoked" maps to the revoked one.
                       Dim expected As String = If(f = "plain", "", If(f.Contains("revoked"), timesheet.AUTHTOKENREVOKED, timesheet.AUTHTOKENRENEWED))
                       Assert.EndsWith(vbCrLf & vbCrLf & expected, shown)
                       ' The failed reload keeps the rows that were loaded before it.
                       Assert.Equal({"tp-planning", "tp-freeze", "tp-kickoff"}, Ids(main))
                       Assert.True(main.Controls.Cast(Of Control).All(Function(c) c.Enabled))
                   End Sub)
        Next
    End Sub

    <Fact>
    Public Sub Pickers_KeepTheStartBeforeTheEnd()
        Ui.Run(Sub()
                   Dim main As Form1 = forms.Form1
                   ' The end picker is first pushed to 2030 so that setting the start to
                   ' 2026-12-01 is not already after the end.
                   main.lbl_NewEventDateCount.Value = New Date(2030, 1, 1)
                   main.dtp_StartDate.Value = New Date(2026, 12, 1)
                   main.lbl_NewEventDateCount.Value = New Date(2026, 12, 10, 12, 0, 0)
                   ' A start of 12 December lies after the end of 10 December 12:00, so the start
                   ' is pulled back to one day before the end, 9 December 12:00.
                   main.dtp_StartDate.Value = New Date(2026, 12, 12)
                   Assert.Equal(New Date(2026, 12, 9, 12, 0, 0), main.dtp_StartDate.Value)
                   ' An end equal to the start is pushed to one day after the start, 10 December
                   ' 12:00.
                   main.lbl_NewEventDateCount.Value = New Date(2026, 12, 9, 12, 0, 0)
                   Assert.Equal(New Date(2026, 12, 10, 12, 0, 0), main.lbl_NewEventDateCount.Value)
                   main.dtp_StartDate.Value = New Date(2026, 12, 1)
                   ' A start of 1 December before an end of 5 December leaves both values as set.
                   main.lbl_NewEventDateCount.Value = New Date(2026, 12, 5)
                   Assert.Equal(New Date(2026, 12, 1), main.dtp_StartDate.Value)
                   Assert.Equal(New Date(2026, 12, 5), main.lbl_NewEventDateCount.Value)
               End Sub)
    End Sub

End Class
