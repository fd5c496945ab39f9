''' <summary>
''' Shows the language picker when lang.txt is missing from the startup folder, otherwise opens the
''' main form.
''' </summary>
Public Class com

    Private Sub com_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Dir(Application.StartupPath & "\lang.txt") = "" Then
            idioma.Show()
        Else : main.Show()
        End If
    End Sub
End Class
