' Part of the stand-in for the Google Calendar client and server (stubs/): the service, its resources and requests.
Namespace Google.Apis.Calendar.v3

Public Class CalendarService
    Public Const StoreVariable As String = "GCAL_STORE"
    Public ReadOnly Property StorePath As String
    Public ReadOnly Property Calendars As CalendarsResource
    Public ReadOnly Property CalendarList As CalendarListResource
    Public ReadOnly Property Events As EventsResource
    Public ReadOnly Property Colors As ColorsResource
    Public ReadOnly Property Acl As AclResource

    ''' <summary>
    ''' Unlike the library's service, which sends each request to the Calendar web service, this
    ''' constructor needs GCAL_STORE to name an existing XML file and throws
    ''' InvalidOperationException otherwise; every resource then reads and rewrites that one file.
    ''' </summary>
    Public Sub New()
        Dim path = Environment.GetEnvironmentVariable(StoreVariable)
        If String.IsNullOrEmpty(path) Then Throw New InvalidOperationException(StoreVariable & " is not set: it must give the path of the calendar store XML file.")
        If Not IO.File.Exists(path) Then Throw New InvalidOperationException(StoreVariable & " names a store file that does not exist: " & path)
        StorePath = path
        Calendars = New CalendarsResource With {.Path = path}
        CalendarList = New CalendarListResource With {.Path = path}
        Events = New EventsResource With {.Path = path}
        Colors = New ColorsResource With {.Path = path}
        Acl = New AclResource With {.Path = path}
    End Sub
End Class

' A request does its work against the store when Fetch is called.
Public Class Request(Of T)
    Private ReadOnly Work As Func(Of T)
    Friend Sub New(work As Func(Of T))
        Me.Work = work
    End Sub
    Public Function Fetch() As T
        Return Work()
    End Function
End Class

Public MustInherit Class Resource
    Friend Path As String

    Friend Function Read(Of T)(work As Func(Of XDocument, T)) As Request(Of T)
        Return New Request(Of T)(Function() work(XDocument.Load(Path)))
    End Function

    ' Loads the store, lets edit change it and saves it whole.
    Friend Function Write(Of T)(edit As Func(Of XDocument, T)) As Request(Of T)
        Return New Request(Of T)(
            Function()
                Dim doc = XDocument.Load(Path)
                Dim result = edit(doc)
                doc.Save(Path)
                Return result
            End Function)
    End Function
End Class

Public Class CalendarsResource : Inherits Resource
    Public Function [Get](calendarId As String) As Request(Of Data.Calendar)
        Return Read(Function(doc) Fill(New Data.Calendar, FindCalendar(doc, calendarId)))
    End Function
End Class

Public Class CalendarListResource : Inherits Resource
    ' BackgroundColor is the calendar's backgroundColor attribute, else that of its colorId in the palette.
    Public Function List() As Request(Of Data.CalendarList)
        Return Read(
            Function(doc)
                Dim colors = Palette(doc, "calendar"), result As New Data.CalendarList
                For Each c In doc.Root.Elements("calendar")
                    Dim entry = Fill(New Data.CalendarListEntry, c)
                    If entry.BackgroundColor Is Nothing AndAlso colors.ContainsKey(If(entry.ColorId, "")) Then entry.BackgroundColor = colors(entry.ColorId).Background
                    result.Items.Add(entry)
                Next
                Return result
            End Function)
    End Function
End Class

Public Class EventsResource : Inherits Resource
    Public Function List(calendarId As String) As ListRequest
        Return New ListRequest With {.Path = Path, .CalendarId = calendarId}
    End Function

    Public Function [Get](calendarId As String, eventId As String) As Request(Of Data.Event)
        Return Read(Function(doc) ToEvent(FindChild(FindCalendar(doc, calendarId), "event", eventId)))
    End Function

    ' Replaces the stored event with body, keeping eventId and stamping Updated with the current time.
    Public Function Update(body As Data.Event, calendarId As String, eventId As String) As Request(Of Data.Event)
        Return Write(
            Function(doc)
                Dim x = ToXml(body)
                Put(x, "id", eventId) : Put(x, "updated", Date.Now)
                FindChild(FindCalendar(doc, calendarId), "event", eventId).ReplaceWith(x)
                Return ToEvent(x)
            End Function)
    End Function

    Public Function Delete(calendarId As String, eventId As String) As Request(Of String)
        Return Write(Function(doc) Remove(FindChild(FindCalendar(doc, calendarId), "event", eventId)))
    End Function

    ' Events whose start is >= TimeMin and < TimeMax (each bound only when set), sorted by start.
    Public Class ListRequest
        Friend Path, CalendarId As String
        Public Property TimeMin As Date?
        Public Property TimeMax As Date?

        ''' <summary>
        ''' Here both bounds are compared with the event's start, and results always come sorted by
        ''' start. In the Calendar API, timeMin bounds an event's end time, so an event that began
        ''' before TimeMin but ends after it is listed there and left out here.
        ''' </summary>
        Public Function Fetch() As Data.Events
            Dim c = FindCalendar(XDocument.Load(Path), CalendarId)
            Dim items = c.Elements("event").Select(AddressOf ToEvent).
                Where(Function(e) (TimeMin Is Nothing OrElse StartOf(e) >= TimeMin) AndAlso (TimeMax Is Nothing OrElse StartOf(e) < TimeMax)).
                OrderBy(AddressOf StartOf).ToList()
            Return New Data.Events With {.Items = items, .Summary = Attr(c, "summary")}
        End Function
    End Class
End Class

Public Class ColorsResource : Inherits Resource
    Public Function [Get]() As Request(Of Data.Colors)
        Return Read(Function(doc) New Data.Colors With {.Calendar = Palette(doc, "calendar"), .Event = Palette(doc, "event")})
    End Function
End Class

Public Class AclResource : Inherits Resource
    Public Function List(calendarId As String) As Request(Of Data.Acl)
        Return Read(Function(doc) New Data.Acl With {.Items = FindCalendar(doc, calendarId).Elements("acl").Select(AddressOf ToRule).ToList()})
    End Function

    ' The rule's Id is "type:value", or "default" for the public scope; a rule with that Id is replaced.
    Public Function Insert(body As Data.AclRule, calendarId As String) As Request(Of Data.AclRule)
        Return Write(
            Function(doc)
                If body Is Nothing OrElse body.Scope Is Nothing OrElse String.IsNullOrEmpty(body.Scope.Type) Then Throw New ArgumentException("An ACL rule needs a Scope with a Type.")
                Dim c = FindCalendar(doc, calendarId)
                Dim type = body.Scope.Type
                Dim id = If(type = "default", type, type & ":" & body.Scope.Value)
                Dim x = RuleXml(New Data.AclRule With {.Id = id, .Role = body.Role, .Scope = body.Scope})
                Dim same = c.Elements("acl").FirstOrDefault(Function(a) Attr(a, "id") = id)
                If same IsNot Nothing Then same.ReplaceWith(x) Else c.AddFirst(x)
                Return ToRule(x)
            End Function)
    End Function

    Public Function Delete(calendarId As String, ruleId As String) As Request(Of String)
        Return Write(Function(doc) Remove(FindChild(FindCalendar(doc, calendarId), "acl", ruleId)))
    End Function
End Class

End Namespace
