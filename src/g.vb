Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data

''' <summary>
''' The connection to the calendar service, the account's calendars, and the one events table
''' (calitem, shown through calview) that every window works on.
''' </summary>
Public Module g

    ' Setting names.
    Public Const tagsearchingsetting As String = "TagSearching"
    Public Const clearaftercompletionsetting As String = "ClearAfterCompletion"
    ' Both the setting "list only selected calendars" and the column "the event's calendar is selected".
    Public Const calendarselected As String = "CalendarSelected"

    ' Column names of the events table.
    Public Const idcolumn As String = "ID"
    Public Const sequencecolumn As String = "Sequence"
    Public Const contentcolumn As String = "Content"
    Public Const organizercolumn As String = "organizer"
    Public Const calendarindexcolumn As String = "calendarindex"
    Public Const attendeescolumn As String = "attendees"
    Public Const notesstoredcolumn As String = "Notes Stored"
    Public Const recurrencecolumn As String = "recurrence"
    Public Const createdcolumn As String = "created"
    Public Const calendarnamecolumn As String = "Calendar Name"
    Public Const updatedcolumn As String = "updated"
    Public Const hangoutlinkcolumn As String = "hangoutLink"

    Public calTasks As CalendarService
    Public colors As Colors
    Public caltitle As String = String.Empty
    Public calfeedid As String = String.Empty
    Public groupCalendarNames As New List(Of shelfcalendarTitles2)

    Public calitem As DataTable = GetGroupData()
    Public calview As DataView = calitem.DefaultView
    Public tagCalendars As DataTable

    Public cal As String
    Public calidx As Integer
    Public caltotal As Integer

    Public AreWeGroup As Boolean = True
    Public AtLeastOneSupporter As Boolean
    Public StartWithoutInvitesCheckbox As Boolean
    Public ClearAfterCompletionCheckbox As Boolean
    Public StartBackDateCheckbox As Boolean = True
    Public hidenoninvites As Boolean
    Public datetimerangeselector1 As Date
    Public datetimerangeselector2 As Date

    ''' <summary>
    ''' The "Tag Searching" box's value.
    ''' </summary>
    Public ReadOnly Property tagSearchDefault() As Boolean
        Get
            Return StartWithoutInvitesCheckbox
        End Get
    End Property

    ''' <summary>
    ''' Opens the calendar service and reads the account's calendars, colour palettes and primary
    ''' calendar. The primary calendar's archive folder is created here.
    ''' </summary>
    Public Sub Connect()
        calTasks = New CalendarService()
        groupCalendarNames.Clear()
        For Each entry As CalendarListEntry In calTasks.CalendarList.List().Fetch().Items
            groupCalendarNames.Add(New shelfcalendarTitles2(entry.Id, entry.Summary, entry.Selected.GetValueOrDefault))
        Next
        colors = calTasks.Colors.Get().Fetch()
        Dim primary As Google.Apis.Calendar.v3.Data.Calendar = calTasks.Calendars.Get("@Primary").Fetch()
        caltitle = primary.Summary
        calfeedid = primary.Id
        calidx = 0
        My.Computer.FileSystem.CreateDirectory(ArchiveFolder())
    End Sub

    Private Function ArchiveFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Google Calendar Toolkit\" & MakeSafeFileName(calfeedid)
    End Function

    Private Sub AddColumn(ByVal table As DataTable, ByVal name As String, ByVal type As Type, ByVal defaultvalue As Object)
        table.Columns.Add(name, type).DefaultValue = defaultvalue
    End Sub

    ''' <summary>
    ''' A new, empty events table with every column the windows read.
    ''' </summary>
    Public Function GetGroupData() As DataTable
        Dim table As New DataTable("calitem")
        For Each name As String In New String() {idcolumn, "description", "location", "details", "colorId", "color", calendarnamecolumn, organizercolumn, attendeescolumn, recurrencecolumn, hangoutlinkcolumn}
            AddColumn(table, name, GetType(String), String.Empty)
        Next
        AddColumn(table, "start", GetType(Date), DBNull.Value)
        AddColumn(table, "end", GetType(Date), DBNull.Value)
        AddColumn(table, "allday", GetType(Boolean), False)
        AddColumn(table, createdcolumn, GetType(Date), DBNull.Value)
        AddColumn(table, updatedcolumn, GetType(Date), DBNull.Value)
        AddColumn(table, sequencecolumn, GetType(Integer), 0)
        AddColumn(table, calendarindexcolumn, GetType(Integer), -1)
        AddColumn(table, calendarselected, GetType(Boolean), False)
        gdata.AddColumns(table)
        AddReminderColumns(table)
        timesheet.AddTimeSheetColumns(table)
        gtask.AddTaskColumns(table)
        table.Columns.Add(contentcolumn, GetType(String), "details")
        table.Columns.Add(notesstoredcolumn, GetType(Boolean), "Len(details) > 0")
        Return table
    End Function

    ''' <summary>
    ''' The account's calendars, one row each, keyed by the same index column as the events.
    ''' </summary>
    Public Function GettagData() As DataTable
        Dim table As New DataTable("tagCalendars")
        table.Columns.Add(calendarindexcolumn, GetType(Integer))
        table.Columns.Add(calendarnamecolumn, GetType(String))
        table.Columns.Add(calendarselected, GetType(Boolean))
        For x As Integer = 0 To groupCalendarNames.Count - 1
            table.Rows.Add(x, groupCalendarNames.Item(x).Title, groupCalendarNames.Item(x).selected)
        Next
        Return table
    End Function

    ''' <summary>
    ''' Pulls the events of calendar idx into calitem (or the table given), only those starting inside the chosen dates
    ''' unless All Years is chosen, and writes them as that calendar's archive.
    ''' </summary>
    Public Sub DataImportListView(ByVal idx As Integer, Optional ByVal table As DataTable = Nothing)
        If table Is Nothing Then table = calitem
        Dim calendar As shelfcalendarTitles2 = groupCalendarNames.Item(idx)
        Dim request = calTasks.Events.List(calendar.Id)
        If StartBackDateCheckbox Then
            request.TimeMin = datetimerangeselector1.Date
            request.TimeMax = datetimerangeselector2.Date.AddDays(1)
        End If
        Dim archive As DataTable = table.Clone()
        For Each ev As [Event] In request.Fetch().Items
            Dim row As DataRow = table.NewRow()
            FillRow(row, ev, idx)
            table.Rows.Add(row)
            archive.ImportRow(row)
        Next
        archive.WriteXml(ArchiveFolder() & "\" & MakeSafeFileName(calendar.Title) & ".xml", XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Reads back the archive stored under the file-safe calendar title.
    ''' </summary>
    Public Function DataImportListView(ByVal safetitle As String) As DataTable
        Dim table As New DataTable()
        table.ReadXml(ArchiveFolder() & "\" & safetitle & ".xml")
        Return table
    End Function

    Private Function EventTime(ByVal value As EventDateTime) As Object
        If value Is Nothing Then Return DBNull.Value
        If value.DateTime.HasValue Then Return value.DateTime.Value
        If Not String.IsNullOrEmpty(value.Date) Then Return Date.Parse(value.Date, Globalization.CultureInfo.InvariantCulture)
        Return DBNull.Value
    End Function

    Private Sub FillRow(ByVal row As DataRow, ByVal ev As [Event], ByVal idx As Integer)
        row(idcolumn) = ev.Id
        row("description") = If(ev.Summary, String.Empty)
        row("location") = If(ev.Location, String.Empty)
        row("details") = If(ev.Description, String.Empty)
        row("start") = EventTime(ev.Start)
        row("end") = EventTime(ev.End)
        row("allday") = ev.Start IsNot Nothing AndAlso Not ev.Start.DateTime.HasValue
        row("colorId") = If(ev.ColorId, String.Empty)
        If Not String.IsNullOrEmpty(ev.ColorId) AndAlso colors.Event.ContainsKey(ev.ColorId) Then row("color") = colors.Event(ev.ColorId).Background
        row(calendarnamecolumn) = groupCalendarNames.Item(idx).Title
        row(calendarindexcolumn) = idx
        row(calendarselected) = groupCalendarNames.Item(idx).selected
        row(sequencecolumn) = ev.Sequence.GetValueOrDefault
        If ev.Organizer IsNot Nothing Then row(organizercolumn) = ev.Organizer.Email
        If ev.Attendees IsNot Nothing Then row(attendeescolumn) = String.Join(", ", ev.Attendees.Select(Function(at) at.Email))
        If ev.Recurrence IsNot Nothing Then row(recurrencecolumn) = String.Join(vbLf, ev.Recurrence)
        row(hangoutlinkcolumn) = If(ev.HangoutLink, String.Empty)
        If ev.Created.HasValue Then row(createdcolumn) = ev.Created.Value
        If ev.Updated.HasValue Then row(updatedcolumn) = ev.Updated.Value
        gdata.FillColumns(row, ev, idx)
        FillReminders(row, ev, idx)
        gtask.FillTaskRow(row)
    End Sub

    ''' <summary>
    ''' Groups the view by calendar, each calendar's events in start order.
    ''' </summary>
    Public Sub SortGroupings()
        calview.Sort = calendarindexcolumn & ", start"
    End Sub

    ''' <summary>
    ''' Drops every row's original-version backup, so the loaded values are the baseline that
    ''' later edits are compared with.
    ''' </summary>
    Public Sub ClearAllRowBackupContent()
        calitem.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Replaces every character that a Windows or Unix file name cannot hold with "_".
    ''' </summary>
    Public Function MakeSafeFileName(ByVal name As String) As String
        For Each c As Char In IO.Path.GetInvalidFileNameChars().Concat("\/:*?""<>|")
            name = name.Replace(c, "_"c)
        Next
        Return name
    End Function

End Module
