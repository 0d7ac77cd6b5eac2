''' <summary>
''' The filter window: keeps the grid's rows whose chosen column holds the text typed; Clear shows
''' every row again.
''' </summary>
Public Class frmAdvancedFilter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The items are the grid's column objects themselves, and DisplayMember shows their headers.
    ''' FilterButton_Click therefore gets the whole column back.
    ''' </summary>
    Friend WithEvents ColumnComboBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DisplayMember = "HeaderText", .Location = New Point(12, 12), .Size = New Size(160, 21)}
    Friend WithEvents FilterTextBox As New TextBox With {.Location = New Point(184, 12), .Size = New Size(160, 20)}
    Friend WithEvents FilterButton As New Button With {.Text = "Filter", .Location = New Point(12, 44), .Size = New Size(100, 23)}
    Friend WithEvents ClearButton As New Button With {.Text = "Clear", .Location = New Point(128, 44), .Size = New Size(100, 23)}
    Friend WithEvents CloseButton As New Button With {.Text = "Close", .Location = New Point(244, 44), .Size = New Size(100, 23)}

    Public Sub New()
        Text = "Filter"
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        ClientSize = New Size(356, 80)
        Controls.AddRange(New Control() {ColumnComboBox, FilterTextBox, FilterButton, ClearButton, CloseButton})
        AcceptButton = FilterButton
        CancelButton = CloseButton
    End Sub

    ''' <summary>
    ''' The choice of columns is the grid's shown columns each time the window opens.
    ''' </summary>
    Private Sub frmAdvancedFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The list is rebuilt each time the window is shown, so columns hidden or shown since the
        ' last opening are reflected. When no column is visible, nothing is selected and Filter
        ' does nothing.
        If Not Visible Then Return
        ColumnComboBox.Items.Clear()
        For Each column As DataGridViewColumn In Form1.DataGridView1.Columns
            If column.Visible Then ColumnComboBox.Items.Add(column)
        Next
        If ColumnComboBox.Items.Count > 0 Then ColumnComboBox.SelectedIndex = 0
        FilterTextBox.Select()
    End Sub

    Private Sub FilterButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterButton.Click
        Dim column As DataGridViewColumn = ColumnComboBox.SelectedItem
        If column Is Nothing Then Return
        ' Converting to a string lets LIKE match dates, numbers and booleans too, and the
        ' surrounding % signs match the text anywhere. For example, column "location" with "Room"
        ' typed gives Convert([location], 'System.String') LIKE '%Room%'.
        gview.filtertext = "Convert([" & column.DataPropertyName & "], 'System.String') LIKE '%" & Form1.EscapeLikeValue(FilterTextBox.Text) & "%'"
        gview.ApplyRowFilter()
        Close()
    End Sub

    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        ' An empty filter text, once applied, shows every row again.
        FilterTextBox.Text = String.Empty
        gview.filtertext = String.Empty
        gview.ApplyRowFilter()
        Close()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

End Class
