''' <summary>
''' One calendar of the account, as the calendar picker lists it.
''' </summary>
Public Class shelfcalendarTitles2

    Public Id As String
    Public Title As String
    Public selected As Boolean

    Public Sub New(ByVal id As String, ByVal title As String, ByVal selected As Boolean)
        Me.Id = id
        Me.Title = title
        Me.selected = selected
    End Sub

End Class
