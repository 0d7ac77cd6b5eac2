' Lets the user choose which optional columns of DataGridView1 are shown, keeping three copies of
' each choice in step: a Boolean flag on the form, a named My.Settings entry, and the check state
' of one menu item. Each toggle handler flips one flag, saves it, and sets its menu check and grid
' column to match, while MenuItem47 and MenuItem48 set all fourteen at once and then call
' UpdateColumnVisibility to reload the flags from the settings. UpdateColumns and UpdateCheckMenus
' copy the flags onto the grid and the menus, so they only show the saved choices once the flags
' have been loaded. The file also saves and restores selected row indexes and routes the Delete,
' Backspace and Ctrl+P keys.
Imports System.Runtime.InteropServices
Imports System.Collections.Generic
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The flag behind column ci and MenuItem15. It stays False until UpdateColumnVisibility reads
    ''' the showreadstatus setting into it.
    ''' </summary>
    Dim showreadstatus As Boolean
    ''' <summary>
    ''' Holds row positions, not row objects, so a restore selects whatever rows sit at those
    ''' positions at that time.
    ''' </summary>
    Dim savedselectedrows As List(Of Integer)
    ''' <summary>
    ''' Only read in this file. While it is False, the next Ctrl+P calls EnableEditUse.
    ''' </summary>
    Dim edituse As Boolean


    ''' <summary>
    ''' Toggles the showrsvp setting and column ch together. showrsvp must already match the setting,
    ''' which UpdateColumnVisibility ensures.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem35.Click

        Try
            ' The flag flips first and is saved at once. If the menu or column lookup below
            ' throws, the caught exception still leaves the new value in showrsvp and in the setting,
            ' even though the grid did not change.
            showrsvp = Not showrsvp
            My.Settings("showrsvp") = showrsvp
            If showrsvp Then
                MenuItem35.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("ch").Visible = True
            Else
                MenuItem35.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("ch").Visible = False
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same pattern as MenuItem35, for showrsvpeventonly and column cj. The settings key is spelled
    ''' with an underscore, "showrsvp_eventonly", and must match the key UpdateColumnVisibility
    ''' reads, or a reload would bring back a different value.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem38.Click

        Try
            ' If column cj is not in the grid, Columns("cj") returns Nothing and setting Visible
            ' throws. The Catch then swallows it, after the flag, the setting and the menu check
            ' have already changed.
            showrsvpeventonly = Not showrsvpeventonly
            My.Settings("showrsvp_eventonly") = showrsvpeventonly
            If showrsvpeventonly Then
                MenuItem38.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("cj").Visible = True
            Else
                MenuItem38.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("cj").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggles showeventidinfull and column bk. This handler changes only visibility. The read-only
    ''' state and sort mode of bk come from UpdateColumns.
    ''' </summary>
    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click

        Try
            showeventidinfull = Not showeventidinfull
            My.Settings("showeventidinfull") = showeventidinfull
            If showeventidinfull Then
                MenuItem34.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("bk").Visible = True
            Else
                MenuItem34.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("bk").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggles showcolor and column ce, which UpdateColumns keeps read-only and sortable whether it
    ''' is shown or not.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem36.Click

        Try
            showcolor = Not showcolor
            My.Settings("showcolor") = showcolor
            If showcolor Then
                MenuItem36.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("ce").Visible = True
            Else
                MenuItem36.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("ce").Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles showcoloreventonly and column cg, under the settings key "showcolor_eventonly". The
    ''' key differs from the flag name, so both this line and UpdateColumnVisibility must keep using
    ''' that exact spelling.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Try
            showcoloreventonly = Not showcoloreventonly
            My.Settings("showcolor_eventonly") = showcoloreventonly
            If showcoloreventonly Then
                MenuItem37.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("cg").Visible = True
            Else
                MenuItem37.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("cg").Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles showcalendarid and column bl, which UpdateColumns makes not sortable.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem32.Click

        Try
            showcalendarid = Not showcalendarid
            My.Settings("showcalendarid") = showcalendarid
            If showcalendarid Then
                MenuItem32.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("bl").Visible = True
            Else
                MenuItem32.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("bl").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows every optional column in three passes: menu checks, then grid columns, then settings.
    ''' Unlike the single toggles it has no Try, so an exception from a column lookup stops it part
    ''' way, before the settings lines run.
    ''' </summary>
    Private Sub MenuItem47_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        MenuItem23.CheckState = Windows.Forms.CheckState.Checked
        MenuItem24.CheckState = Windows.Forms.CheckState.Checked
        MenuItem25.CheckState = Windows.Forms.CheckState.Checked
        MenuItem26.CheckState = Windows.Forms.CheckState.Checked
        MenuItem19.CheckState = Windows.Forms.CheckState.Checked
        MenuItem6.CheckState = Windows.Forms.CheckState.Checked
        MenuItem30.CheckState = Windows.Forms.CheckState.Checked
        MenuItem35.CheckState = Windows.Forms.CheckState.Checked
        MenuItem32.CheckState = Windows.Forms.CheckState.Checked
        MenuItem34.CheckState = Windows.Forms.CheckState.Checked
        MenuItem37.CheckState = Windows.Forms.CheckState.Checked
        MenuItem36.CheckState = Windows.Forms.CheckState.Checked
        MenuItem15.CheckState = Windows.Forms.CheckState.Checked
        MenuItem38.CheckState = Windows.Forms.CheckState.Checked

        ' These are the same fourteen columns that UpdateColumns ties to the fourteen flags, so
        ' after this runs the grid matches what UpdateColumns would produce from the new settings.
        DataGridView1.Columns("cm").Visible = True
        DataGridView1.Columns("cb").Visible = True
        DataGridView1.Columns("co").Visible = True
        DataGridView1.Columns("cq").Visible = True
        DataGridView1.Columns("bn").Visible = True
        DataGridView1.Columns("bo").Visible = True
        DataGridView1.Columns("ca").Visible = True
        DataGridView1.Columns("ch").Visible = True
        DataGridView1.Columns("ci").Visible = True
        DataGridView1.Columns("bl").Visible = True
        DataGridView1.Columns("bk").Visible = True
        DataGridView1.Columns("cg").Visible = True
        DataGridView1.Columns("ce").Visible = True
        DataGridView1.Columns("cj").Visible = True

        ' Each key must be spelled exactly as UpdateColumnVisibility reads it. The reload below
        ' only picks up what was written under those names.
        My.Settings("showcreated") = True
        My.Settings("showeventiteratorid") = True
        My.Settings("showeventidentifier") = True
        My.Settings("shownotendtime") = True
        My.Settings("showreadstatus") = True
        My.Settings("showrecurrence") = True
        My.Settings("showlastmodified") = True
        My.Settings("showorganizer") = True
        My.Settings("showrsvp") = True
        My.Settings("showcalendarid") = True
        My.Settings("showeventidinfull") = True
        My.Settings("showcolor_eventonly") = True
        My.Settings("showcolor") = True
        My.Settings("showrsvp_eventonly") = True

        ' Reloads the flags from the settings just written, so the fourteen flags match the
        ' checked menus. The toggle handlers flip these flags, so a stale value would make the next click
        ' do the opposite. For example, after this runs showrsvp is True, and the next click on
        ' MenuItem35 sets it to False and hides ch.
        UpdateColumnVisibility()

    End Sub

    ''' <summary>
    ''' Hides every optional column, mirroring MenuItem47 step for step. The lines in each group are
    ''' independent of one another, so their order within a group does not matter.
    ''' </summary>
    Private Sub MenuItem48_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem48.Click

        MenuItem23.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem24.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem25.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem26.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem19.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem6.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem30.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem35.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem32.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem34.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem37.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem36.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem38.CheckState = Windows.Forms.CheckState.Unchecked
        MenuItem15.CheckState = Windows.Forms.CheckState.Unchecked

        DataGridView1.Columns("cm").Visible = False
        DataGridView1.Columns("cb").Visible = False
        DataGridView1.Columns("co").Visible = False
        DataGridView1.Columns("cq").Visible = False
        DataGridView1.Columns("bn").Visible = False
        DataGridView1.Columns("bo").Visible = False
        DataGridView1.Columns("ca").Visible = False
        DataGridView1.Columns("ch").Visible = False
        DataGridView1.Columns("bl").Visible = False
        DataGridView1.Columns("bk").Visible = False
        DataGridView1.Columns("cg").Visible = False
        DataGridView1.Columns("ce").Visible = False
        DataGridView1.Columns("cj").Visible = False
        DataGridView1.Columns("ci").Visible = False

        My.Settings("showcreated") = False
        My.Settings("showeventiteratorid") = False
        My.Settings("showeventidentifier") = False
        My.Settings("shownotendtime") = False
        My.Settings("showrecurrence") = False
        My.Settings("showlastmodified") = False
        My.Settings("showorganizer") = False
        My.Settings("showrsvp") = False
        My.Settings("showcalendarid") = False
        My.Settings("showeventidinfull") = False
        My.Settings("showcolor_eventonly") = False
        My.Settings("showcolor") = False
        My.Settings("showrsvp_eventonly") = False
        My.Settings("showreadstatus") = False

        ' Reloads the flags so each is now False. For example, the next click on MenuItem30 sets
        ' showorganizer to True and shows ca, instead of flipping a stale True to False.
        UpdateColumnVisibility()

    End Sub

    ''' <summary>
    ''' Toggles showrecurrence and column bn.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem19.Click

        Try
            showrecurrence = Not showrecurrence
            My.Settings("showrecurrence") = showrecurrence
            If showrecurrence Then
                MenuItem19.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("bn").Visible = True
            Else
                MenuItem19.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("bn").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggles showlastmodified and column bo, which UpdateColumns makes sortable.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        Try
            showlastmodified = Not showlastmodified
            My.Settings("showlastmodified") = showlastmodified
            If showlastmodified Then
                MenuItem6.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("bo").Visible = True
            Else
                MenuItem6.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("bo").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggles showorganizer and column ca. UpdateColumns keeps ca read-only and not sortable.
    ''' </summary>
    Private Sub MenuItem30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem30.Click

        Try
            showorganizer = Not showorganizer
            My.Settings("showorganizer") = showorganizer
            If showorganizer Then
                MenuItem30.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("ca").Visible = True
            Else
                MenuItem30.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("ca").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggles showcreated and column cm.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem23.Click

        Try
            showcreated = Not showcreated
            My.Settings("showcreated") = showcreated
            If showcreated Then
                MenuItem23.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("cm").Visible = True
            Else
                MenuItem23.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("cm").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggles the showreadstatus field declared in this file, together with column ci.
    ''' UpdateColumns keeps ci read-only.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click

        Try
            showreadstatus = Not showreadstatus
            My.Settings("showreadstatus") = showreadstatus
            If showreadstatus Then
                MenuItem15.CheckState = Windows.Forms.CheckState.Checked
                DataGridView1.Columns("ci").Visible = True
            Else
                MenuItem15.CheckState = Windows.Forms.CheckState.Unchecked
                DataGridView1.Columns("ci").Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Records the Index of each row in SelectedRows, replacing any earlier save. A row with only
    ''' some of its cells selected is not in SelectedRows, so it is not recorded.
    ''' </summary>
    Public Sub SaveSelectedRows()
        ' savedselectedrows is declared without New, so it has to be assigned before the first
        ' save or restore.
        savedselectedrows.Clear()
        For Each r As Windows.Forms.DataGridViewRow In DataGridView1.SelectedRows
            savedselectedrows.Add(r.Index)
        Next
    End Sub

    ''' <summary>
    ''' Reselects the rows recorded by SaveSelectedRows. If the list is empty, no row is left
    ''' selected, and an index listed twice just selects the same row twice.
    ''' </summary>
    Public Sub RestoreSelectedRows()
        DataGridView1.ClearSelection()
        For Each r As Integer In savedselectedrows
            ' Each saved index must still be within the grid's row count. If rows were removed
            ' since the save, a high index makes Rows(r) throw, and the rows after it in the list
            ' are not reselected.
            DataGridView1.Rows(r).Selected = True
        Next
        ' Puts keyboard focus on the grid, so the restored selection is the one that key presses
        ' act on next.
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Only reloads the fourteen column flags from My.Settings and touches no grid column. The grid
    ''' changes only through UpdateColumns or the menu handlers. showtooltips, keepduration,
    ''' hideinsync and shiftdatestonow are not reloaded here.
    ''' </summary>
    Private Sub UpdateColumnVisibility()
        ' Every key read below must exist in the settings. The settings indexer throws on an
        ' unknown name, which stops the reload at that line.
        showcreated = CBool(My.Settings("showcreated"))
        showeventiteratorid = CBool(My.Settings("showeventiteratorid"))
        showeventidentifier = CBool(My.Settings("showeventidentifier"))
        shownotendtime = CBool(My.Settings("shownotendtime"))
        showrecurrence = CBool(My.Settings("showrecurrence"))
        showlastmodified = CBool(My.Settings("showlastmodified"))
        showorganizer = CBool(My.Settings("showorganizer"))
        showreadstatus = CBool(My.Settings("showreadstatus"))
        showrsvp = CBool(My.Settings("showrsvp"))
        showcalendarid = CBool(My.Settings("showcalendarid"))
        showeventidinfull = CBool(My.Settings("showeventidinfull"))
        showcoloreventonly = CBool(My.Settings("showcolor_eventonly"))
        showcolor = CBool(My.Settings("showcolor"))
        showrsvpeventonly = CBool(My.Settings("showrsvp_eventonly"))

    End Sub

    ''' <summary>
    ''' Applies fixed sort and read-only modes and copies each column flag onto its column's
    ''' Visible, then applies the debug-only columns. It reads the flags as they stand, so it should
    ''' follow UpdateColumnVisibility. It has no Try, so a column name missing from the grid throws
    ''' here.
    ''' </summary>
    Private Sub UpdateColumns()
        ' Columns set to Automatic sort when their header is clicked. Columns set to NotSortable
        ' ignore header clicks.
        Me.DataGridView1.Columns("bo").SortMode = DataGridViewColumnSortMode.Automatic
        Me.DataGridView1.Columns("bl").SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGridView1.Columns("cg").SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGridView1.Columns("ce").SortMode = DataGridViewColumnSortMode.Automatic
        Me.DataGridView1.Columns("cl").SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGridView1.Columns("ca").SortMode = DataGridViewColumnSortMode.NotSortable
        Me.DataGridView1.Columns("ca").ReadOnly = True

        ' Each line pairs one flag with the same column that its toggle handler shows and hides.
        Me.DataGridView1.Columns("cb").Visible = showeventiteratorid
        Me.DataGridView1.Columns("co").Visible = showeventidentifier
        Me.DataGridView1.Columns("cq").Visible = shownotendtime
        Me.DataGridView1.Columns("bn").Visible = showrecurrence
        Me.DataGridView1.Columns("cm").Visible = showcreated
        Me.DataGridView1.Columns("bo").Visible = showlastmodified
        Me.DataGridView1.Columns("ca").Visible = showorganizer
        Me.DataGridView1.Columns("ci").Visible = showreadstatus
        ' The read-only settings hold whether or not the column is visible, so showing ci, ch, ce,
        ' cj or bk never makes its cells editable.
        Me.DataGridView1.Columns("ci").ReadOnly = True
        Me.DataGridView1.Columns("ch").Visible = showrsvp
        Me.DataGridView1.Columns("ch").ReadOnly = True
        Me.DataGridView1.Columns("bl").Visible = showcalendarid
        Me.DataGridView1.Columns("cg").Visible = showcoloreventonly
        Me.DataGridView1.Columns("ce").Visible = showcolor
        Me.DataGridView1.Columns("ce").ReadOnly = True
        Me.DataGridView1.Columns("cj").Visible = showrsvpeventonly
        Me.DataGridView1.Columns("cj").ReadOnly = True
        Me.DataGridView1.Columns("bk").Visible = showeventidinfull
        Me.DataGridView1.Columns("bk").ReadOnly = True

        Me.DataGridView1.Columns("cj").SortMode = DataGridViewColumnSortMode.Automatic
        Me.DataGridView1.Columns("bk").SortMode = DataGridViewColumnSortMode.Automatic

        ' With debug info off, twenty columns are hidden. With it on, only bq, by, bm and bj are
        ' shown, and the other sixteen keep their current visibility. For example, cu stays hidden
        ' if an earlier call ran with debug info off.
        If Not Globals.ShowDebugInfo Then
            Me.DataGridView1.Columns("cu").Visible = False
            Me.DataGridView1.Columns("bq").Visible = False
            Me.DataGridView1.Columns("by").Visible = False
            Me.DataGridView1.Columns("bm").Visible = False
            Me.DataGridView1.Columns("bj").Visible = False
            Me.DataGridView1.Columns("cc").Visible = False
            Me.DataGridView1.Columns("bx").Visible = False
            Me.DataGridView1.Columns("be").Visible = False
            Me.DataGridView1.Columns("bz").Visible = False
            Me.DataGridView1.Columns("cn").Visible = False
            Me.DataGridView1.Columns("bu").Visible = False
            Me.DataGridView1.Columns("bs").Visible = False
            Me.DataGridView1.Columns("bh").Visible = False
            Me.DataGridView1.Columns("cs").Visible = False
            Me.DataGridView1.Columns("bf").Visible = False
            Me.DataGridView1.Columns("bg").Visible = False
            Me.DataGridView1.Columns("bi").Visible = False
            Me.DataGridView1.Columns("br").Visible = False
            Me.DataGridView1.Columns("bt").Visible = False
            Me.DataGridView1.Columns("bv").Visible = False

        Else
            Me.DataGridView1.Columns("bq").Visible = True
            Me.DataGridView1.Columns("by").Visible = True
            Me.DataGridView1.Columns("bm").Visible = True
            Me.DataGridView1.Columns("bj").Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Sets menu check marks from the form flags and from Globals, without changing the grid or any
    ''' setting. It reads the flags as they stand, so for the column items it should follow
    ''' UpdateColumnVisibility.
    ''' </summary>
    Private Sub UpdateCheckMenus()

        ' showtooltips drives both the tooltips and the MenuItem14 check, so the two always switch together.
        If showtooltips Then
            ToolTip1.Active = True
        Else
            ToolTip1.Active = False
        End If

        If showtooltips Then
            MenuItem14.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem14.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        ' These two checks come from Globals rather than from form fields, so they follow whatever
        ' those shared values hold when this runs.
        If Globals.AutoExportEnabled Then
            MenuItem39.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem39.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        ' MenuItem33 mirrors keepduration, a flag that UpdateColumnVisibility does not reload.
        If keepduration Then
            MenuItem33.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem33.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If Globals.FullEventSync Then
            MenuItem28.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem28.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        ' From here on, each block pairs a flag with the same menu item that its toggle handler
        ' updates.
        If showeventiteratorid Then
            MenuItem24.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem24.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showeventidentifier Then
            MenuItem25.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem25.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If shownotendtime Then
            MenuItem26.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem26.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showcalendarid Then
            MenuItem32.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem32.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showrsvp Then
            MenuItem35.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem35.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showcoloreventonly Then
            MenuItem37.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem37.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showcolor Then
            MenuItem36.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem36.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showrsvpeventonly Then
            MenuItem38.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem38.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showeventidinfull Then
            MenuItem34.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem34.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showrecurrence Then
            MenuItem19.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem19.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showcreated Then
            MenuItem23.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem23.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showlastmodified Then
            MenuItem6.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem6.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showorganizer Then
            MenuItem30.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem30.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If showreadstatus Then
            MenuItem15.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem15.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        ' hideinsync and shiftdatestonow are only read here, as the sources of the MenuItem29 and MenuItem40 checks.
        If hideinsync Then
            MenuItem29.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem29.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        If shiftdatestonow Then
            MenuItem40.CheckState = Windows.Forms.CheckState.Checked
        Else
            MenuItem40.CheckState = Windows.Forms.CheckState.Unchecked
        End If

    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        ' Delete and Backspace act the same, and only Shift picks the branch; Control is not
        ' checked. For example, Ctrl+Delete calls DeleteSelectedRows and Shift+Backspace calls
        ' ShiftDeleteSelectedRows. The Or here only joins two Booleans, so it gives the same
        ' result as OrElse.
        If Not e.Shift AndAlso (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then
            Call DeleteSelectedRows()
        ElseIf e.Shift AndAlso (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then
            Call ShiftDeleteSelectedRows()

        ElseIf e.Control AndAlso e.KeyCode = Keys.P Then
            ' Ctrl+P picks its direction from edituse alone, so edituse has to say whether edit use is on
            ' when the key arrives.
            If edituse Then
                ' Ctrl+P with Shift held also reaches this branch, because the Shift state is not
                ' checked for P. Any other key does nothing in this handler.
                Call DisableEditUse()
            Else
                Call EnableEditUse()
            End If

        End If

    End Sub

End Class
