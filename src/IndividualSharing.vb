Imports Google.Apis.Calendar.v3.Data

''' <summary>
''' Individual sharing: who the loaded calendar is shared with, and a person added with a role
''' (Share) or taken off (Remove).
''' </summary>
Public Class IndividualSharing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The list's entries are added in the same order as the rules field, so a selected index here
    ''' is also an index into that field; RemoveButton_Click depends on this, and sorting or
    ''' filtering these entries would make it delete the wrong rule.
    ''' </summary>
    Friend WithEvents RulesListBox As New ListBox With {.Location = New Point(12, 12), .Size = New Size(420, 95)}
    Friend WhoLabel As New Label With {.Text = "Share with (email):", .Location = New Point(12, 114), .AutoSize = True}
    ''' <summary>
    ''' This box stays hidden in the base form and only offers "user", so every share made here is
    ''' to a person. It sits at the same spot as WhoTextBox until SpecialSharing shows it and moves
    ''' the text box aside.
    ''' </summary>
    Friend WithEvents ScopeComboBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(12, 134), .Size = New Size(80, 21), .Visible = False}
    Friend WithEvents WhoTextBox As New TextBox With {.Location = New Point(12, 134), .Size = New Size(290, 20)}
    Friend WithEvents RoleComboBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(312, 134), .Size = New Size(120, 21)}
    Friend WithEvents ShareButton As New Button With {.Text = "Share", .Location = New Point(130, 166), .Size = New Size(90, 23)}
    Friend WithEvents RemoveButton As New Button With {.Text = "Remove", .Location = New Point(236, 166), .Size = New Size(90, 23)}
    Friend WithEvents CloseButton As New Button With {.Text = "Close", .Location = New Point(342, 166), .Size = New Size(90, 23)}
    ''' <summary>
    ''' Holds the rules shown in RulesListBox, and each ShowRules call replaces it.
    ''' </summary>
    Private rules As IList(Of AclRule) = New List(Of AclRule)

    Public Sub New()
        Text = "Individual sharing"
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        ClientSize = New Size(444, 200)
        ScopeComboBox.Items.Add("user")
        ScopeComboBox.SelectedIndex = 0
        RoleComboBox.Items.AddRange(New Object() {"freeBusyReader", "reader", "writer", "owner"})
        ' Index 1 makes "reader" the default role.
        RoleComboBox.SelectedIndex = 1
        Controls.AddRange(New Control() {RulesListBox, WhoLabel, ScopeComboBox, WhoTextBox, RoleComboBox, ShareButton, RemoveButton, CloseButton})
        CancelButton = CloseButton
    End Sub

    Private ReadOnly Property CalendarId() As String
        Get
            ' The calendar is looked up from g.calidx on each use, so every call acts on whichever
            ' calendar is current at that moment.
            Return g.groupCalendarNames.Item(g.calidx).Id
        End Get
    End Property

    Private Sub ShowRules()
        rules = g.calTasks.Acl.List(CalendarId).Fetch().Items
        RulesListBox.Items.Clear()
        For Each rule As AclRule In rules
            ' Each entry is the rule's Id, then three spaces, then its role.
            RulesListBox.Items.Add(rule.Id & "   " & rule.Role)
        Next
    End Sub

    Private Sub IndividualSharing_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form hides, and the sharing should only be read when
        ' it is shown.
        If Not Visible Then Return
        Try
            ' Keeping only the text before the first "-" drops the title added on an earlier
            ' showing, so "Individual sharing - Work" becomes "Individual sharing - Home" rather
            ' than growing each time.
            Text = Text.Split("-"c)(0).Trim() & " - " & g.groupCalendarNames.Item(g.calidx).Title
            ShowRules()
        Catch ex As Exception
            MsgBox("Error reading the calendar's sharing: " & ex.Message)
        End Try
    End Sub

    Private Sub ShareButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShareButton.Click
        Dim scope As New AclRuleScope With {.Type = ScopeComboBox.Text, .Value = WhoTextBox.Text.Trim()}
        ' A "default" scope means everyone, so any typed text is discarded. Every other scope
        ' needs a value, and blank or all-space input stops here.
        If scope.Type = "default" Then
            scope.Value = Nothing
        ElseIf scope.Value = String.Empty Then
            MsgBox("Please enter who to share the calendar with.")
            Return
        End If
        Try
            ' The text box is cleared only after the insert succeeds, so a failed entry stays
            ' there to be corrected.
            g.calTasks.Acl.Insert(New AclRule With {.Role = RoleComboBox.Text, .Scope = scope}, CalendarId).Fetch()
            WhoTextBox.Text = String.Empty
            ShowRules()
        Catch ex As Exception
            MsgBox("Error sharing the calendar: " & ex.Message)
        End Try
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        If RulesListBox.SelectedIndex < 0 Then Return
        Try
            ' The rule is taken from the list that the last ShowRules call loaded. Reloading
            ' afterwards brings the indexes back in step with the service.
            g.calTasks.Acl.Delete(CalendarId, rules(RulesListBox.SelectedIndex).Id).Fetch()
            ShowRules()
        Catch ex As Exception
            MsgBox("Error removing the sharing rule: " & ex.Message)
        End Try
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

End Class

''' <summary>
''' Special sharing: the loaded calendar shared with a group, a domain or everyone (default)
''' rather than one person.
''' </summary>
Public Class SpecialSharing
    Inherits IndividualSharing

    ''' <summary>
    ''' The base constructor has already run, so its "user" item is cleared before the group, domain
    ''' and default scopes are added.
    ''' </summary>
    Public Sub New()
        Text = "Special sharing"
        ScopeComboBox.Items.Clear()
        ScopeComboBox.Items.AddRange(New Object() {"group", "domain", "default"})
        ScopeComboBox.SelectedIndex = 0
        ScopeComboBox.Visible = True
        WhoLabel.Text = "Share with (a group's email, a domain, or no one for everyone):"
        ' The text box is moved from x 12 to 100 and narrowed from 290 to 202, so it still ends at
        ' 302 and leaves the role box at 312 in place.
        WhoTextBox.Location = New Point(100, 134)
        WhoTextBox.Width = 202
    End Sub

End Class
