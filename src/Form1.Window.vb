Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the grid is bound to the loaded events: the saved flags are read, the columns and
    ''' check marks follow them, and the time columns and totals are worked out.
    ''' </summary>
    Private Sub DataGridView1_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DataSourceChanged
        If DataGridView1.DataSource Is Nothing OrElse Not DataGridView1.Columns.Contains("ch") Then Return
        showtooltips = CBool(My.Settings("showToolTips"))
        shiftdatestonow = CBool(My.Settings("shiftDatesToNowToolStripMenuItem"))
        keepduration = CBool(My.Settings("keepDuration"))
        gdata.timeish = CBool(My.Settings("combineTimesAndDates"))
        hideinsync = CBool(My.Settings("HideInSync"))
        gview.showprivate = CBool(My.Settings("ShowPrivate"))
        edituse = Not DataGridView1.ReadOnly
        ' Under Mono a cell being edited writes its old text back over the row whenever the rows
        ' are committed, so a cell is edited from a keystroke or F2 rather than on entering it.
        DataGridView1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        gview.filtertext = String.Empty
        ' Every calendar chosen in the picker, also one with no event in the range; an archive's own.
        If g.AreWeGroup Then
            gdata.loadedcalendars = startup2.ListBox1.SelectedItems.Cast(Of String).Select(Function(t) g.groupCalendarNames.FindLastIndex(Function(c) c.Title = t)).ToList()
        Else
            gdata.loadedcalendars = gdata.dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(g.calendarindexcolumn))).Distinct().ToList()
        End If

        UpdateColumnVisibility()
        UpdateColumns()
        UpdateCheckMenus()
        If gview.showprivate Then 选择ToolStripMenuItem.CheckState = CheckState.Checked Else 选择ToolStripMenuItem.CheckState = CheckState.Unchecked
        If gdata.timeish Then EnableTimesToolStripMenuItem.CheckState = CheckState.Checked Else EnableTimesToolStripMenuItem.CheckState = CheckState.Unchecked

        For i As Integer = 0 To gdata.shortcolumns.GetUpperBound(0)
            DataGridView1.Columns(gdata.shortcolumns(i, 0)).HeaderText = gdata.shortcolumns(i, 1)
        Next
        For Each name As String In gdata.internalcolumns
            DataGridView1.Columns(name).Visible = False
        Next
        DataGridView1.Columns("TITLE").ReadOnly = True
        RefreshTimeColumns()
        ' Under Mono the grid works out its scrolling from column positions, hidden columns counted
        ' as shown ones, so the hidden columns are put after the shown ones, where they shift none.
        For Each column As DataGridViewColumn In DataGridView1.Columns.Cast(Of DataGridViewColumn).Where(Function(c) Not c.Visible).ToList()
            column.DisplayIndex = DataGridView1.Columns.Count - 1
        Next
        updatetotals()
    End Sub

    ''' <summary>
    ''' The picker binds and filters the grid before it shows this window; the window's own row
    ''' filter (private events, hidden rows) is applied over it then, and the grid is laid out
    ''' again at the window's size.
    ''' </summary>
    Private Sub Form1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible OrElse DataGridView1.DataSource Is Nothing OrElse DataGridView1.DataSource IsNot g.calview Then Return
        gview.ApplyRowFilter()
        DataGridView1.PerformLayout()
    End Sub

    ''' <summary>
    ''' Works out each event's start from now (dynamic) and its duration, and shows the time
    ''' columns whose items are checked.
    ''' </summary>
    Friend Sub RefreshTimeColumns()
        For Each row As DataRow In gdata.dt.Rows
            If IsDBNull(row("start")) Then Continue For
            row("dynamic") = TimeText(CDate(row("start")) - Now, True)
            If Not IsDBNull(row("end")) Then row("duration") = TimeText(CDate(row("end")) - CDate(row("start")), False)
        Next
        gdata.dt.AcceptChanges()
        DataGridView1.Columns("dynamic").Visible = DynamicToolStripMenuItem.Checked
        DataGridView1.Columns("start").Visible = StartToolStripMenuItem.Checked
        DataGridView1.Columns("end").Visible = EndToolStripMenuItem.Checked
        DataGridView1.Columns("duration").Visible = DurationToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' A span as days, hours and minutes, for example "2d 01:30"; a dynamic one reads "in ..."
    ''' or "... ago".
    ''' </summary>
    Private Function TimeText(ByVal span As TimeSpan, ByVal dynamic As Boolean) As String
        Dim text As String = If(span.Duration.Days > 0, span.Duration.Days & "d ", String.Empty) & span.Duration.ToString("hh\:mm")
        If Not dynamic Then Return text
        Return If(span < TimeSpan.Zero, text & " ago", "in " & text)
    End Function

    ''' <summary>
    ''' The data rows behind the grid rows, taken first so that edits cannot move them while they
    ''' are walked.
    ''' </summary>
    Private Function BoundRows(ByVal rows As IEnumerable) As List(Of DataRow)
        Return rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView).Row).ToList()
    End Function

    ''' <summary>
    ''' Moves the visible timed events one hour forward, as when the clocks go forward; all-day
    ''' events, hidden rows and modified rows are left as they are.
    ''' </summary>
    Private Sub moveforwarddaylight()
        For Each row As DataRow In BoundRows(DataGridView1.Rows)
            If row("selected") = False And row("rowdirty") = False And row("allday") = False And Not IsDBNull(row("start")) Then
                row("start") = CDate(row("start")).AddHours(1)
                If Not IsDBNull(row("end")) Then row("end") = CDate(row("end")).AddHours(1)
                row("pushup times") = True : row("StimeChg") = True : row("EtimeChg") = True
                row("changedSchema") = "datachanged" : row("rowproxy") = False
            End If
        Next
        RefreshTimeColumns()
    End Sub

    ''' <summary>
    ''' Keys typed into a cell or another box edit that text; only the grid's own keys work on rows.
    ''' </summary>
    Private Function KeysOnRows() As Boolean
        Return DataGridView1.ContainsFocus AndAlso Not DataGridView1.IsCurrentCellInEditMode
    End Function

    ''' <summary>
    ''' Delete: marks the selected rows deleted, as Permanently delete does; past, done and pending
    ''' rows are left alone.
    ''' </summary>
    Private Sub DeleteSelectedRows()
        If Not KeysOnRows() OrElse DataGridView1.SelectedRows.Count = 0 Then Return
        gview.firstdisplayedrow = DataGridView1.FirstDisplayedScrollingRowIndex : SaveSelectedRows()
        For Each row As DataRow In BoundRows(DataGridView1.SelectedRows)
            If row("PAST") = False And row("DONE") = False And row("PENDING") = False Then
                row("deleted") = True : row("BACKCOLOR") = "WhiteSmoke" : row("SELECT") = False
            End If
        Next
        gdata.dt.AcceptChanges()
        DataGridView1.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow : RestoreSelectedRows() : updatetotals()
    End Sub

    ''' <summary>
    ''' Shift+Delete: takes the selected rows out of the loaded events.
    ''' </summary>
    Private Sub ShiftDeleteSelectedRows()
        If Not KeysOnRows() Then Return
        Dim rows As List(Of DataRow) = BoundRows(DataGridView1.SelectedRows)
        DataGridView1.CurrentCell = Nothing
        For Each row As DataRow In rows
            row.Delete()
        Next
        gdata.dt.AcceptChanges()
        DataGridView1.ClearSelection()
        updatetotals()
    End Sub

    ''' <summary>
    ''' Edit use on: the grid's cells can be edited.
    ''' </summary>
    Private Sub EnableEditUse()
        DataGridView1.ReadOnly = False
        edituse = True
    End Sub

    ''' <summary>
    ''' Edit use off: the grid is read-only, and keys work on its rows only.
    ''' </summary>
    Private Sub DisableEditUse()
        DataGridView1.EndEdit()
        DataGridView1.ReadOnly = True
        edituse = False
    End Sub

    Private Sub ApplyColourToVisibleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyColourToVisibleToolStripMenuItem.Click
        colours.Show()
    End Sub

    ''' <summary>
    ''' Same pattern as MenuItem35_Click for showeventiteratorid and column cb.
    ''' </summary>
    Private Sub MenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Try
            showeventiteratorid = Not showeventiteratorid
            My.Settings("showeventiteratorid") = showeventiteratorid
            If showeventiteratorid Then MenuItem24.CheckState = Windows.Forms.CheckState.Checked Else MenuItem24.CheckState = Windows.Forms.CheckState.Unchecked
            DataGridView1.Columns("cb").Visible = showeventiteratorid
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for showeventidentifier and column co.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Try
            showeventidentifier = Not showeventidentifier
            My.Settings("showeventidentifier") = showeventidentifier
            If showeventidentifier Then MenuItem25.CheckState = Windows.Forms.CheckState.Checked Else MenuItem25.CheckState = Windows.Forms.CheckState.Unchecked
            DataGridView1.Columns("co").Visible = showeventidentifier
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for shownotendtime and column cq.
    ''' </summary>
    Private Sub MenuItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Try
            shownotendtime = Not shownotendtime
            My.Settings("shownotendtime") = shownotendtime
            If shownotendtime Then MenuItem26.CheckState = Windows.Forms.CheckState.Checked Else MenuItem26.CheckState = Windows.Forms.CheckState.Unchecked
            DataGridView1.Columns("cq").Visible = shownotendtime
        Catch ex As Exception
        End Try
    End Sub

End Class
