Public Class Form2

    Private Sub Form2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The default instance is shown again for every new cheat, so each opening starts empty.
        If Visible Then
            TextBox1.Clear()
            TextBox2.Clear()
            ComboBox1.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With Form1.Database.Roots(0).GetTable(Form1.CurrentSection).AddEntry(TextBox1.Text)
            .Value(0) = ComboBox1.Text
            .Value(1) = TextBox2.Text
        End With
        Me.Close()
    End Sub
End Class
