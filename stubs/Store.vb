' Part of the stand-in for the Google Calendar client and server (stubs/): the XML store file.
Imports System.Globalization
Imports System.Reflection

Namespace Google.Apis.Calendar.v3

' Reads and writes the elements of the store. A plain property (String, Boolean?, Integer?, Date?)
' is the attribute of the same name in camelCase; a missing attribute reads as Nothing.
Friend Module Store
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ' "primary" or "@primary" (any case) is the calendar marked primary="true".
    Function FindCalendar(doc As XDocument, id As String) As XElement
        If String.Equals(If(id, "").TrimStart("@"c), "primary", StringComparison.OrdinalIgnoreCase) Then
            Dim primary = doc.Root.Elements("calendar").FirstOrDefault(Function(c) Attr(c, "primary") = "true")
            If primary IsNot Nothing Then Return primary
        End If
        Return FindChild(doc.Root, "calendar", id)
    End Function

    Function FindChild(parent As XElement, name As String, id As String) As XElement
        Dim x = parent.Elements(name).FirstOrDefault(Function(e) Attr(e, "id") = id)
        If x Is Nothing Then Throw New Exception("Not Found: " & name & " " & id)
        Return x
    End Function

    Function Remove(x As XElement) As String
        x.Remove()
        Return ""
    End Function

    Function Palette(doc As XDocument, kind As String) As Dictionary(Of String, Data.ColorDefinition)
        Return doc.Root.Elements("colors").Elements(kind).ToDictionary(Function(p) Attr(p, "id"), Function(p) Fill(New Data.ColorDefinition, p))
    End Function

    Function Attr(x As XElement, name As String) As String
        Dim a = x.Attribute(name)
        Return If(a Is Nothing, Nothing, a.Value)
    End Function

    ' A nested object's plain properties are attributes named prefix & PropertyName, e.g. startDateTime.
    Private Function Name(p As PropertyInfo, prefix As String) As String
        Return If(prefix = "", Char.ToLowerInvariant(p.Name(0)) & p.Name.Substring(1), prefix & p.Name)
    End Function

    Private Function Plain(o As Object) As IEnumerable(Of PropertyInfo)
        Dim kinds = {GetType(String), GetType(Boolean?), GetType(Integer?), GetType(Date?)}
        Return o.GetType().GetProperties().Where(Function(p) kinds.Contains(p.PropertyType))
    End Function

    Function Fill(Of T)(o As T, x As XElement, Optional prefix As String = "") As T
        For Each p In Plain(o)
            Dim s = Attr(x, Name(p, prefix))
            If p.PropertyType Is GetType(String) Then
                p.SetValue(o, s)
            ElseIf Not String.IsNullOrEmpty(s) Then
                p.SetValue(o, Convert.ChangeType(s, Nullable.GetUnderlyingType(p.PropertyType), Inv))
            End If
        Next
        Return o
    End Function

    ' The nested object o filled from x, or Nothing when x has none of its attributes.
    Function Part(Of T)(o As T, x As XElement, prefix As String) As T
        Return If(Plain(o).Any(Function(p) x.Attribute(Name(p, prefix)) IsNot Nothing), Fill(o, x, prefix), Nothing)
    End Function

    Function Dump(o As Object, x As XElement, Optional prefix As String = "") As XElement
        If o Is Nothing Then Return x
        For Each p In Plain(o)
            Put(x, Name(p, prefix), p.GetValue(o))
        Next
        Return x
    End Function

    ' Sets an attribute; Nothing writes nothing.
    Sub Put(x As XElement, name As String, value As Object)
        If value Is Nothing Then Return
        If TypeOf value Is Boolean Then value = If(CBool(value), "true", "false")
        If TypeOf value Is Date Then value = CDate(value).ToString("yyyy-MM-ddTHH:mm:ss", Inv)
        x.SetAttributeValue(name, Convert.ToString(value, Inv))
    End Sub

    ' An all-day event starts at midnight of its Date.
    Function StartOf(ev As Data.Event) As Date
        If ev.Start Is Nothing Then Return Date.MinValue
        If ev.Start.DateTime.HasValue Then Return ev.Start.DateTime.Value
        If String.IsNullOrEmpty(ev.Start.Date) Then Return Date.MinValue
        Return Date.ParseExact(ev.Start.Date, "yyyy-MM-dd", Inv)
    End Function

    ' Start, End, Organizer and Reminders are attributes prefixed start, end, organizer and reminders;
    ' attendees, reminder overrides and recurrence lines are child elements.
    Function ToEvent(x As XElement) As Data.Event
        Dim ev = Fill(New Data.Event, x)
        ev.Start = Part(New Data.EventDateTime, x, "start")
        ev.End = Part(New Data.EventDateTime, x, "end")
        ev.Organizer = Part(New Data.EventOrganizer, x, "organizer")
        ev.Reminders = Part(New Data.EventReminders, x, "reminders")
        Dim list = x.Elements("reminder").Select(Function(r) Fill(New Data.EventReminder, r)).ToList()
        If list.Any() Then ev.Reminders = If(ev.Reminders, New Data.EventReminders) : ev.Reminders.Overrides = list
        ev.Attendees = x.Elements("attendee").Select(Function(a) Fill(New Data.EventAttendee, a)).ToList()
        ev.Recurrence = x.Elements("recurrence").Select(Function(r) r.Value).ToList()
        Return ev
    End Function

    Function ToXml(ev As Data.Event) As XElement
        Dim x = Dump(ev, New XElement("event"))
        Dump(ev.Start, x, "start") : Dump(ev.End, x, "end") : Dump(ev.Organizer, x, "organizer") : Dump(ev.Reminders, x, "reminders")
        If ev.Attendees IsNot Nothing Then x.Add(ev.Attendees.Select(Function(a) Dump(a, New XElement("attendee"))))
        If ev.Reminders IsNot Nothing AndAlso ev.Reminders.Overrides IsNot Nothing Then x.Add(ev.Reminders.Overrides.Select(Function(r) Dump(r, New XElement("reminder"))))
        If ev.Recurrence IsNot Nothing Then x.Add(ev.Recurrence.Select(Function(r) New XElement("recurrence", r)))
        Return x
    End Function

    ' A rule's Scope is the attributes scopeType and scopeValue.
    Function ToRule(x As XElement) As Data.AclRule
        Dim r = Fill(New Data.AclRule, x)
        r.Scope = Part(New Data.AclRuleScope, x, "scope")
        Return r
    End Function

    Function RuleXml(r As Data.AclRule) As XElement
        Return Dump(r.Scope, Dump(r, New XElement("acl")), "scope")
    End Function
End Module

End Namespace
