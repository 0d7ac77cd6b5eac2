' Lets the user pick which calendars to load and over what date span, then binds the loaded table
' to form1's grid and switches to form1. Each time the window is shown, it rereads the saved
' settings and refills ListBox1 in one of two ways. In group mode it lists calendar titles, allows
' multiple selection, and Button2 loads them. Otherwise it lists archive names from a per-account
' folder under the application data directory, allows a single selection, and Button1 opens one.
' Button2's path disables the inputs and starts BackgroundWorker1, which runs BackgroundWorker2 to
' do the loading; GroupRunCompleted then either restores the inputs or shows the results. The
' shared g members cal, calidx, calitem and calview pass state between these handlers, so the
' order in which they are assigned matters.
Imports System.IO

Public Class startup2

    ''' <summary>
    ''' Mirrors HideUnselectedCheckBox and the g.calendarselected setting; when True, only group
    ''' calendars whose selected flag is True are listed.
    ''' </summary>
    Dim listonlyselected As Boolean

    Private Sub startup2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The two setting-backed flags are read again in VisibleChanged, so a value changed while
        ' the window was hidden is picked up on each show.
        g.StartWithoutInvitesCheckbox = CBool(My.Settings.Item(g.tagsearchingsetting))

        g.ClearAfterCompletionCheckbox = CBool(My.Settings.Item(g.clearaftercompletionsetting))

        ' Without KeyPreview, an Enter pressed while a child control has focus would not reach
        ' startup2_KeyDown.
        Me.KeyPreview = True

        ' If this changes the box, CheckBox1_CheckedChanged runs and writes the same value back to
        ' the setting.
        CheckBox1.Checked = g.StartWithoutInvitesCheckbox

        Dim _dayscheck As Boolean = g.AtLeastOneSupporter

        If _dayscheck Then 'assume if gmail is checked then expand the range

            ' Value is set before the bound, so it lies inside the range once MinDate or MaxDate
            ' is set. Example: the pickers start 24 months either side of today and can be moved
            ' as far as 480 months either way.
            DateTimePicker1.Value = Today.AddMonths(-24)
            DateTimePicker1.MinDate = Today.AddMonths(-480)

            DateTimePicker2.Value = Today.AddMonths(24)
            DateTimePicker2.MaxDate = Today.AddMonths(480)

            ' AllYears runs here and keeps the choice, because AtLeastOneSupporter is True in this
            ' branch.
            RadioButton2.Checked = True
            RadioButton1.Checked = False

        Else

            ' Value equals the bound, so the span is capped at three months each side. The start
            ' can only move later and the end only earlier.
            DateTimePicker1.Value = Today.AddMonths(-3)
            DateTimePicker1.MinDate = Today.AddMonths(-3)

            DateTimePicker2.Value = Today.AddMonths(3)
            DateTimePicker2.MaxDate = Today.AddMonths(3)

        End If



    End Sub


    Private Sub startup2_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        ' VisibleChanged also fires when the window is hidden; everything below runs only when it
        ' becomes visible.
        If Me.Visible Then

            Me.TopMost = False

            g.StartWithoutInvitesCheckbox = CBool(My.Settings.Item(g.tagsearchingsetting))

            g.ClearAfterCompletionCheckbox = CBool(My.Settings.Item(g.clearaftercompletionsetting))

            CheckBox1.Checked = g.StartWithoutInvitesCheckbox

            ' The same g.calendarselected key serves as a settings name here and as a column name
            ' when calitem's mapping is set below.
            listonlyselected = CBool(My.Settings.Item(g.calendarselected))

            ' If this changes the box, NoInvitesClicked refills ListBox1 and rewrites the setting;
            ' the Clear that follows discards that list before it is rebuilt.
            HideUnselectedCheckBox.Checked = listonlyselected

            Me.Text = "Google Calendar Toolkit  - " & g.caltitle


            ' Clearing means each show rebuilds the list from scratch instead of appending to the
            ' previous contents.
            ListBox1.Items.Clear()

            ' CheckBox2 is unchecked on every show, so hiding non-invites has to be chosen again
            ' for each load.
            CheckBox2.Checked = False

            ' Does what RadioButton1_CheckedChanged does on unchecking, for the case where
            ' RadioButton2 was already chosen and no change event fires.
            If RadioButton2.Checked = True Then

                DateTimePicker1.Enabled = False
                DateTimePicker2.Enabled = False
                CheckBox2.Enabled = False

            End If

            ' Both tables are fetched again on each show. MappingType.Hidden then keeps the
            ' calendarselected column out of calitem's XML output.
            g.calitem = g.GetGroupData
            g.tagCalendars = g.GettagData

            g.calitem.Columns.Item(g.calendarselected).ColumnMapping = Data.MappingType.Hidden

            ' Setting AutoSizeRowsMode to None stops the grid from resizing every row as data
            ' binds to it.
            form1.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            'Additional Styling (Has to be here for right timing after form build
            form1.DataGridView1.RowHeadersVisible = False
            form1.DataGridView1.EnableHeadersVisualStyles = False


            ' Group mode: Button2 and Panel2 drive loading, and Button1 is disabled.
            If g.AreWeGroup = True Then

                Button1.Enabled = False

                Panel2.Enabled = True
                HideUnselectedCheckBox.Enabled = True


                Dim x As Integer = 0

                If listonlyselected = True Then

                    ' Positions in ListBox1 do not always match positions in groupCalendarNames,
                    ' so loading finds the index by matching titles. Example: if only entries 1
                    ' and 3 are selected, they appear at list positions 0 and 1, and title
                    ' matching still yields indexes 1 and 3.
                    For x = 0 To g.groupCalendarNames.Count - 1

                        If g.groupCalendarNames.Item(x).selected = True Then

                            ListBox1.Items.Add(g.groupCalendarNames.Item(x).Title.ToString)

                        End If

                    Next

                Else

                    For x = 0 To g.groupCalendarNames.Count - 1

                        ListBox1.Items.Add(g.groupCalendarNames.Item(x).Title.ToString)

                    Next

                End If

                ' Selecting the first entry means LoadSelectedCalendars finds a selection without the
                ' user picking one.
                If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0

                ' In MultiSimple mode each click toggles an item, so several calendars can be
                ' chosen for one load.
                ListBox1.SelectionMode = SelectionMode.MultiSimple

                Label1.Text = "Select Calendar(s):"

            Else

                ' Archive mode: Button1 opens a stored archive and the group controls are
                ' disabled.
                Button1.Enabled = True
                Panel2.Enabled = False

                HideUnselectedCheckBox.Enabled = False
                ListBox1.SelectionMode = SelectionMode.One
                Label1.Text = "Select Calendar:"

                ' Archives live under the file-safe primary calendar id. LoadSelectedCalendars builds
                ' the same folder with a ".xml" file per calendar.
                Dim safecalname As String = g.MakeSafeFileName(g.calTasks.Calendars.Get("@Primary").Fetch.Id)
                Dim safecalendarShortTitle As String = g.MakeSafeFileName(g.groupCalendarNames.Item(g.calidx).Title)

                ' The folder must already exist, since GetFileSystemInfos throws when it does not.
                ' Folders as well as files in it are listed.
                Dim logPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Google Calendar Toolkit\" & g.MakeSafeFileName(safecalname)
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(logPath)
                Dim diar1 As System.IO.FileSystemInfo() = di.GetFileSystemInfos()

                ' Sorting oldest first and inserting each entry at position 0 puts the newest on
                ' top. Example: entries written in order a, b, c appear as c, b, a.
                For Each dri As System.IO.FileSystemInfo In diar1.OrderBy(Function(m As FileSystemInfo) m.LastWriteTime)

                    ' Dropping the last four characters strips the ".xml" extension;
                    ' LoadSelectedCalendars adds it back when it builds the archive path.
                    ListBox1.Items.Insert(0, dri.Name.Remove((dri.Name.Length - 4), 4))

                Next

                ' Preselecting the newest archive gives Button1 a selection without the user
                ' picking one.
                If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0

            End If

        End If


    End Sub

    Private Sub startup2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' form4 is only hidden by this window's Button3, so it is closed here together with this
        ' window.
        form4.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        LoadSelectedCalendars()

    End Sub

    ''' <summary>
    ''' Checks the network and the selection, may ask before reusing an archive, locks the inputs,
    ''' resolves g.calidx from the first selected title, and copies the range choices into g. It
    ''' then starts BackgroundWorker1. The inputs stay disabled until GroupRunCompleted turns them
    ''' back on.
    ''' </summary>
    Private Sub LoadSelectedCalendars()

        If My.Computer.Network.IsAvailable Then

            If ListBox1.SelectedItems.Count > 0 Then

                g.calfeedid = g.calTasks.Calendars.Get("@Primary").Fetch.Id
                Dim safecalname As String = g.MakeSafeFileName(g.calfeedid)

                ' This value of g.cal, passed through MakeSafeFileName, only names the archive
                ' file; g.cal is set again to the raw title for matching.
                g.cal = g.MakeSafeFileName(ListBox1.SelectedItems.Item(0))

                Dim logPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Google Calendar Toolkit\" & safecalname & "\" & g.cal & ".xml"

                Dim ProceedtoSave As Boolean = True
                Dim FileExists2 As Boolean = My.Computer.FileSystem.FileExists(logPath)

                ' The question is asked only when an archive exists and CheckBox1 is on; otherwise
                ' the load goes ahead without asking. DefaultButton2 makes No the default answer,
                ' and No cancels the load.
                If FileExists2 And g.StartWithoutInvitesCheckbox Then

                    Dim logResponse2 As MsgBoxResult = MsgBox("Existing archive detected for this calendar.  Retrieve stored data or Overwrite with a fresh data pull?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Existing archive detected")  'sets to call events pull

                    If logResponse2 = MsgBoxResult.Yes Then

                        ProceedtoSave = True

                    Else

                        MsgBox("Cancelling Event Retrieval & Change Occurs")
                        ProceedtoSave = False

                    End If

                End If

                If ProceedtoSave Then

                    Try

                        ' Disabling every input stops a second load from starting while the
                        ' workers run; Button4, shown below, is the only way to cancel.
                        Button1.Enabled = False
                        Button2.Enabled = False
                        Button3.Enabled = False
                        Button3.Visible = False

                        CheckBox1.Enabled = False
                        CheckBox2.Enabled = False

                        DateTimePicker1.Enabled = False
                        DateTimePicker2.Enabled = False

                        ListBox1.Enabled = False

                        RadioButton1.Enabled = False
                        RadioButton2.Enabled = False


                        HideUnselectedCheckBox.Enabled = False

                        'Find Selected item and establish data index
                        g.cal = ListBox1.SelectedItems.Item(0)

                        ' caltotal counts all selected items, while the loop below matches only
                        ' the first selected title.
                        g.caltotal = ListBox1.SelectedItems.Count

                        Dim r As Integer = 0

                        'Identify indexor for calendar
                        g.calidx = -1


                        ' The loop does not stop at the first match, so with duplicate titles
                        ' calidx ends on the last one. Example: titles A, B, A with cal A gives
                        ' calidx 2.
                        For Each Item As shelfcalendarTitles2 In g.groupCalendarNames


                            If Item.Title = g.cal Then

                                g.calidx = r

                            End If

                            r = r + 1

                        Next

                        ' calidx stays -1 when no title in groupCalendarNames equals the
                        ' selection.
                        If g.calidx < 0 Then

                            MsgBox("You cannot select a No Action Calendar for Events Retrieval.  Please Reselect & Restart.")

                            Exit Sub

                        End If

                        ' These values are copied into g before the worker starts; the worker
                        ' thread itself reads only CheckBox2 and ListBox1, through Invoke.
                        g.StartBackDateCheckbox = RadioButton1.Checked()
                        g.datetimerangeselector1 = DateTimePicker1.Value
                        g.datetimerangeselector2 = DateTimePicker2.Value

                        Button4.Visible = True

                        ' RunWorkerAsync throws if the worker is already busy, and the Catch below
                        ' reports that.
                        BackgroundWorker1.RunWorkerAsync()

                    Catch ex As Exception

                        MsgBox("Error Encountered.  Are you connected in the Options Window?", MsgBoxStyle.Critical)

                    End Try

                End If

            Else

                MsgBox("Please Select a Calendar from the Listbox - Include Unselected is on the Group Window")

            End If

        Else

            MsgBox("Network connectivity is not detected.  Please check network connectivity and change to online status.")

        End If

    End Sub

    ''' <summary>
    ''' Opens one stored archive by name, filters it to the matching calendar when tag search is
    ''' off, and switches to form1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim reselectlistnull As Boolean = False

        If ListBox1.SelectedIndex >= 0 Then

            g.cal = ListBox1.SelectedItem

            g.calitem.Clear()

            ' The list entry is an archive file name, so titles are passed through
            ' MakeSafeFileName before they are compared with it.
            g.calitem = g.DataImportListView(g.cal)

            Dim r As Integer = 0

            g.calidx = -1

            For Each Item As shelfcalendarTitles2 In g.groupCalendarNames

                If g.MakeSafeFileName(Item.Title) = g.cal Then

                    g.calidx = r

                End If

                r = r + 1

            Next

            If g.calidx < 0 Then

                MsgBox("You cannot select a No Action Calendar for Events Retrieval.  Please Reselect & Restart.")

                Exit Sub

            End If

            g.calview = g.calitem.DefaultView

            ' Example: with calidx 2, the filter reads "<column> = '2'".
            If g.tagSearchDefault = False Then

                g.calview.RowFilter = g.tagCalendars.Columns.Item(g.calendarindexcolumn).ColumnName & " = '" & g.calidx & "'"

            End If

            form1.DataGridView1.DataSource = g.calview


            ' The grid's columns are generated when the DataSource is bound, so they can only be
            ' hidden after that assignment.
            form1.DataGridView1.Columns(g.idcolumn).Visible = False
            form1.DataGridView1.Columns(g.contentcolumn).Visible = False
            form1.DataGridView1.Columns(g.calendarnamecolumn).Visible = False
            form1.DataGridView1.Columns(g.sequencecolumn).Visible = False

            form1.DataGridView1.Columns(g.calendarindexcolumn).Visible = False

            If g.tagSearchDefault = False Then

                ' If any of these columns is missing from the loaded table, the lookup throws, and
                ' the window stays open instead of switching to form1.
                Try

                    form1.DataGridView1.Columns(g.attendeescolumn).Visible = False
                    form1.DataGridView1.Columns(g.notesstoredcolumn).Visible = False
                    form1.DataGridView1.Columns(g.recurrencecolumn).Visible = False
                    form1.DataGridView1.Columns(g.createdcolumn).Visible = False
                    form1.DataGridView1.Columns(g.organizercolumn).Visible = False
                    form1.DataGridView1.Columns(g.updatedcolumn).Visible = False
                    form1.DataGridView1.Columns(g.hangoutlinkcolumn).Visible = False

                Catch ex As Exception

                    MsgBox("Error encountered")
                    reselectlistnull = True

                End Try

            End If

            If reselectlistnull = False Then

                form1.DataGridView1.Invalidate()

                ' Hiding rather than closing means VisibleChanged rebuilds the list the next time
                ' the window is shown.
                Me.Hide()

                form1.Show()

            End If

        Else

            MsgBox("Please Select a Calendar from the Listbox")

        End If


    End Sub


    ''' <summary>
    ''' form4 is shown while this window is hidden; closing this window also closes form4.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Me.Hide()
        form4.Show()

    End Sub

    ''' <summary>
    ''' Keeps g.StartWithoutInvitesCheckbox and its setting equal to the box on every change.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked Then

            g.StartWithoutInvitesCheckbox = True
            My.Settings.Item(g.tagsearchingsetting) = True

        Else

            g.StartWithoutInvitesCheckbox = False
            My.Settings.Item(g.tagsearchingsetting) = False

        End If
    End Sub

    ''' <summary>
    ''' Unchecking RadioButton1 also clears CheckBox2, so hiding non-invites can only be chosen
    ''' together with a date range.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        If RadioButton1.Checked Then

            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
            CheckBox2.Enabled = True

        Else

            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            CheckBox2.Checked = False
            CheckBox2.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Waiting here for BackgroundWorker2 means GroupRunCompleted runs only after the loading has
    ''' ended. It also passes a cancellation to GroupRunCompleted through e.Cancel.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try

            If BackgroundWorker2.IsBusy <> True Then
                ' Start the asynchronous operation.
                BackgroundWorker2.RunWorkerAsync()
                ' Cancelling sets e.Cancel, and the wait goes on until BackgroundWorker2, told to
                ' cancel as well, has stopped. Its completion handler does nothing.
                While (BackgroundWorker2.IsBusy = True)
                    If (BackgroundWorker1.CancellationPending = True) Then
                        e.Cancel = True

                    End If
                End While
            Else
                MsgBox("Process already running, try checking for response")
            End If

        Catch ex As Exception

            MsgBox("Error Encountered: Operator is: " & ex.InnerException.Message.ToString)

        End Try


    End Sub

    ''' <summary>
    ''' Clears calitem once and then loads each selected calendar in turn by its resolved index.
    ''' Cancellation is checked only between calendars, so a calendar already being loaded finishes
    ''' first.
    ''' </summary>
    Private Sub BackgroundEventsLoader(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        Try

            g.calitem.Clear()

            ' The window's controls are read on its own thread.
            g.hidenoninvites = Me.Invoke(New Func(Of Boolean)(Function() CheckBox2.Checked))

            Dim x As Integer = 0

            Dim r As Integer = 0

            Dim cal2 As String

            ' The selected titles are copied into a List on the UI thread, so the loop never walks
            ' the control's collection from the worker thread.
            For Each Item0 As String In CType(Me.Invoke(New Func(Of List(Of String))(Function() ListBox1.SelectedItems.Cast(Of String).ToList())), List(Of String))

                If BackgroundWorker2.CancellationPending Then Exit For

                cal2 = Item0

                r = 0

                g.calidx = -1

                ' As in LoadSelectedCalendars, a duplicate title resolves to the last matching
                ' entry.
                For Each Item As shelfcalendarTitles2 In g.groupCalendarNames

                    If Item.Title = cal2 Then

                        g.calidx = r

                    End If

                    r = r + 1

                Next
                g.DataImportListView(g.calidx)

            Next

        Catch ex As Exception
            MsgBox("Error Encountered")
            ' A load that failed part way keeps none of its rows, so it ends as a failed load.
            g.calitem.Clear()
        End Try

    End Sub

    Private Sub ProcessRunCompletedAsync(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after BackgroundWorker1 finishes and handles three outcomes. A
    ''' cancelled load shows a message and closes the window. An error or an empty table restores
    ''' the inputs and keeps the window open. Otherwise the results are bound, sorted, filtered and
    ''' shown in form1.
    ''' </summary>
    Private Sub GroupRunCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        Try

            If e.Cancelled = True Then

                MsgBox("Operation cancelled by user.", MsgBoxStyle.OkOnly)
                Me.Close()

            ElseIf (Not (e.Error Is Nothing)) Or (g.calitem.Rows.Count = 0) Then

                ' Restores the same group-mode or archive-mode button state that VisibleChanged
                ' sets up.
                If g.AreWeGroup Then

                    Button1.Enabled = False
                    Button2.Enabled = True
                    HideUnselectedCheckBox.Enabled = True

                Else

                    Button1.Enabled = True
                    Button2.Enabled = False
                    HideUnselectedCheckBox.Enabled = False

                End If


                Button3.Visible = True
                Button3.Enabled = True
                Button4.Visible = False

                CheckBox1.Enabled = True
                CheckBox2.Enabled = True

                DateTimePicker1.Enabled = True
                DateTimePicker2.Enabled = True
                ListBox1.Enabled = True
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True

            Else

                g.calview = g.calitem.DefaultView

                form1.DataGridView1.DataSource = g.calview

                g.SortGroupings()

                ' AcceptChanges marks every loaded row as unchanged, so only later edits count as
                ' pending changes.
                g.calitem.AcceptChanges()

                If g.tagSearchDefault = False Then

                    ' The filter keeps the rows of every calendar chosen, which binding the grid
                    ' noted; with indexes 0 and 3 it reads "<column> IN (0, 3)".
                    g.calview.RowFilter = g.tagCalendars.Columns.Item(g.calendarindexcolumn).ColumnName & " IN (" & String.Join(", ", gdata.loadedcalendars) & ")"

                End If

                form1.DataGridView1.Columns(g.idcolumn).Visible = False
                form1.DataGridView1.Columns(g.contentcolumn).Visible = False
                form1.DataGridView1.Columns(g.calendarnamecolumn).Visible = False
                form1.DataGridView1.Columns(g.sequencecolumn).Visible = False

                form1.DataGridView1.Columns(g.calendarindexcolumn).Visible = False

                If g.tagSearchDefault = False Then

                    form1.DataGridView1.Columns(g.recurrencecolumn).Visible = False
                    form1.DataGridView1.Columns(g.attendeescolumn).Visible = False
                    form1.DataGridView1.Columns(g.notesstoredcolumn).Visible = False
                    form1.DataGridView1.Columns(g.createdcolumn).Visible = False
                    form1.DataGridView1.Columns(g.organizercolumn).Visible = False
                    form1.DataGridView1.Columns(g.updatedcolumn).Visible = False
                    form1.DataGridView1.Columns(g.hangoutlinkcolumn).Visible = False

                End If

                form1.DataGridView1.Invalidate()

                g.ClearAllRowBackupContent()

                If g.AreWeGroup Then

                    Button1.Enabled = False
                    Button2.Enabled = True
                    HideUnselectedCheckBox.Enabled = True

                Else

                    Button1.Enabled = True
                    Button2.Enabled = False
                    HideUnselectedCheckBox.Enabled = False

                End If

                Button3.Visible = True
                Button3.Enabled = True
                Button4.Visible = False

                CheckBox1.Enabled = True
                CheckBox2.Enabled = True

                DateTimePicker1.Enabled = True
                DateTimePicker2.Enabled = True
                ListBox1.Enabled = True
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True

                Me.Hide()

                form1.Show()

            End If

        Catch ex As Exception

            ' Any exception while binding or styling leaves the window open with its inputs
            ' restored, as in the failure branch.
            If g.AreWeGroup Then

                Button1.Enabled = False
                Button2.Enabled = True

                HideUnselectedCheckBox.Enabled = True

            Else

                Button1.Enabled = True
                Button2.Enabled = False

                HideUnselectedCheckBox.Enabled = False

            End If

            Button3.Visible = True
            Button3.Enabled = True
            Button4.Visible = False

            CheckBox1.Enabled = True
            CheckBox2.Enabled = True

            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
            ListBox1.Enabled = True

            RadioButton1.Enabled = True
            RadioButton2.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' With the supporter flag set, checking CheckBox2 only warns, and only when CheckBox1 is also
    ''' on. Without the flag the box is unchecked at once, which runs this handler again with
    ''' nothing to do.
    ''' </summary>
    Private Sub StartNoInvChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        If CheckBox2.Checked Then

            If g.AtLeastOneSupporter Then

                If CheckBox1.Checked Then

                    MsgBox("Overall option StartWithoutInvite selected - Display of all calendars will not allow user to directly access individual calendars.")

                End If

            Else

                MsgBox("Explicit setting is now to hide all calendars that are not selected.  Should be set to 'Select Date / Date Range' to avoid misallocation of offline storage data.")
                CheckBox2.Checked = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Without the supporter flag, the choice goes back to RadioButton1, whose handler re-enables
    ''' the date pickers.
    ''' </summary>
    Private Sub AllYears(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        If RadioButton2.Checked Then

            If Not g.AtLeastOneSupporter Then
                MsgBox("Selecting All Items is not supported without gmail enabled.")
                RadioButton2.Checked = False
                RadioButton1.Checked = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps the end date strictly after the start date. Example: with the start 10 days ahead and
    ''' the end set to 10 days, the end becomes 11. The assignment raises this event again, but the
    ''' condition is then false.
    ''' </summary>
    Private Sub endtimechanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged

        If DateTimePicker2.Value <= DateTimePicker1.Value Then

            DateTimePicker2.Value = DateTimePicker1.Value.AddDays(1)

        End If

    End Sub

    ''' <summary>
    ''' The same rule from the other side: a start date on or after the end is moved to one day
    ''' before the end.
    ''' </summary>
    Private Sub starttimechanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

        If DateTimePicker1.Value >= DateTimePicker2.Value Then

            DateTimePicker1.Value = DateTimePicker2.Value.AddDays(-1)

        End If

    End Sub

    ''' <summary>
    ''' No is the default answer. Yes asks both workers to cancel. BackgroundWorker2 stops before
    ''' its next calendar, BackgroundWorker1 then reports a cancelled run, and GroupRunCompleted
    ''' closes the window.
    ''' </summary>
    Private Sub CancelButtonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim message, caption As String
        Dim buttons As MsgBoxStyle
        Dim result As MsgBoxResult

        message = "Cancel button event retrieval?"
        buttons = MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2
        caption = "End Retrieval request"
        result = MsgBox(message, buttons, caption)

        If result = MsgBoxResult.Yes Then


            Try
                ' CancelAsync relies on WorkerSupportsCancellation being set in the designer.
                BackgroundWorker1.CancelAsync()
                BackgroundWorker2.CancelAsync()

            Catch ex As Exception
                MsgBox("Error encountered state")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the title list from groupCalendarNames, filtered or not, preselects the first
    ''' entry, and saves the choice as a setting.
    ''' </summary>
    Private Sub NoInvitesClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideUnselectedCheckBox.CheckedChanged

        ListBox1.Items.Clear()

        listonlyselected = HideUnselectedCheckBox.Checked


        If listonlyselected Then

            Dim x As Integer = 0

            For x = 0 To g.groupCalendarNames.Count - 1

                If g.groupCalendarNames.Item(x).selected = True Then

                    ListBox1.Items.Add(g.groupCalendarNames.Item(x).Title.ToString)

                End If

            Next

            If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0

        Else

            Dim x As Integer = 0

            For x = 0 To g.groupCalendarNames.Count - 1

                ListBox1.Items.Add(g.groupCalendarNames.Item(x).Title.ToString)

            Next

            If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0

        End If

        My.Settings.Item(g.calendarselected) = listonlyselected

    End Sub

    ''' <summary>
    ''' KeyPreview, set in startup2_Load, lets Enter reach this handler from any focused control.
    ''' Enter clicks Button2, so it starts the load only while that button is enabled.
    ''' </summary>
    Private Sub startup2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter Then

            Button2.PerformClick()

        End If

    End Sub

End Class
