' Lets the user pick one of the event colours from g.colors.Event and apply it to the selected
' rows, or to every row, of Form1's grid. On load the combo box is filled with each colour's
' background hex string, and every selection paints the box in that colour. Both apply buttons
' follow the same order: save the scroll position and selection, rewrite the colour columns of the
' bound DataRowViews, commit g.calitem, then restore the view and refresh the totals.
Imports Google.Apis.Calendar.v3
Public Class colours

    Private Sub colours_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        'dirty hack: there's no "disconnected" mode
        If My.Computer.Network.IsAvailable Then
            Try
                ' Any failure while reading or listing the colours is swallowed by the empty
                ' Catch. This includes setting SelectedIndex 0 on an empty list, and it leaves the
                ' box uncoloured.
                Dim _cal As Dictionary(Of String, Google.Apis.Calendar.v3.Data.ColorDefinition) = g.colors.Event
                For Each item As KeyValuePair(Of String, Google.Apis.Calendar.v3.Data.ColorDefinition) In _cal
                    ' Combo index i stands for colour key i + 1. For example, index 0 is stored as
                    ' coloridx "1" and looked up with Item(1).
                    ComboBox1.Items.Add(item.Value.Background)
                Next
                ComboBox1.SelectedIndex = 0
                Dim selcolor As Color
                selcolor = ColorTranslator.FromHtml(ComboBox1.SelectedItem)
                ComboBox1.BackColor = selcolor
            Catch
            End Try
        End If
        ' Lets Escape reach colours_KeyDown even while the combo box or a button has focus.
        Me.KeyPreview = True
    End Sub
    Private Sub ComboBox1_selhex(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim thiscolor As Color
        ' SelectedItem is a hex colour string, which FromHtml turns into a Color.
        thiscolor = ColorTranslator.FromHtml(ComboBox1.SelectedItem)
        ComboBox1.BackColor = thiscolor
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The scroll row and the selection are saved before any edit so they can be put back after
        ' AcceptChanges and Refresh.
        visscrolly = Form1.DataGridView1.FirstDisplayedScrollingRowIndex
        Form1.SaveSelectedRows()
        Dim newcolor = ComboBox1.SelectedIndex
        ' With no colour chosen (an empty list, or typed text) there is no colour id to apply.
        If newcolor < 0 Then Exit Sub

        ' The bound rows are copied into a list first, so the edit loop works on a fixed set even
        ' if the edits change the grid.
        Dim _highlightlist As New List(Of DataRowView)
        For Each row As DataGridViewRow In Form1.DataGridView1.SelectedRows
            _highlightlist.Add(row.DataBoundItem)
        Next
        For Each _tagged As DataRowView In _highlightlist
            ' Rows that are deleted, skipped or already marked modified are left alone, so this
            ' never overwrites an earlier change.
            If _tagged("IsDeleted") = False AndAlso (_tagged("IsSkipped") = False And _tagged("modified?") = False) Then
                If _tagged("coloridx") <> (newcolor + 1).ToString Then
                    _tagged("coloridx") = (newcolor + 1).ToString
                    _tagged("color") = g.colors.Event.Item(newcolor + 1).Background
                    ' If the row had origcoloridx "3" and index 2 is picked, coloridx becomes "3"
                    ' again. "Mod" is then cleared only when no time, name or location change is
                    ' flagged.
                    If _tagged("origcoloridx") <> _tagged("coloridx") Then
                        _tagged("modified?") = True
                        _tagged("Mod") = "changed colour"
                        _tagged("highlight") = False
                    ElseIf Not _tagged("StimeChg") And Not _tagged("EtimeChg") And Not _tagged("nameChg") And Not _tagged("LocationChg") Then
                        _tagged("Mod") = ""
                    End If
                End If
            End If

        Next
        ' Commits the edits so the rows count as unchanged. The original colour survives only in
        ' the origcoloridx column.
        g.calitem.AcceptChanges()
        ' And apply them again...
        Form1.DataGridView1.FirstDisplayedScrollingRowIndex = visscrolly
        Form1.RestoreSelectedRows()
        Form1.DataGridView1.Refresh()
        ' Totals are recomputed because the modified flags may have changed.
        Form1.updatetotals()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        visscrolly = Form1.DataGridView1.FirstDisplayedScrollingRowIndex
        Form1.SaveSelectedRows()
        Dim newcolor = ComboBox1.SelectedIndex
        If newcolor < 0 Then Exit Sub
        Dim _highlightlist As New List(Of DataRowView)
        ' Same steps as Button1_Click, but over every grid row instead of only the selected ones.
        For Each row As DataGridViewRow In Form1.DataGridView1.Rows
            _highlightlist.Add(row.DataBoundItem)
        Next
        For Each _tagged As DataRowView In _highlightlist
            If _tagged("IsDeleted") = False AndAlso (_tagged("IsSkipped") = False And _tagged("modified?") = False) Then
                If _tagged("coloridx") <> (newcolor + 1).ToString Then
                    _tagged("coloridx") = (newcolor + 1).ToString
                    _tagged("color") = g.colors.Event.Item(newcolor + 1).Background
                    If _tagged("origcoloridx") <> _tagged("coloridx") Then
                        _tagged("modified?") = True
                        _tagged("Mod") = "changed colour"
                        _tagged("highlight") = False
                    ElseIf Not _tagged("StimeChg") And Not _tagged("EtimeChg") And Not _tagged("nameChg") And Not _tagged("LocationChg") Then
                        _tagged("Mod") = ""
                    End If
                End If
            End If

        Next
        g.calitem.AcceptChanges()
        ' And apply them again...
        Form1.DataGridView1.FirstDisplayedScrollingRowIndex = visscrolly
        Form1.RestoreSelectedRows()
        Form1.DataGridView1.Refresh()
        Form1.updatetotals()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closes without applying anything; earlier applies are already committed.
        Me.Close()
    End Sub


    Private Sub colours_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub
End Class
