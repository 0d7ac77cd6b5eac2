''' <summary>
''' Results: the rows highlighted in the main window, in its order and with the columns it shows.
''' </summary>
Public Class frmResults
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
    Friend WithEvents Button1 As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Me.Text = "Results"
        Me.ClientSize = New Size(800, 400)
        Me.Controls.Add(DataGridView1)
        Me.Controls.Add(Button1)
        Me.AcceptButton = Button1
        Me.CancelButton = Button1
    End Sub

    Private Sub frmResults_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Return
        ' Clone copies the events table's columns, including its expression columns, but none of
        ' its rows.
        Dim results As DataTable = g.calitem.Clone()
        ' SelectedRows comes in the order the rows were selected. Sorting by Index restores the
        ' main grid's order.
        For Each row As DataGridViewRow In Form1.DataGridView1.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index)
            results.ImportRow(CType(row.DataBoundItem, DataRowView).Row)
        Next
        DataGridView1.DataSource = results
        For Each column As DataGridViewColumn In DataGridView1.Columns
            ' Each column here takes the visibility of the main grid's column with the same name.
            column.Visible = Form1.DataGridView1.Columns(column.Name).Visible
        Next
    End Sub

End Class
