Imports gcaltoolkit

''' <summary>
''' Start, connect, the calendar picker and loading events into the main window.
''' </summary>
Public Class StartupTests

    ' My.Forms is kept per thread: read it on the UI thread, inside Ui.Run.
    Private ReadOnly Property forms As gcaltoolkit.My.MyProject.MyForms
        Get
            ' My.Forms hands out a new default instance once the old one is disposed, so reading
            ' through this property after a Close gets the new window.
            Return gcaltoolkit.My.MyProject.Forms
        End Get
    End Property

    Public Sub New()
        ' Runs before every test, since xUnit creates a new instance per test.
        Ui.Run(AddressOf Ui.Reset)
    End Sub

    <Fact>
    Public Sub Connect_FillsPickerWithTheStoresCalendars()
        Ui.Run(Sub()
                   Ui.Connect()
                   Assert.Empty(Ui.Messages)
                   Assert.True(forms.startup2.Visible)
                   Assert.False(forms.form4.Visible)
                   Assert.Equal({"Alice", "Team Planning", "UK Holidays"}, forms.startup2.ListBox1.Items.Cast(Of String).ToArray())
                   Assert.EndsWith("Alice", forms.startup2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Load_ShowsExactlyTheChosenCalendarsEventsInsideTheRange_AndWritesTheirArchives()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.ConnectAndLoad("Alice", "Team Planning")
                   Dim ids = main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(g.idcolumn).Value)).OrderBy(Function(s) s).ToArray()
                   ' Eight rows from two calendars, matching the archive counts checked below: 5
                   ' for Alice plus 3 for Team Planning.
                   Assert.Equal({"ev-dentist", "ev-leave", "ev-party", "ev-review", "ev-standup", "tp-freeze", "tp-kickoff", "tp-planning"}, ids)
                   Assert.False(forms.startup2.Visible)
                   Assert.False(main.DataGridView1.Columns(g.idcolumn).Visible)
                   For Each title As String In {"Alice", "Team Planning"}
                       Dim archive As DataTable = g.DataImportListView(title)
                       Assert.Equal(If(title = "Alice", 5, 3), archive.Rows.Count)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Load_WithTagSearchingOff_ShowsEveryChosenCalendar()
        Ui.Run(Sub()
                   Ui.Connect()
                   ' Only index 1 is selected here, yet the grid ends with the same 8 rows as the
                   ' two-calendar load above.
                   forms.startup2.ListBox1.SetSelected(1, True)
                   forms.startup2.Button2.PerformClick()
                   Ui.WaitFor(Function() forms.Form1.Visible)
                   Assert.Equal(8, forms.Form1.DataGridView1.Rows.Count)
                   ' With tag searching off, the attendees column stays hidden.
                   Assert.False(forms.Form1.DataGridView1.Columns(g.attendeescolumn).Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Archives_ListedWhenGroupIsOff_AndViewOpensTheChosenOne()
        Ui.Run(Sub()
                   Ui.ConnectAndLoad("Team Planning")
                   forms.Form1.Hide()
                   forms.form4.Show()
                   ' With Group unchecked, Button1 on the options window fills the picker with
                   ' archives rather than live calendars.
                   forms.form4.CheckBox1.Checked = False
                   forms.form4.Button1.PerformClick()
                   Assert.Equal("Team Planning", forms.startup2.ListBox1.Items(0))
                   ' OnKeyDown is protected, so reflection calls it to feed the picker an Enter
                   ' key as if it were typed.
                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(forms.startup2, {New KeyEventArgs(Keys.Enter)})
                   Assert.True(forms.startup2.ListBox1.Enabled AndAlso forms.startup2.Button1.Enabled)
                   forms.startup2.Button1.PerformClick()
                   Assert.True(forms.Form1.Visible)
                   ' Viewing the archive shows the 3 Team Planning rows written by the load at the
                   ' top of this test.
                   Assert.Equal(3, forms.Form1.DataGridView1.Rows.Count)
                   Assert.Equal("Team Planning", CStr(forms.Form1.DataGridView1.Rows(0).Cells(g.calendarnamecolumn).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelOperation_AsksAndYesStopsTheLoadAndClosesThePicker()
        Ui.Run(Sub()
                   Dim xml As New Text.StringBuilder("<store><colors/><calendar id=""big"" summary=""Big"" primary=""true"" selected=""true"">")
                   ' Twenty thousand events in the first calendar keep the loader busy long enough
                   ' to cancel it before it reaches the small calendar.
                   For i As Integer = 1 To 20000
                       xml.AppendFormat("<event id=""e{0}"" summary=""Event {0}"" startDateTime=""{1:yyyy-MM-dd}T09:00:00""/>", i, Today)
                   Next
                   xml.AppendFormat("</calendar><calendar id=""small"" summary=""Small"" selected=""true""><event id=""s1"" summary=""Small"" startDateTime=""{0:yyyy-MM-dd}T09:00:00""/>", Today)
                   ' The generated store replaces the file named by the GCAL_STORE variable before
                   ' connecting.
                   IO.File.WriteAllText(Environment.GetEnvironmentVariable("GCAL_STORE"), xml.Append("</calendar></store>").ToString())
                   Ui.Connect()
                   Dim options As form4 = forms.form4
                   Dim picker As startup2 = forms.startup2
                   picker.CheckBox1.Checked = True
                   picker.ListBox1.SetSelected(1, True)
                   picker.Button2.PerformClick()
                   Assert.True(picker.Button4.Visible)
                   ' The queued "Yes" answers the cancel confirmation, which is the first of the
                   ' two messages asserted below.
                   Ui.Answers.Enqueue("Yes")
                   picker.Button4.PerformClick()
                   ' Closing the Options window ends the program: the loader has stopped by then.
                   Ui.WaitFor(Function() options.IsDisposed, 60)
                   Assert.False(picker.BackgroundWorker2.IsBusy)
                   Assert.Equal({"Cancel button event retrieval?", "Operation cancelled by user."}, Ui.Messages.ToArray())
                   ' s1 belongs to the calendar after the big one, so its absence shows the load
                   ' stopped early.
                   Assert.Empty(g.calitem.Select(g.idcolumn & " = 's1'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PickerRules_SettingsComeBack_RefusalsAndMessages()
        Ui.Run(Sub()
                   Ui.Connect()
                   Dim picker As startup2 = forms.startup2
                   picker.CheckBox1.Checked = True
                   picker.HideUnselectedCheckBox.Checked = True
                   ' Hiding unselected calendars drops UK Holidays from the list.
                   Assert.Equal({"Alice", "Team Planning"}, picker.ListBox1.Items.Cast(Of String).ToArray())
                   ' Saving and reloading the settings, then closing and reconnecting, gives a
                   ' fresh picker that must restore both boxes and the shorter list.
                   gcaltoolkit.My.MySettings.Default.Save()
                   gcaltoolkit.My.MySettings.Default.Reload()
                   picker.Close()
                   Ui.Connect()
                   picker = forms.startup2
                   Assert.True(picker.CheckBox1.Checked)
                   Assert.True(picker.HideUnselectedCheckBox.Checked)
                   Assert.Equal({"Alice", "Team Planning"}, picker.ListBox1.Items.Cast(Of String).ToArray())
                   Assert.True(CBool(gcaltoolkit.My.MySettings.Default(g.calendarselected)))

                   ' Both choices are refused: the radio button springs back, the checkbox
                   ' unchecks, and each raises one of the two messages, in this order.
                   picker.RadioButton2.Checked = True
                   Assert.True(picker.RadioButton1.Checked)
                   picker.CheckBox2.Checked = True
                   Assert.False(picker.CheckBox2.Checked)
                   Assert.Equal({"Selecting All Items is not supported without gmail enabled.", "Explicit setting is now to hide all calendars that are not selected.  Should be set to 'Select Date / Date Range' to avoid misallocation of offline storage data."}, Ui.Messages.ToArray())

                   ' An end date equal to the start is moved one day later.
                   picker.DateTimePicker2.Value = picker.DateTimePicker1.Value
                   Assert.Equal(picker.DateTimePicker1.Value.AddDays(1), picker.DateTimePicker2.Value)

                   picker.ListBox1.ClearSelected()
                   ' Starting a load with nothing selected only shows a message.
                   picker.Button2.PerformClick()
                   Assert.Equal("Please Select a Calendar from the Listbox - Include Unselected is on the Group Window", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewOptions_GoesBackAndForth_AndClosingThePickerClosesTheOptions()
        Ui.Run(Sub()
                   Ui.Connect()
                   forms.startup2.Button3.PerformClick()
                   Assert.True(forms.form4.Visible)
                   Assert.False(forms.startup2.Visible)
                   forms.form4.Button1.PerformClick()
                   Assert.True(forms.startup2.Visible)
                   ' The options window is captured before Close because afterwards forms.form4
                   ' would hand out a new instance.
                   Dim options As form4 = forms.form4
                   forms.startup2.Close()
                   Assert.True(options.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub MakeSafeFileName_ReplacesCharactersNoFileNameCanHold()
        ' The characters '/', '\', ':' and '*' become '_', while '.' and '@' are kept.
        Assert.Equal("a_b_c_d_e.f@g", g.MakeSafeFileName("a/b\c:d*e.f@g"))
    End Sub

End Class
