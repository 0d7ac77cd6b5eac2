Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test helper: every test runs its window code on one UI thread, message boxes are answered and
''' recorded, and each test starts from a fresh copy of the sample store.
''' </summary>
Public Module Ui

    Private host As Form
    Private store As String
    ''' <summary>Texts of the message boxes shown, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Button texts to press on the next message boxes; "OK" or "Yes" when empty.</summary>
    Public ReadOnly Answers As New Queue(Of String)

    ''' <summary>Runs the action on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(ByVal action As Action)
        If host Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    host = New Form()
                                    Dim h As IntPtr = host.Handle
                                    Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                                    AddHandler timer.Tick, AddressOf AnswerMessageBoxes
                                    timer.Start()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ready.WaitOne()
        End If
        host.Invoke(action)
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            Dim buttons As Button() = f.GetType().GetField("buttons", flags).GetValue(f)
            If buttons Is Nothing OrElse buttons.All(Function(b) b Is Nothing) Then Continue For
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", flags).GetValue(f)))
            Dim wanted As String = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
            Dim chosen As Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso (b.Text.Replace("&", "") = wanted OrElse (wanted Is Nothing AndAlso (b.Text = "OK" OrElse b.Text.Replace("&", "") = "Yes"))))
            chosen.PerformClick()
        Next
    End Sub

    ''' <summary>Pumps messages until the condition holds; fails after the timeout.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition()
            If Now > until Then Throw New TimeoutException("condition not met in time")
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Closes every window of the program, forgets the messages and points GCAL_STORE at a fresh
    ''' copy of the sample store, its dates moved so that 2026-12-15 falls on today.
    ''' </summary>
    Public Sub Reset()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f IsNot host Then f.Dispose()
        Next
        Messages.Clear()
        Answers.Clear()
        Dim shift As Integer = (Today - New Date(2026, 12, 15)).Days
        Dim xml As String = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "sample-store.xml"))
        xml = Text.RegularExpressions.Regex.Replace(xml, "\d{4}-\d{2}-\d{2}", Function(m) Date.Parse(m.Value).AddDays(shift).ToString("yyyy-MM-dd"))
        If store IsNot Nothing Then IO.File.Delete(store)
        Dim path As String = IO.Path.GetTempFileName()
        store = path
        IO.File.WriteAllText(path, xml)
        Environment.SetEnvironmentVariable("GCAL_STORE", path)
        gcaltoolkit.g.AreWeGroup = True
        gcaltoolkit.My.MySettings.Default.Item(gcaltoolkit.g.tagsearchingsetting) = False
        gcaltoolkit.My.MySettings.Default.Item(gcaltoolkit.g.calendarselected) = False
    End Sub

    ''' <summary>Shows the Options window and presses Connect; waits for the picker.</summary>
    Public Sub Connect()
        Dim forms = gcaltoolkit.My.MyProject.Forms
        forms.form4.Show()
        forms.form4.Button1.PerformClick()
        WaitFor(Function() forms.startup2.Visible, 5)
    End Sub

    ''' <summary>
    ''' Connects from the Options window and loads the named calendars (all of them when none are
    ''' named) for today plus or minus three months, with Tag Searching on; returns the main window.
    ''' </summary>
    Public Function ConnectAndLoad(ByVal ParamArray titles As String()) As gcaltoolkit.Form1
        Dim forms = gcaltoolkit.My.MyProject.Forms
        Connect()
        Dim picker As gcaltoolkit.startup2 = forms.startup2
        picker.CheckBox1.Checked = True
        picker.ListBox1.ClearSelected()
        For i As Integer = 0 To picker.ListBox1.Items.Count - 1
            If titles.Length = 0 OrElse titles.Contains(picker.ListBox1.Items(i)) Then picker.ListBox1.SetSelected(i, True)
        Next
        picker.Button2.PerformClick()
        WaitFor(Function() forms.Form1.Visible)
        Return forms.Form1
    End Function

End Module
