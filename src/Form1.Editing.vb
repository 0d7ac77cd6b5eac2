' Handles the editing commands of the event grid. updatetotals makes one pass over gdata.dt and
' writes the counts into the status-bar labels. The menu handlers flip option flags and save them
' to My.Settings. WriteCSV exports the chosen grid columns to a file. The text-reset and
' find/replace commands rewrite the bound rows of dgv. Each records the scroll position and
' selection first, then edits rows, calls AcceptChanges, restores the view and finishes with
' updatetotals.
Imports System.Text
Imports System.Text.RegularExpressions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Option flags. showtooltips is toggled below, and the others each gate one header in the CSV
    ''' column list that WriteCSV builds.
    ''' </summary>
    Dim showtooltips, showcreated, showeventiteratorid, showeventidentifier, shownotendtime, showrecurrence, showlastmodified, showorganizer As Boolean
    ''' <summary>
    ''' shiftdatestonow and keepduration are flipped by their menu handlers below, and each is saved
    ''' to My.Settings under its own key.
    ''' </summary>
    Dim showrsvp, showcalendarid, showeventidinfull, showcoloreventonly, showcolor, showrsvpeventonly, shiftdatestonow, keepduration As Boolean
    ''' <summary>
    ''' Set True only while the undo-visible-text-edits handler is rewriting rows, and set back to
    ''' False when it finishes.
    ''' </summary>
    Dim resettingtext As Boolean
    ''' <summary>
    ''' Walks every row of gdata.dt once. Rows with deleted = True are only counted into
    ''' gdata.extrarow, while every other row feeds the tallies that the six status labels are built
    ''' from.
    ''' </summary>
    Public Sub updatetotals()
        Dim organizerhidden, recdeleted As Integer
        Dim hiddendeletes As Integer = 0
        recdeleted = 0
        Dim countup As Integer = 0
        Dim eventsdeleteanyway As Integer = 0
        Dim guestshidden As Integer = 0
        organizerhidden = 0
        Dim organizerchanged As Integer
        Dim datavariance As Integer = 0
        Dim pushup, guestschanged As Integer
        pushup = 0
        organizerchanged = 0
        guestschanged = 0
        ' Reset before the loop because the loop adds to it rather than assigning it.
        gdata.extrarow = 0
        For Each row As DataRow In gdata.dt.Rows
            If row("deleted") = False Then
                If row("deleted orig") = True And row("selected") = True Then hiddendeletes += 1
                If row("deleted orig") = True Then countup += 1
                If row("selected") = True Then recdeleted += 1
                If row("rowdirty") = True And row("selected") = False Then datavariance += 1
                If row("changedSchema") = "datachanged" Then pushup += 1
                ' A row counts here if any of these holds: its pushed-up text differs from the
                ' three pushdown parts joined together; its hangoutLink is unchanged while pushup
                ' rrules is set, or changed while it is clear; the same pairing of colorId with
                ' pushup colors; or either start value differs. For example, an unchanged
                ' hangoutLink with pushup rrules True is counted.
                If (row("pushup description") <> row("pushdown description") + row("pushdown location") + row("pushdown details") Or (row("hangoutLink orig") = row("hangoutLink") And row("pushup rrules")) Or (row("hangoutLink orig") <> row("hangoutLink") And Not row("pushup rrules")) Or (row("colorId orig") = row("colorId") And row("pushup colors")) Or (row("colorId orig") <> row("colorId") And Not row("pushup colors")) Or row("pushup start (original time)") <> row("pushdown start (original time)") Or row("pushup start-time") <> row("pushdown start-time")) Then eventsdeleteanyway += 1
                If row("Organizer is self- orig") = True And row("Organizer is self- hidden") = False Then organizerchanged += 1
                If row("guests can modify- orig") = True And row("guests can modify- hidden") = False Then guestschanged += 1
                If row("Organizer is self- hidden") = True Then organizerhidden += 1
                If row("guests can modify- hidden") = True Then guestshidden += 1
            Else
                gdata.extrarow = gdata.extrarow + 1
            End If
        Next
        ' Deleted rows are left out of the count, so 10 rows with 2 deleted shows "8 Events
        ' on-screen".
        ToolStripStatusLabel6.Text = ((gdata.dt.Rows.Count - gdata.extrarow).ToString) + " Events on-screen"
        ' The figure in brackets adds the dirty-but-unselected rows to the selected ones. For
        ' example, 3 selected and 2 dirty gives "3 hidden (5 updated)".
        ToolStripStatusLabel4.Text = ((recdeleted).ToString) + " hidden (" + ((datavariance + recdeleted).ToString) + " updated)"
        ' Organizer-hidden and guest-hidden rows are taken off the deletion tally. For example, 5
        ' flagged rows with 1 of each hidden gives "3 marked-for-deletion".
        ToolStripStatusLabel9.Text = (eventsdeleteanyway - organizerhidden - guestshidden) & " marked-for-deletion "
        ' Rows marked datachanged, less those already counted as data variance or as organizer or
        ' guest changes.
        ToolStripStatusLabel8.Text = ((pushup - datavariance - organizerchanged - guestschanged).ToString + " events changed")
        ToolStripStatusLabel7.Text = ((organizerhidden).ToString) + " hidden (" + ((organizerchanged + organizerhidden).ToString) + " updated)"
        ToolStripStatusLabel5.Text = ((guestshidden).ToString) + " hidden (" + ((guestschanged + guestshidden).ToString) + " updated)"
    End Sub
    ''' <summary>
    ''' Asks for confirmation with No as the default button (DefaultButton2), and only on Yes asks
    ''' BackgroundWorker1 to cancel. CancelAsync only sets CancellationPending, and it throws
    ''' InvalidOperationException when the worker does not support cancellation, which the catch
    ''' turns into a message.
    ''' </summary>
    Private Sub CancelSyncToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CancelSyncToolStripMenuItem.Click
        Dim message, title As String
        Dim style As MsgBoxStyle
        Dim result As MsgBoxResult

        ' Define message.
        message = "Are you sure you want to /save the latest changes permanently to your google calendar(s)?"
        style = MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo

        title = "MsgBox Demonstration"    ' Define title.

        ' Display message.
        result = MsgBox(message, style, title)
        If result = MsgBoxResult.Yes Then
            Try
                BackgroundWorker1.CancelAsync()
            Catch ex As Exception
                MsgBox("Error updating events online. You may need to close this program with the task manager: ")
            End Try
        End If
        dgv.Focus()
    End Sub
    ''' <summary>
    ''' Linear scan from LBound to UBound using VB string equality. An empty array has UBound below
    ''' LBound, so the loop never runs and the result is False.
    ''' </summary>
    Public Function ArrayContainsLoop(ByVal values As String(), ByVal target As String) As Boolean
        For i As Integer = LBound(values) To UBound(values)
            If values(i) = target Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Dynamic and Start work as a pair in which at least one stays checked. Unchecking the last
    ''' one re-checks it, which raises this event again, and that second pass reaches
    ''' RefreshTimeColumns. The Me.Visible test skips the refresh while the form is not shown.
    ''' </summary>
    Private Sub DynamicToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DynamicToolStripMenuItem.CheckedChanged
        If DynamicToolStripMenuItem.Checked = False And StartToolStripMenuItem.Checked = False Then
            DynamicToolStripMenuItem.Checked = True
        ElseIf Me.Visible Then
            RefreshTimeColumns()
        End If
        dgv.Focus()
    End Sub
    Private Sub StartToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.CheckedChanged
        If DynamicToolStripMenuItem.Checked = False And StartToolStripMenuItem.Checked = False Then
            StartToolStripMenuItem.Checked = True
        ElseIf Me.Visible Then
            RefreshTimeColumns()
        End If
        dgv.Focus()
    End Sub
    ''' <summary>
    ''' End and Duration follow the same at-least-one-checked rule as Dynamic and Start.
    ''' </summary>
    Private Sub EndToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndToolStripMenuItem.CheckedChanged
        If EndToolStripMenuItem.Checked = False And DurationToolStripMenuItem.Checked = False Then
            EndToolStripMenuItem.Checked = True
        ElseIf Me.Visible Then
            RefreshTimeColumns()
        End If
        dgv.Focus()
    End Sub
    Private Sub DurationToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurationToolStripMenuItem.CheckedChanged
        If EndToolStripMenuItem.Checked = False And DurationToolStripMenuItem.Checked = False Then
            DurationToolStripMenuItem.Checked = True
        ElseIf Me.Visible Then
            RefreshTimeColumns()
        End If
        dgv.Focus()
    End Sub
    Private Sub ExportCSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsCSVToolStripMenuItem.Click
        WriteCSV()
    End Sub
    ''' <summary>
    ''' Builds the whole CSV in memory before asking for a file name. A column is written only if
    ''' its header text is in the list below, and columns come out in grid order, not list order.
    ''' </summary>
    Private Sub WriteCSV()
        Dim saveDialog As New SaveFileDialog
        Dim wh1 As StringBuilder
        Dim wholething As New StringBuilder

        Dim cardinalities As New List(Of String)

        If showrsvp Then
            cardinalities.Add("id")
        End If
        cardinalities.Add("description")
        If showrecurrence Then
            cardinalities.Add("location")
        End If
        If shownotendtime Then
            cardinalities.Add("details")
        End If
        If showeventiteratorid Then
            cardinalities.Add("accept change")
        End If
        If showcreated Then
            cardinalities.Add("Organizer is self")
        End If
        If showeventidentifier Then
            cardinalities.Add("Private Copy")
        End If
        If showcoloreventonly Then
            cardinalities.Add("colorId")
        End If
        If showcalendarid Then
            cardinalities.Add("hangoutLink")
        End If
        If showcolor Then
            cardinalities.Add("createGmailMeetURL")
        End If
        If showlastmodified Then
            cardinalities.Add("Use Defaults")
        End If
        If showeventidinfull Then
            cardinalities.Add("reminders")
        End If
        If showrsvpeventonly Then
            cardinalities.Add("attendees")
        End If
        If showorganizer Then
            cardinalities.Add("recurrence")
        End If

        Dim i, ii As Integer
        Dim tempstring As String
        Try
            ' Header line: each chosen header is quoted and followed by a comma.
            For i = 0 To dgv.Columns.Count - 1
                tempstring = dgv.Columns(i).HeaderText
                If cardinalities.Contains(tempstring) Then
                    wholething.Append("""" + dgv.Columns(i).HeaderText + """,")
                End If
            Next
            ' Drops the trailing comma. If no header matched, the builder is empty and Remove
            ' throws, which the catch below reports.
            wholething.Remove(wholething.Length - 1, 1)
            wholething.AppendLine()
            wh1 = New StringBuilder
            For ii = 0 To dgv.Rows.Count - 1

                ' Clearing the length reuses one builder for every row instead of allocating a new
                ' one each time.
                wh1.Length = 0
                For i = 0 To dgv.Columns.Count - 1
                    tempstring = dgv.Columns(i).HeaderText
                    If cardinalities.Contains(tempstring) Then
                        ' Replace starts at position 1 with the default count, so every double
                        ' quote becomes an apostrophe before the value is quoted. For example, He
                        ' said "hi" is written as "He said 'hi'".
                        wh1.Append("""" + Replace(dgv.Rows(ii).Cells(i).Value.ToString, """", "'", 1) + """,")
                    End If
                Next

                ' Trims the row's trailing comma, just as was done for the header.
                wh1.Remove(wh1.Length - 1, 1)

                wholething.AppendLine(wh1.ToString)

            Next
        Catch ex As Exception
            MsgBox("Error: Possibly Cannot change column format to string while datagridview has data.")
            Exit Sub
        End Try
        Try
            saveDialog.Filter = "*.csv|*.csv"
            saveDialog.ShowDialog()
            ' A cancelled dialog leaves FileName empty, so nothing is written. Otherwise
            ' WriteAllText with append False overwrites any existing file, writing it as UTF-8.
            If Not saveDialog.FileName = String.Empty Then

                Dim description As New System.Text.UTF8Encoding()

                My.Computer.FileSystem.WriteAllText(saveDialog.FileName, wholething.ToString, False, description)
            End If
        Catch ex As Exception
            MsgBox("maybe file is opened by another program?")

        End Try

    End Sub

    ''' <summary>
    ''' Escapes a value for a DataColumn LIKE expression. Brackets, * and % are wrapped in brackets,
    ''' and an apostrophe is doubled for the string literal. For example, 50% becomes 50[%] and
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Public Shared Function EscapeLikeValue(ByVal valueWithoutWildcards As String) As String
        Dim sb As StringBuilder = New StringBuilder
        For i As Integer = 0 To valueWithoutWildcards.Length - 1
            Dim c As Char = valueWithoutWildcards(i)
            Select Case c
                Case "*", "]", "[", "%"
                    sb.Append("["c).Append(c).Append("]"c)
                Case "'"
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function


    Private Sub ShiftDatesToNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftDatesToNowToolStripMenuItem.Click
        Try
            ' Flips the setting, saves it to My.Settings and mirrors it in the menu check
            ' state.
            shiftdatestonow = Not shiftdatestonow
            My.Settings("shiftDatesToNowToolStripMenuItem") = shiftdatestonow
            If shiftdatestonow = True Then
                ShiftDatesToNowToolStripMenuItem.CheckState = CheckState.Checked
            Else
                ShiftDatesToNowToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Flips gdata.timeish, saves it under combineTimesAndDates and sets the menu check to match.
    ''' </summary>
    Private Sub EnableTimesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTimesToolStripMenuItem.Click
        Try
            gdata.timeish = Not gdata.timeish
            My.Settings("combineTimesAndDates") = gdata.timeish
            If gdata.timeish = True Then
                EnableTimesToolStripMenuItem.CheckState = CheckState.Checked
            Else
                EnableTimesToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub WriteCSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteCSVToolStripMenuItem.Click
        WriteCSV()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when gdata.timeish is set; answering No leaves keepduration
    ''' unchanged. When timeish is clear, the flag flips at once. Either way the new value is saved
    ''' under keepDuration.
    ''' </summary>
    Private Sub KeepDurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepDurationToolStripMenuItem.Click
        Try
            If gdata.timeish Then
                Dim message, title As String
                Dim style As MsgBoxStyle
                Dim result As MsgBoxResult

                message = "Times and dates are combined. Are you sure you want to change this option?"
                style = MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo
                title = "Confirm change"

                result = MsgBox(message, style, title)
                If result = MsgBoxResult.Yes Then
                    keepduration = Not keepduration
                    My.Settings("keepDuration") = keepduration
                    If keepduration = True Then
                        KeepDurationToolStripMenuItem.CheckState = CheckState.Checked
                    Else
                        KeepDurationToolStripMenuItem.CheckState = CheckState.Unchecked
                    End If
                End If
            Else
                keepduration = Not keepduration
                My.Settings("keepDuration") = keepduration
                If keepduration = True Then
                    KeepDurationToolStripMenuItem.CheckState = CheckState.Checked
                Else
                    KeepDurationToolStripMenuItem.CheckState = CheckState.Unchecked
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' After the shift, AcceptChanges commits the edits so the rows return to the Unchanged state,
    ''' and then the totals are recounted.
    ''' </summary>
    Private Sub MoveForwardDaylightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveForwardDaylightToolStripMenuItem.Click
        moveforwarddaylight()
        gdata.dt.AcceptChanges()
        updatetotals()
    End Sub

    Private Sub ResetTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoVisibleTextEditsToolStripMenuItem.Click
        ' Scroll position and selection are captured before any row changes so they can be put
        ' back afterwards.
        gview.firstdisplayedrow = dgv.FirstDisplayedScrollingRowIndex
        SaveSelectedRows()

        resettingtext = True

        Dim dgr As New List(Of DataRowView)

        ' Collects the bound DataRowViews first, so the edit loop walks a fixed list rather than
        ' dgv.Rows while the bound data changes.
        For Each row As DataGridViewRow In dgv.Rows
            dgr.Add(row.DataBoundItem)
        Next

        For Each row As DataRowView In dgr
            ' Only rows that are neither dirty nor selected are reset.
            If row("rowdirty") = False And row("selected") = False Then

                ' Both branches restore the pushdown text. When the pushed-up description differs
                ' from the joined pushdown parts, the row is still marked dirty and datachanged so
                ' that the difference is pushed.
                If row("pushup description") <> row("pushdown description") + row("pushdown location") + row("pushdown details") Then

                    row("description") = row("pushdown description")
                    row("location") = row("pushdown location")
                    row("details") = row("pushdown details")

                    row("textdirty") = True
                    row("changedSchema") = "datachanged"
                    row("rowproxy") = False

                Else
                    row("description") = row("pushdown description")
                    row("location") = row("pushdown location")
                    row("details") = row("pushdown details")

                    row("textdirty") = False
                    ' changedSchema goes back to "No" only when no other pushup flag (rrules,
                    ' colors, times or text) is set, so other pending changes stay marked.
                    If Not row("pushup rrules") And Not row("pushup colors") And Not row("pushup times") And Not row("pushup text") Then
                        row("changedSchema") = "No"
                    End If

                End If

            End If

        Next

        gdata.dt.AcceptChanges()

        ' The scroll position is restored before the selection, in the same order it was saved.
        dgv.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow

        RestoreSelectedRows()

        dgv.Refresh()

        updatetotals()

        resettingtext = False
    End Sub


    ''' <summary>
    ''' searchreplace fills the gdata find/replace fields modally, and rows are edited only when its
    ''' replace button set gdata.replacebutton.
    ''' </summary>
    Private Sub FindReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchReplaceToolStripMenuItem.Click
        gview.firstdisplayedrow = dgv.FirstDisplayedScrollingRowIndex
        SaveSelectedRows()

        searchreplace.ShowDialog()

        If gdata.replacebutton Then
            Try

                Dim bld As New StringBuilder

                ' An empty find string switches to insert mode, where removeFindTextWhere picks
                ' the start, the end or the whole value.
                Dim isatstart As Boolean = (gdata.removeFindTextString = String.Empty)

                Dim wasphraseatstart As Boolean = (gdata.removeFindTextWhere = "Start of line")
                Dim wasphraseatend As Boolean = (gdata.removeFindTextWhere = "End of line")
                Dim wasphraseanywhere As Boolean = (gdata.removeFindTextWhere = "Anywhere")

                Dim dgr As New List(Of DataRowView)

                For Each row As DataGridViewRow In dgv.Rows
                    dgr.Add(row.DataBoundItem)
                Next
                Dim reprow As String

                For Each row As DataRowView In dgr
                    ' As with the text reset, selected or dirty rows are skipped.
                    If row.Row("selected") = False And row.Row("rowdirty") = False Then

                        reprow = row.Row(gdata.removeFindTextColumn_Text).ToString

                        bld.Length = 0

                        If Not isatstart Then

                            If gdata.FindReplaceModeText = "SimpleFind" Then
                                ' SimpleFind is a case-sensitive, all-occurrence literal replace:
                                ' "a-b-a" with a replaced by x gives "x-b-x". Otherwise the find
                                ' string is an ignore-case regular expression, and the replacement
                                ' may use group references such as $1.
                                bld.Append(Replace(reprow, gdata.removeFindTextString, gdata.replaceedittext, 1, -1, CompareMethod.Binary))
                            Else
                                bld.Append(Regex.Replace(reprow, gdata.removeFindTextString, gdata.replaceedittext, RegexOptions.IgnoreCase))
                            End If

                            ' A description emptied by the replace is stored as the text "True"
                            ' instead of blank.
                            If String.CompareOrdinal(gdata.removeFindTextColumn_Text, "description") = 0 And
                                bld.Length = 0 Then
                                bld.Append("True")
                            End If

                        ElseIf wasphraseatstart Then
                            bld.Append(gdata.replaceedittext)
                            bld.Append(reprow)
                        ElseIf wasphraseatend Then
                            bld.Append(reprow)
                            bld.Append(gdata.replaceedittext)
                        ElseIf wasphraseanywhere Then
                            ' Anywhere mode discards the old value: "abc" with replacement "z"
                            ' becomes "z".
                            bld.Length = 0
                            bld.Append(gdata.replaceedittext)

                            ' The builder is empty here only when the replacement text is empty,
                            ' so an emptied description again becomes "True".
                            If String.CompareOrdinal(gdata.removeFindTextColumn_Text, "description") = 0 And
                                bld.Length = 0 Then
                                bld.Append("True")
                            End If
                        End If

                        ' Only rows whose value actually changed are written and flagged, which
                        ' keeps a no-op replace from marking rows as datachanged.
                        If String.CompareOrdinal(bld.ToString, reprow) <> 0 Then
                            row.Row(gdata.removeFindTextColumn_Text) = bld.ToString
                            row.Row("textdirty") = True
                            row.Row("rowproxy") = False
                            row.Row("changedSchema") = "datachanged"
                        End If
                    End If
                Next

                ' Committing after the loop lets the view and the totals reflect all the edits at
                ' once.
                gdata.dt.AcceptChanges()

                dgv.FirstDisplayedScrollingRowIndex = gview.firstdisplayedrow

                RestoreSelectedRows()

                dgv.Refresh()

                updatetotals()
            Catch ex As Exception
                MsgBox("error in search/replace on column you chose which is probably text(narrative) or narrativeDescription")
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Opens the advanced filter form modally; Button1 opens the same form.
    ''' </summary>
    Private Sub FilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterToolStripMenuItem.Click
        frmAdvancedFilter.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
    End Sub

    ''' <summary>
    ''' Flips the tooltip option, saves it under showToolTips, and keeps both ToolTip1.Active and
    ''' the menu check in step with the flag.
    ''' </summary>
    Private Sub ShowToolTipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolTipsToolStripMenuItem.Click

        Try
            showtooltips = Not showtooltips
            My.Settings("showToolTips") = showtooltips

            If showtooltips = True Then
                ToolTip1.Active = True
            Else
                ToolTip1.Active = False
            End If

            If showtooltips = True Then
                ShowToolTipsToolStripMenuItem.CheckState = CheckState.Checked
            Else
                ShowToolTipsToolStripMenuItem.CheckState = CheckState.Unchecked
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        frmAdvancedFilter.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reloading is left entirely to gdata.Reload.
    ''' </summary>
    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        gdata.Reload()
    End Sub
End Class
