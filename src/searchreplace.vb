''' <summary>
''' Collects search-and-replace choices in a dialog and passes them to the caller through shared g_
''' globals rather than a return value. Load resets the controls and clears g_DidWeImplementChanges.
''' Button1 copies every choice and sets that flag True. Button2 and Escape close without setting
''' it, so the caller can tell apply from cancel by reading the flag after the dialog closes.
''' </summary>
Public Class searchreplace
    Private Sub searchreplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
        prefixsuffixCB.SelectedIndex = 0
        searchReplaceOptionCB.SelectedIndex = 0
        TextBox1.Text = String.Empty

        TextBox2.Text = String.Empty
        g_DidWeImplementChanges = False

        ' The setting is read as an Object and converted implicitly to Boolean.
        Dim ToolTipOption As Boolean = My.Settings("showToolTips")

        If ToolTipOption = True Then
            ToolTip2.Active = True
        Else
            ToolTip2.Active = False
        End If

        ' KeyPreview lets the form's KeyDown handler see Escape before the focused control does.
        Me.KeyPreview = True
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        g_tosearchreplace = CType(ComboBox1.SelectedItem, String)
        g_searchreplacestring = TextBox1.Text
        g_replacestring = TextBox2.Text
        g_prefixsuffix = prefixsuffixCB.SelectedItem.ToString
        g_searchreplaceoptions = CType(searchReplaceOptionCB.SelectedItem, String)
        g_DidWeImplementChanges = True
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        g_tosearchreplace = CType(ComboBox1.SelectedItem, String)
        ' Cancel still records the target but blanks both strings.
        g_searchreplacestring = String.Empty
        g_replacestring = String.Empty
        Me.Close()
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Only the exact, case-sensitive text "@l" switches to prefix/suffix mode, which disables
        ' the normal option list.
        If TextBox1.Text = "@l" Then
            prefixsuffixCB.Enabled = True
            prefixsuffixCB.SelectedIndex = 0
            searchReplaceOptionCB.Enabled = False
        Else
            ' The combo is reset to its first entry before it is disabled, so a choice made in
            ' "@l" mode is not carried into g_prefixsuffix.
            prefixsuffixCB.SelectedIndex = 0
            prefixsuffixCB.Enabled = False
            searchReplaceOptionCB.Enabled = True
            searchReplaceOptionCB.SelectedIndex = 0
        End If
    End Sub

    Private Sub searchreplace_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
