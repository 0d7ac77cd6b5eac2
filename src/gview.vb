Imports Google.Apis.Calendar.v3.Data

''' <summary>
''' The main window's row filter, its Show private flag, the loaded calendar's share settings and
''' the way back to the calendar picker.
''' </summary>
Public Module gview

    ' Private events are shown (the ShowPrivate setting).
    Public showprivate As Boolean
    ' Show private asks before it changes.
    Public askshowprivate As Boolean = True
    ' The grid's first shown row, kept while rows are marked or their text edited.
    Public firstdisplayedrow As Integer
    ' Rows marked HIDDEN are shown (Show) or left out of the grid (Hide).
    Public hiddenshown As Boolean = True
    ' The filter window's condition, or empty.
    Public filtertext As String = String.Empty

    ''' <summary>
    ''' Re-applies the row filter: the calendars loaded while Tag Searching is off, private
    ''' events and the filter window's condition; under Hide, the rows marked hidden now are left
    ''' out (LEFTOUT), and a row marked later stays in the grid until the filter is applied again.
    ''' </summary>
    Public Sub ApplyRowFilter()
        Dim parts As New List(Of String)
        If g.tagSearchDefault = False Then parts.Add(g.calendarindexcolumn & " IN (" & String.Join(", ", gdata.loadedcalendars.DefaultIfEmpty(g.calidx)) & ")")
        If Not showprivate Then parts.Add("visibility <> 'private'")
        If filtertext <> String.Empty Then parts.Add(filtertext)
        If Not hiddenshown Then parts.Add("LEFTOUT = False")
        ' Under Mono a grid left with no rows keeps its old current cell and then misses the
        ' rows that come back, so the current cell is let go first. The view shows no rows while
        ' LEFTOUT is set, so the grid rebuilds its rows once.
        Form1.DataGridView1.CurrentCell = Nothing
        g.calview.RowStateFilter = DataViewRowState.None
        For Each row As DataRow In g.calitem.Rows
            row("LEFTOUT") = Not hiddenshown AndAlso row("HIDDEN")
        Next
        g.calview.RowFilter = String.Join(" AND ", parts)
        g.calview.RowStateFilter = DataViewRowState.CurrentRows
    End Sub

    ''' <summary>
    ''' Shows who the loaded calendar is shared with and makes it public
    ''' (Yes) or not public (No).
    ''' </summary>
    Public Sub SetCalendarShareSettings()
        Try
            Dim calendar As shelfcalendarTitles2 = g.groupCalendarNames.Item(g.calidx)
            Dim rules As IList(Of AclRule) = g.calTasks.Acl.List(calendar.Id).Fetch().Items
            Dim message As String = "Shared with: " & String.Join(", ", rules.Select(Function(r) r.Id & " (" & r.Role & ")")) & vbCrLf & vbCrLf & "Make """ & calendar.Title & """ public, so that anyone can see its events?"
            Select Case MsgBox(message, MsgBoxStyle.YesNoCancel, "Set calendar share settings")
                Case MsgBoxResult.Yes
                    g.calTasks.Acl.Insert(New AclRule With {.Role = "reader", .Scope = New AclRuleScope With {.Type = "default"}}, calendar.Id).Fetch()
                Case MsgBoxResult.No
                    If rules.Any(Function(r) r.Id = "default") Then g.calTasks.Acl.Delete(calendar.Id, "default").Fetch()
            End Select
        Catch ex As Exception
            MsgBox("Error changing the calendar's share settings: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Show: rows marked hidden are shown again.
    ''' </summary>
    Public Sub ShowHidden()
        hiddenshown = True
        ApplyRowFilter()
    End Sub

    ''' <summary>
    ''' Hide: rows marked hidden are left out.
    ''' </summary>
    Public Sub HideHidden()
        hiddenshown = False
        ApplyRowFilter()
    End Sub

    ''' <summary>
    ''' Back to the calendar picker.
    ''' </summary>
    Public Sub ShowCalendarPicker()
        Form1.Hide()
        startup2.Show()
    End Sub

End Module
