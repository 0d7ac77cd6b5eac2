' Part of the stand-in for the Google Calendar client and server (stubs/): the data classes.
Namespace Google.Apis.Calendar.v3.Data

Public Class ColorDefinition
    Public Property Background As String
    Public Property Foreground As String
End Class

Public Class Colors
    Public Property Calendar As New Dictionary(Of String, ColorDefinition)
    Public Property [Event] As New Dictionary(Of String, ColorDefinition)
End Class

Public Class Calendar
    Public Property Id As String
    Public Property Summary As String
    Public Property Description As String
    Public Property TimeZone As String
End Class

Public Class CalendarListEntry
    Public Property Id As String
    Public Property Summary As String
    Public Property ColorId As String
    Public Property BackgroundColor As String
    Public Property AccessRole As String
    Public Property Selected As Boolean?
    Public Property Primary As Boolean?
End Class

Public Class CalendarList
    ''' <summary>
    ''' Every list property in these classes starts as an empty list, so a list the store leaves out
    ''' reads as empty. In the library's generated data classes such properties have no initial
    ''' value and stay null until set.
    ''' </summary>
    Public Property Items As IList(Of CalendarListEntry) = New List(Of CalendarListEntry)
End Class

Public Class EventDateTime
    Public Property [Date] As String
    Public Property DateTime As Date?
    Public Property TimeZone As String
End Class

Public Class EventAttendee
    Public Property Email As String
    Public Property DisplayName As String
    Public Property ResponseStatus As String
    Public Property Self As Boolean?
    Public Property Organizer As Boolean?
End Class

Public Class EventOrganizer
    Public Property Email As String
    Public Property DisplayName As String
    Public Property Self As Boolean?
End Class

Public Class EventReminder
    Public Property Method As String
    Public Property Minutes As Integer?
End Class

Public Class EventReminders
    Public Property UseDefault As Boolean?
    Public Property [Overrides] As IList(Of EventReminder) = New List(Of EventReminder)
End Class

Public Class [Event]
    Public Property Id As String
    Public Property Summary As String
    Public Property Description As String
    Public Property Location As String
    Public Property ColorId As String
    Public Property Status As String
    Public Property HtmlLink As String
    Public Property HangoutLink As String
    Public Property Visibility As String
    Public Property Transparency As String
    Public Property ICalUID As String
    Public Property RecurringEventId As String
    Public Property Start As EventDateTime
    Public Property [End] As EventDateTime
    Public Property Organizer As EventOrganizer
    Public Property Attendees As IList(Of EventAttendee) = New List(Of EventAttendee)
    Public Property Reminders As EventReminders
    Public Property Recurrence As IList(Of String) = New List(Of String)
    Public Property Created As Date?
    Public Property Updated As Date?
    Public Property Sequence As Integer?
    Public Property GuestsCanModify As Boolean?
    Public Property PrivateCopy As Boolean?
End Class

Public Class Events
    Public Property Items As IList(Of [Event]) = New List(Of [Event])
    Public Property Summary As String
End Class

Public Class AclRuleScope
    Public Property Type As String
    Public Property Value As String
End Class

Public Class AclRule
    Public Property Id As String
    Public Property Role As String
    Public Property Scope As AclRuleScope
End Class

Public Class Acl
    Public Property Items As IList(Of AclRule) = New List(Of AclRule)
End Class

End Namespace
