Imports Google.Apis.Calendar.v3.Data

''' <summary>
''' The main window's data: the events table under the name the main window uses, the deleted rows'
''' count for the totals, what the Search and Replace window chose (g_*), read in the main window's own
''' terms, and the events table's columns for marks, loaded copies and the short-named columns.
''' </summary>
Public Module gdata

    ' What the Search and Replace window chose. Only its Search and Replace button sets
    ' g_DidWeImplementChanges.
    Public g_DidWeImplementChanges As Boolean
    Public g_tosearchreplace As String = String.Empty
    Public g_searchreplacestring As String = String.Empty
    Public g_replacestring As String = String.Empty
    Public g_prefixsuffix As String = String.Empty
    Public g_searchreplaceoptions As String = String.Empty

    Public extrarow As Integer
    Public timeish As Boolean
    ' The calendar indexes loaded when the grid was last bound.
    Public loadedcalendars As New List(Of Integer)

    ' The fourteen columns the View menu shows and hides, with their headers.
    Public ReadOnly shortcolumns As String(,) = {{"cm", "Created"}, {"cb", "Event iterator id"}, {"co", "Event identifier"}, {"cq", "Not end time"}, {"bn", "Recurrence"}, {"bo", "Last modified"}, {"ca", "Organizer"}, {"ci", "Read status"}, {"ch", "RSVP"}, {"bl", "Calendar id"}, {"bk", "Event id in full"}, {"cg", "Colour (event only)"}, {"ce", "Colour"}, {"cj", "RSVP (event only)"}}
    ' Columns of loaded copies and internal flags, kept out of sight in the grid.
    Public ReadOnly internalcolumns As New List(Of String)

    Public ReadOnly Property dt() As DataTable
        Get
            Return g.calitem
        End Get
    End Property

    Public ReadOnly Property replacebutton() As Boolean
        Get
            Return g_DidWeImplementChanges
        End Get
    End Property

    ''' <summary>
    ''' "@l" asks for the prefix, suffix or contents choice instead of a search, which the main
    ''' window takes as an empty find text.
    ''' </summary>
    Public ReadOnly Property removeFindTextString() As String
        Get
            Return If(g_searchreplacestring = "@l", String.Empty, g_searchreplacestring)
        End Get
    End Property

    Public ReadOnly Property replaceedittext() As String
        Get
            Return g_replacestring
        End Get
    End Property

    ''' <summary>
    ''' Where the new text goes: a prefix at the start of the line, a suffix at its end, and new
    ''' contents replace the old text.
    ''' </summary>
    Public ReadOnly Property removeFindTextWhere() As String
        Get
            Select Case g_prefixsuffix
                Case "Replace Prefix" : Return "Start of line"
                Case "Replace Suffix" : Return "End of line"
                Case Else : Return "Anywhere"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The column of the chosen text area: the title is "description", the event's own
    ''' description is "details".
    ''' </summary>
    Public ReadOnly Property removeFindTextColumn_Text() As String
        Get
            Select Case g_tosearchreplace
                Case "Event Description" : Return "details"
                Case "Event Location" : Return "location"
                Case Else : Return "description"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Replacing all occurrences is the plain text search; the other choice searches with a
    ''' pattern.
    ''' </summary>
    Public ReadOnly Property FindReplaceModeText() As String
        Get
            Return If(g_searchreplaceoptions = "Replace All Occurrences", "SimpleFind", "PatternFind")
        End Get
    End Property

    ''' <summary>
    ''' Pulls the loaded calendars' events again into the same table, so the grid, its view and
    ''' its filter stay as they are.
    ''' </summary>
    Public Sub Reload()
        Try
            Form1.DataGridView1.CurrentCell = Nothing
            g.calitem.Clear()
            For Each idx As Integer In loadedcalendars
                g.DataImportListView(idx)
            Next
            g.SortGroupings()
            g.calitem.AcceptChanges()
            Form1.RefreshTimeColumns()
            Form1.updatetotals()
        Catch ex As Exception
            MsgBox("Error reloading the calendars: " & ex.Message)
        End Try
    End Sub

    Private Sub Add(ByVal table As DataTable, ByVal type As Type, ByVal value As Object, ByVal internal As Boolean, ByVal ParamArray names As String())
        For Each name As String In names
            table.Columns.Add(name, type).DefaultValue = value
            If internal AndAlso Not internalcolumns.Contains(name) Then internalcolumns.Add(name)
        Next
    End Sub

    ''' <summary>
    ''' The main window's columns. Marks and flags start False; copies are filled at load; a
    ''' name that only reads another mark is an expression on it.
    ''' </summary>
    Public Sub AddColumns(ByVal table As DataTable)
        Add(table, GetType(Boolean), False, False, "deleted", "HIDDEN", "NOTINSYNC", "SELECT", "modified?", "cq")
        Add(table, GetType(Boolean), False, True, "Organizer is self", "guests can modify", "Private Copy", "Use Defaults", "accept change", "createGmailMeetURL", "deleted orig", "rowproxy", "textdirty", "pushup rrules", "pushup colors", "pushup times", "pushup text", "Organizer is self- orig", "Organizer is self- hidden", "guests can modify- orig", "guests can modify- hidden",
            "PAST", "DONE", "PENDING", "CHKNOTINSYNC", "BOLD", "CHKHIDDEN", "LEFTOUT", "REPLACED", "highlight", "StimeChg", "EtimeChg", "nameChg", "LocationChg")
        Add(table, GetType(String), String.Empty, False, "TITLE", "coloridx", "Mod", "dynamic", "duration", "ch", "cj", "bl", "cb", "co", "ci")
        Add(table, GetType(String), String.Empty, True, "visibility", "cl", "pushup description", "pushdown description", "pushdown location", "pushdown details", "hangoutLink orig", "colorId orig", "INITITL", "origcoloridx")
        Add(table, GetType(String), "No", True, "changedSchema")
        Add(table, GetType(String), "White", True, "BACKCOLOR")
        Add(table, GetType(Date), DBNull.Value, True, "pushup start (original time)", "pushdown start (original time)", "pushup start-time", "pushdown start-time")
        ' Columns that only show with debug info on.
        Add(table, GetType(String), String.Empty, False, "cu", "bq", "by", "bm", "bj", "cc", "bx", "be", "bz", "cn", "bu", "bs", "bh", "cs", "bf", "bg", "bi", "br", "bt", "bv")
        ' The same mark under the names other windows read it by.
        table.Columns.Add("IsDeleted", GetType(Boolean), "deleted")
        table.Columns.Add("selected", GetType(Boolean), "HIDDEN")
        table.Columns.Add("rowdirty", GetType(Boolean), "[modified?]")
        table.Columns.Add("IsSkipped", GetType(Boolean), "NOTINSYNC")
        internalcolumns.AddRange({"IsDeleted", "selected", "rowdirty", "IsSkipped"})
        Dim sources As String(,) = {{"bk", "ID"}, {"ce", "color"}, {"cg", "coloridx"}, {"cm", "created"}, {"bn", "recurrence"}, {"bo", "updated"}, {"ca", "organizer"}}
        For i As Integer = 0 To sources.GetUpperBound(0)
            table.Columns.Add(sources(i, 0), table.Columns(sources(i, 1)).DataType, "[" & sources(i, 1) & "]")
        Next
    End Sub

    ''' <summary>
    ''' Fills the main window's columns of a newly read event; the copies are taken from the
    ''' loaded values.
    ''' </summary>
    Public Sub FillColumns(ByVal row As DataRow, ByVal ev As [Event], ByVal idx As Integer)
        row("Organizer is self") = ev.Organizer IsNot Nothing AndAlso ev.Organizer.Self.GetValueOrDefault
        row("guests can modify") = ev.GuestsCanModify.GetValueOrDefault
        row("Private Copy") = ev.PrivateCopy.GetValueOrDefault
        row("Use Defaults") = ev.Reminders IsNot Nothing AndAlso ev.Reminders.UseDefault.GetValueOrDefault
        row("visibility") = If(ev.Visibility, String.Empty)
        row("TITLE") = row("description")
        row("coloridx") = row("colorId")
        If ev.Attendees IsNot Nothing Then
            row("ch") = String.Join(", ", ev.Attendees.Select(Function(at) at.Email & ": " & at.ResponseStatus))
            Dim self As EventAttendee = ev.Attendees.FirstOrDefault(Function(at) at.Self.GetValueOrDefault)
            If self IsNot Nothing Then row("cj") = self.ResponseStatus
        End If
        row("bl") = g.groupCalendarNames.Item(idx).Id
        row("cb") = If(ev.RecurringEventId, String.Empty)
        row("co") = If(ev.ICalUID, String.Empty)
        row("cq") = ev.End Is Nothing OrElse Not ev.End.DateTime.HasValue
        row("ci") = If(ev.Status, String.Empty)

        For Each name As String In {"description", "location", "details"}
            row("pushdown " & name) = row(name)
        Next
        row("pushup description") = row("description") & row("location") & row("details")
        For Each name As String In {"deleted", "hangoutLink", "colorId", "Organizer is self-", "guests can modify-"}
            row(name & " orig") = row(name.TrimEnd("-"c))
        Next
        row("INITITL") = row("TITLE")
        row("origcoloridx") = row("coloridx")
        For Each name As String In {"pushup start (original time)", "pushdown start (original time)", "pushup start-time", "pushdown start-time"}
            row(name) = row("start")
        Next
    End Sub

End Module
