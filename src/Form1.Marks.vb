Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' This flag is flipped on each click of the hide-in-sync item and written to the HideInSync
    ''' setting.
    ''' </summary>
    Private hideinsync As Boolean

    Private Sub 选择ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 选择ToolStripMenuItem.Click
        Try
            ' When gview.askshowprivate is set, the toggle needs a Yes answer. DefaultButton2
            ' makes No the default, so pressing Enter cancels and nothing changes.
            If gview.askshowprivate Then
                If (MsgBox("MsgHideStuff", _
                           MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Show/Hide request") = MsgBoxResult.Yes) Then
                    gview.showprivate = Not gview.showprivate
                    If gview.showprivate Then 选择ToolStripMenuItem.CheckState = CheckState.Checked Else 选择ToolStripMenuItem.CheckState = CheckState.Unchecked
                    ' The setting is stored before the rows are settled, and updatetotals runs
                    ' last so the counts match the new state.
                    My.Settings("ShowPrivate") = gview.showprivate : gview.ApplyRowFilter() : g.calitem.AcceptChanges() : updatetotals()
                Else
                    Return
                End If
            Else
                gview.showprivate = Not gview.showprivate
                If gview.showprivate Then 选择ToolStripMenuItem.CheckState = CheckState.Checked Else 选择ToolStripMenuItem.CheckState = CheckState.Unchecked
                My.Settings("ShowPrivate") = gview.showprivate : gview.ApplyRowFilter() : g.calitem.AcceptChanges() : updatetotals()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetCalendarShareSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetCalendarShareSettingsToolStripMenuItem.Click
        gview.SetCalendarShareSettings()
    End Sub

    Private Sub IndividualSharingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndividualSharingToolStripMenuItem.Click
        IndividualSharing.ShowDialog()
    End Sub

    Private Sub ShowToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowToolStripMenuItem1.Click
        gview.ShowHidden()
    End Sub

    Private Sub HideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HideToolStripMenuItem.Click
        gview.HideHidden()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub CalendarPickerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CalendarPickerToolStripMenuItem.Click
        gview.ShowCalendarPicker()
    End Sub

    Private Sub 隐藏ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 隐藏ToolStripMenuItem1.Click
        Try
            ' Only the stored setting and the check mark change here. The grid is not refreshed
            ' and totals are not recounted.
            hideinsync = Not hideinsync
            My.Settings("HideInSync") = hideinsync
            If hideinsync Then 隐藏ToolStripMenuItem1.CheckState = CheckState.Checked Else 隐藏ToolStripMenuItem1.CheckState = CheckState.Unchecked
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every eligible row in the grid that is not marked yet is marked, not only the selected ones.
    ''' </summary>
    Private Sub 标记为不在同步ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 标记为不在同步ToolStripMenuItem1.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Collect the row views of the grid
        Dim tmpar As New Generic.List(Of DataRowView)
        ' The row views are copied into a list first so that later edits cannot disturb the loop
        ' if a row moves or drops out of the bound view.
        For Each r As DataGridViewRow In agendadata.Rows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            ' Past, done and pending rows are never touched by any of these mark handlers.
            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False And Not rv("NOTINSYNC") Then

                If Not rv("NOTINSYNC") Then
                    ' CHKNOTINSYNC is flipped, not set, so it stays equal to NOTINSYNC only if the
                    ' two were equal before. For example, False/False becomes True/True.
                    rv("CHKNOTINSYNC") = Not rv("CHKNOTINSYNC")
                    rv("NOTINSYNC") = True : rv("BACKCOLOR") = "WhiteSmoke" : rv("SELECT") = False
                Else
                    rv("CHKNOTINSYNC") = Not rv("CHKNOTINSYNC")
                    rv("NOTINSYNC") = False
                    ' The background goes back to White only when no other mark is set. A row
                    ' still bold, hidden, deleted or replaced keeps its shading.
                    If rv("BOLD") = False And Not rv("HIDDEN") And Not rv("DELETED") And _
                       Not rv("REPLACED") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        g.calitem.AcceptChanges()

        ' The scroll position and selection saved at the start are put back only after all edits
        ' are accepted, and totals are recounted last.
        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    ''' <summary>
    ''' This works on the selected rows only. A marked row is cleared; an unmarked one is left as it
    ''' is.
    ''' </summary>
    Private Sub 撤消标记为不在同步ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 撤消标记为不在同步ToolStripMenuItem1.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Collect the row views of the selected rows
        Dim tmpar As New Generic.List(Of DataRowView)
        For Each r As DataGridViewRow In agendadata.SelectedRows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False And rv("NOTINSYNC") Then

                If Not rv("NOTINSYNC") Then
                    rv("CHKNOTINSYNC") = Not rv("CHKNOTINSYNC")
                    rv("NOTINSYNC") = True : rv("BACKCOLOR") = "WhiteSmoke" : rv("SELECT") = False
                Else
                    rv("CHKNOTINSYNC") = Not rv("CHKNOTINSYNC")
                    rv("NOTINSYNC") = False
                    If rv("BOLD") = False And Not rv("HIDDEN") And Not rv("DELETED") And _
                       Not rv("REPLACED") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        g.calitem.AcceptChanges()

        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    ''' <summary>
    ''' Every eligible row in the grid that is not hidden yet is hidden, not only the selected ones.
    ''' </summary>
    Private Sub 隐藏ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 隐藏ToolStripMenuItem.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Collect the row views of the grid
        Dim tmpar As New Generic.List(Of DataRowView)
        For Each r As DataGridViewRow In agendadata.Rows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False And Not rv("HIDDEN") Then

                If Not rv("HIDDEN") Then
                    rv("CHKHIDDEN") = Not rv("CHKHIDDEN")
                    rv("HIDDEN") = True : rv("BACKCOLOR") = "WhiteSmoke" : rv("SELECT") = False
                Else
                    rv("CHKHIDDEN") = Not rv("CHKHIDDEN")
                    rv("HIDDEN") = False
                    ' The background goes back to White only when no other mark is set. Bold,
                    ' not-in-sync, deleted or replaced rows keep their shading.
                    If Not rv("BOLD") And Not rv("NOTINSYNC") And Not rv("DELETED") And _
                       Not rv("REPLACED") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        g.calitem.AcceptChanges()

        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    ''' <summary>
    ''' This works on the selected rows only. A hidden row is shown again; an unhidden one is left as
    ''' it is.
    ''' </summary>
    Private Sub 撤消隐藏ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 撤消隐藏ToolStripMenuItem.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Collect the row views of the selected rows
        Dim tmpar As New Generic.List(Of DataRowView)
        For Each r As DataGridViewRow In agendadata.SelectedRows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False And rv("HIDDEN") Then

                If Not rv("HIDDEN") Then
                    rv("CHKHIDDEN") = Not rv("CHKHIDDEN")
                    rv("HIDDEN") = True : rv("BACKCOLOR") = "WhiteSmoke" : rv("SELECT") = False
                Else
                    rv("CHKHIDDEN") = Not rv("CHKHIDDEN")
                    rv("HIDDEN") = False
                    If Not rv("BOLD") And Not rv("NOTINSYNC") And Not rv("DELETED") And _
                       Not rv("REPLACED") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        g.calitem.AcceptChanges()

        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    ''' <summary>
    ''' This works on the selected rows only. TITLE stays writable just for the length of the loop.
    ''' </summary>
    Private Sub 永久删除这些事件ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 永久删除这些事件ToolStripMenuItem.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Make the title column editable during the cycle.
        agendadata.Columns("TITLE").ReadOnly = False

        ' Collect the row views of the selected rows
        Dim tmpar As New Generic.List(Of DataRowView)
        For Each r As DataGridViewRow In agendadata.SelectedRows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False Then

                ' The title is overwritten with a fixed text. For a row whose INITITL is
                ' "Meeting", the titles now differ, so the row is marked deleted and shaded.
                rv("TITLE") = "MsgOnePendingEvent"

                ' The else branch runs only when the original title already equals the fixed text.
                If rv("TITLE") <> rv("INITITL") Then
                    rv("BACKCOLOR") = "WhiteSmoke" : rv("DELETED") = True : rv("SELECT") = False
                Else
                    rv("DELETED") = False
                    If rv("BOLD") = False And rv("NOTINSYNC") = False And _
                       Not rv("HIDDEN") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        ' Make the title column read-only again.
        agendadata.Columns("TITLE").ReadOnly = True

        g.calitem.AcceptChanges()

        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    ''' <summary>
    ''' This runs over every grid row: each title is put back from INITITL, so the row's deleted mark
    ''' is cleared.
    ''' </summary>
    Private Sub 撤消永久删除这些事件ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 撤消永久删除这些事件ToolStripMenuItem.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Make the title column editable during the cycle.
        agendadata.Columns("TITLE").ReadOnly = False

        ' Collect the row views of the grid
        Dim tmpar As New Generic.List(Of DataRowView)
        For Each r As DataGridViewRow In agendadata.Rows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False Then

                rv("TITLE") = rv("INITITL")

                If rv("TITLE") <> rv("INITITL") Then
                    rv("BACKCOLOR") = "WhiteSmoke" : rv("DELETED") = True : rv("SELECT") = False
                Else
                    rv("DELETED") = False
                    If rv("BOLD") = False And rv("NOTINSYNC") = False And _
                       Not rv("HIDDEN") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        ' Make the title column read-only again.
        agendadata.Columns("TITLE").ReadOnly = True

        g.calitem.AcceptChanges()

        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    ''' <summary>
    ''' Every eligible grid row gets the fixed title, so every one whose original title differs is
    ''' marked deleted.
    ''' </summary>
    Private Sub 永久删除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 永久删除ToolStripMenuItem.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Make the title column editable during the cycle.
        agendadata.Columns("TITLE").ReadOnly = False

        ' Collect the row views of the grid
        Dim tmpar As New Generic.List(Of DataRowView)
        For Each r As DataGridViewRow In agendadata.Rows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False Then

                rv("TITLE") = "MsgPendingEvents"

                If rv("TITLE") <> rv("INITITL") Then
                    rv("BACKCOLOR") = "WhiteSmoke" : rv("DELETED") = True : rv("SELECT") = False
                Else
                    rv("DELETED") = False
                    If rv("BOLD") = False And rv("NOTINSYNC") = False And _
                       Not rv("HIDDEN") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        ' Make the title column read-only again.
        agendadata.Columns("TITLE").ReadOnly = True

        g.calitem.AcceptChanges()

        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    ''' <summary>
    ''' This works on the selected rows only: each title is put back from INITITL, so the row's
    ''' deleted mark is cleared.
    ''' </summary>
    Private Sub 撤消永久删除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 撤消永久删除ToolStripMenuItem.Click

        ' Remember the scroll position and the selection
        gview.firstdisplayedrow = agendadata.FirstDisplayedScrollingRowIndex : SaveSelectedRows()

        ' Make the title column editable during the cycle.
        agendadata.Columns("TITLE").ReadOnly = False

        ' Collect the row views of the selected rows
        Dim tmpar As New Generic.List(Of DataRowView)
        For Each r As DataGridViewRow In agendadata.SelectedRows : tmpar.Add(r.DataBoundItem) : Next

        ' Process the grid
        For Each rv As DataRowView In tmpar

            If rv("PAST") = False And rv("DONE") = False And rv("PENDING") = False Then

                rv("TITLE") = rv("INITITL")

                If rv("TITLE") <> rv("INITITL") Then
                    rv("BACKCOLOR") = "WhiteSmoke" : rv("DELETED") = True : rv("SELECT") = False
                Else
                    rv("DELETED") = False
                    If rv("BOLD") = False And rv("NOTINSYNC") = False And _
                       Not rv("HIDDEN") Then rv("BACKCOLOR") = "White"
                End If

            End If

        Next

        ' Make the title column read-only again.
        agendadata.Columns("TITLE").ReadOnly = True

        g.calitem.AcceptChanges()

        agendadata.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : agendadata.Refresh() : updatetotals()

    End Sub

    Private Sub IndividualSharingToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndividualSharingToolStripMenuItem2.Click
        IndividualSharing.ShowDialog()
    End Sub

    Private Sub SpecialSharingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpecialSharingToolStripMenuItem.Click
        SpecialSharing.ShowDialog()
    End Sub

    Private Sub IndividualSharingToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndividualSharingToolStripMenuItem1.Click
        IndividualSharing.ShowDialog()
    End Sub

    Private Sub EventPickerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EventPickerToolStripMenuItem.Click
        EventPicker.ShowDialog()
    End Sub

End Class
