''' <summary>
''' The event picker: lists the grid's events; the one picked is selected and scrolled to in the
''' grid.
''' </summary>
Public Class EventPicker
    Inherits System.Windows.Forms.Form

    Friend WithEvents EventsListBox As New ListBox With {.Location = New Point(12, 12), .Size = New Size(420, 212)}
    Friend WithEvents PickButton As New Button With {.Text = "Pick", .Location = New Point(236, 232), .Size = New Size(90, 23)}
    Friend WithEvents CloseButton As New Button With {.Text = "Close", .Location = New Point(342, 232), .Size = New Size(90, 23)}

    Public Sub New()
        Text = "Event picker"
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        ClientSize = New Size(444, 266)
        Controls.AddRange(New Control() {EventsListBox, PickButton, CloseButton})
        AcceptButton = PickButton
        CancelButton = CloseButton
    End Sub

    ''' <summary>
    ''' Refills the list each time the picker is shown, one item per grid row in grid order, so a
    ''' list index is also a grid row index. Hiding the picker raises this event too, and the early
    ''' return keeps the list unchanged then.
    ''' </summary>
    Private Sub EventPicker_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Return
        EventsListBox.Items.Clear()
        For Each row As DataGridViewRow In Form1.DataGridView1.Rows
            Dim rv As DataRowView = row.DataBoundItem
            ' The start value uses the general short date and time format. A null start leaves
            ' only the description and the three spaces.
            EventsListBox.Items.Add(rv("description") & "   " & If(IsDBNull(rv("start")), String.Empty, CDate(rv("start")).ToString("g")))
        Next
        ' Selecting the first item lets Enter pick it through AcceptButton at once.
        If EventsListBox.Items.Count > 0 Then EventsListBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Double-click runs this too. The list index is used as a grid row index, so the grid's rows
    ''' must keep the order they had when the list was filled.
    ''' </summary>
    Private Sub PickButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PickButton.Click, EventsListBox.DoubleClick
        Dim index As Integer = EventsListBox.SelectedIndex
        If index < 0 Then Return
        Form1.DataGridView1.ClearSelection()
        Form1.DataGridView1.Rows(index).Selected = True
        ' Scrolls so the picked row becomes the top visible row.
        Form1.DataGridView1.FirstDisplayedScrollingRowIndex = index
        Close()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

End Class
