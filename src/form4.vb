''' <summary>
''' The Options window: whether the picker works on a group of calendars or on the stored
''' archives of one, and the connection that fills the picker.
''' </summary>
Public Class form4

    Private Sub form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = g.AreWeGroup
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        g.AreWeGroup = CheckBox1.Checked
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            g.Connect()
        Catch ex As Exception
            MsgBox("Could not connect to the calendar service: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Me.Hide()
        startup2.Show()
    End Sub

End Class
