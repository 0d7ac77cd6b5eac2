Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data

Namespace Main

    ''' <summary>
    ''' Names of the settings that the Read only, Not read only and Reminder menus save.
    ''' </summary>
    Public Module GSettings
        Public Const readonlysetting As String = "readonlysetting"
        Public Const notreadonlysetting As String = "notreadonlysetting"
        Public Const remindersetting As String = "remindersetting"
    End Module

End Namespace

''' <summary>
''' The reminder columns of the events table (DisplayTable), filled when an event is loaded.
''' </summary>
Public Module GridHelper

    ' Marks of the user: the reminder menus leave a row alone while either is set.
    Public Const sel As String = "sel"
    Public Const noreminders As String = "noreminders"
    ' Ticked by the apply default reminder menus, cleared by the delete reminders menus.
    Public Const reminders As String = "set reminders"
    ' What is to be done with the row's reminders: "useDefault" (nothing) or "to be processed".
    Public Const remindersunset As String = "remindersunset"
    ' Change flags, and unchanged, which a change clears.
    Public Const override As String = "override"
    Public Const [default] As String = "default"
    Public Const hours As String = "hours"
    Public Const minutes As String = "minutes"
    Public Const noremindersoverride As String = "noremindersoverride"
    Public Const unchanged As String = "unchanged"
    ' The event's reminder overrides, popup and email.
    Public Const overridepopup As String = "overridepopup"
    Public Const overrideemail As String = "overrideemail"
    Public Const popupminutes As String = "popupminutes"
    Public Const emailminutes As String = "emailminutes"
    ' Use-default, and the first override's time before the event in hours and minutes: as
    ' loaded, as the user edits it, and as it is to be written.
    Public Const originaldefault As String = "originaldefault"
    Public Const editeddefault As String = "editeddefault"
    Public Const finaldefault As String = "finaldefault"
    Public Const originalhours As String = "originalhours"
    Public Const editedhours As String = "editedhours"
    Public Const finalhours As String = "finalhours"
    Public Const originalminutes As String = "originalminutes"
    Public Const editedminutes As String = "editedminutes"
    Public Const finalminutes As String = "finalminutes"
    ' The colour id the user edits (usecalendarcolour when the event has none), the one to be
    ' written, and the background colour that one gives.
    Public Const overridecolour As String = "overridecolour"
    Public Const finaloverride As String = "finaloverride"
    Public Const finalcolor As String = "finalcolor"
    Public Const usecalendarcolour As String = "calendar"
    Public Const calendarindex As String = g.calendarindexcolumn
    ' The columns the Read only, Not read only and Reminder menus show.
    Public Const readonlycolumn As String = "read only"
    Public Const notreadonlycolumn As String = "not read only"
    Public Const remindercolumn As String = "reminders"

    Public prev_row As Integer

    ''' <summary>
    ''' The events table.
    ''' </summary>
    Public ReadOnly Property DisplayTable() As DataTable
        Get
            Return g.calitem
        End Get
    End Property

    Public Sub AddReminderColumns(ByVal table As DataTable)
        For Each name As String In New String() {sel, noreminders, reminders, override, [default], hours, minutes, noremindersoverride, overridepopup, overrideemail, originaldefault, editeddefault, finaldefault, readonlycolumn}
            table.Columns.Add(name, GetType(Boolean)).DefaultValue = False
        Next
        table.Columns.Add(unchanged, GetType(Boolean)).DefaultValue = True
        For Each name As String In New String() {originalhours, editedhours, finalhours, originalminutes, editedminutes, finalminutes}
            table.Columns.Add(name, GetType(Integer)).DefaultValue = 0
        Next
        For Each name As String In New String() {popupminutes, emailminutes, overridecolour, finaloverride, finalcolor, remindercolumn}
            table.Columns.Add(name, GetType(String)).DefaultValue = String.Empty
        Next
        table.Columns.Add(remindersunset, GetType(String)).DefaultValue = "useDefault"
        table.Columns.Add(notreadonlycolumn, GetType(Boolean), "NOT [" & readonlycolumn & "]")
        gdata.internalcolumns.AddRange({originaldefault, originalhours, originalminutes, unchanged})
    End Sub

    ''' <summary>
    ''' Fills the reminder columns from the event's reminders, its colour and its calendar. An
    ''' event without reminders uses its calendar's default ones.
    ''' </summary>
    Public Sub FillReminders(ByVal row As DataRow, ByVal ev As [Event], ByVal idx As Integer)
        Dim eventreminders As New List(Of EventReminder)
        If ev.Reminders IsNot Nothing AndAlso ev.Reminders.Overrides IsNot Nothing Then eventreminders.AddRange(ev.Reminders.Overrides)
        Dim usedefault As Boolean = ev.Reminders Is Nothing OrElse ev.Reminders.UseDefault.GetValueOrDefault
        Dim popups As String() = eventreminders.Where(Function(r) r.Method = "popup").Select(Function(r) CStr(r.Minutes)).ToArray()
        Dim emails As String() = eventreminders.Where(Function(r) r.Method = "email").Select(Function(r) CStr(r.Minutes)).ToArray()
        row(overridepopup) = popups.Length > 0
        row(overrideemail) = emails.Length > 0
        row(popupminutes) = String.Join(", ", popups)
        row(emailminutes) = String.Join(", ", emails)
        Dim before As Integer = If(eventreminders.Count > 0, eventreminders(0).Minutes.GetValueOrDefault, 0)
        For Each name As String In New String() {originaldefault, editeddefault, finaldefault}
            row(name) = usedefault
        Next
        For Each name As String In New String() {originalhours, editedhours, finalhours}
            row(name) = before \ 60
        Next
        For Each name As String In New String() {originalminutes, editedminutes, finalminutes}
            row(name) = before Mod 60
        Next
        row(remindercolumn) = If(usedefault, "default", String.Join(", ", eventreminders.Select(Function(r) r.Method & " " & r.Minutes)))

        Dim colour As String = If(String.IsNullOrEmpty(ev.ColorId), usecalendarcolour, ev.ColorId)
        row(overridecolour) = colour
        row(finaloverride) = colour
        row(finalcolor) = If(colour = usecalendarcolour, EventColors.Calendar(CalendarItems(idx).Id).Background, row("color"))
        row(readonlycolumn) = ReadOnlyCalendar(CalendarItems(idx).Id)
    End Sub

End Module

''' <summary>
''' The account's calendars and the store's colours, as the reminder menus read them.
''' </summary>
Public Module Calendar

    Private listed As CalendarService
    Private entries As IList(Of CalendarListEntry)
    Private palette As Colors

    ''' <summary>
    ''' The account's calendars, in the order of the events' calendarindex.
    ''' </summary>
    Public ReadOnly Property CalendarItems() As List(Of shelfcalendarTitles2)
        Get
            Return g.groupCalendarNames
        End Get
    End Property

    ''' <summary>
    ''' The store's event palette by colour id, and each calendar's own colour by calendar id.
    ''' </summary>
    Public ReadOnly Property EventColors() As Colors
        Get
            List()
            Return palette
        End Get
    End Property

    ''' <summary>
    ''' True when the account may only read the calendar's events.
    ''' </summary>
    Public Function ReadOnlyCalendar(ByVal id As String) As Boolean
        List()
        Dim role As String = entries.First(Function(c) c.Id = id).AccessRole
        Return role = "reader" OrElse role = "freeBusyReader"
    End Function

    ' The calendar list is read once for each connection.
    Private Sub List()
        If listed Is g.calTasks Then Return
        entries = g.calTasks.CalendarList.List().Fetch().Items
        palette = New Colors With {.Event = g.colors.Event}
        For Each entry As CalendarListEntry In entries
            palette.Calendar(entry.Id) = New ColorDefinition With {.Background = If(entry.BackgroundColor, String.Empty)}
        Next
        listed = g.calTasks
    End Sub

End Module
