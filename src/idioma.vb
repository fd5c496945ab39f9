Public Class idioma

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The chosen index, 0 for Portuguese and 1 for English, is the first line of lang.txt,
        ' ended by CR LF as its readers split it.
        IO.File.WriteAllText(Application.StartupPath & "/lang.txt", ComboBox1.SelectedIndex & vbCrLf)
        main.Show()
        Me.Close()
    End Sub
End Class
