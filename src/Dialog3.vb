Public Class Dialog3

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' ブックマークに追加ToolStripMenuItem_Click reads the name from Form1.strBMAddName.
        Form1.strBMAddName = TextBox1.Text
    End Sub

End Class
