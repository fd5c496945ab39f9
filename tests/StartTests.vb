''' <summary>
''' Tests the start path: the com form shows the language chooser only when lang.txt is missing, and
''' main otherwise. Choosing English writes index 1 to lang.txt, opens main with English labels and
''' disposes the chooser.
''' </summary>
Public Class StartTests
    Inherits EditorTest

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ComOpensTheLanguageChooserOnlyWithoutLangTxt(hasLang As Boolean)
        ' The base always writes lang.txt, so it is deleted here to get the missing-file case.
        If Not hasLang Then File.Delete(LangFile)
        Forms.com.Show()
        Assert.Equal(Not hasLang, Forms.idioma.Visible)
        Assert.Equal(hasLang, Forms.main.Visible)
    End Sub

    <Fact>
    Public Sub ChoosingEnglishWritesLangTxtAndOpensMainInEnglish()
        File.Delete(LangFile)
        Dim chooser = Forms.idioma
        chooser.Show()
        chooser.ComboBox1.SelectedIndex = 1
        chooser.OK_Button.PerformClick()
        Assert.Equal("1" & vbCrLf, File.ReadAllText(LangFile))
        Assert.True(Forms.main.Visible)
        Assert.Equal("Open Folder", Forms.main.ToolStripButton3.Text)
        Assert.True(chooser.IsDisposed)
    End Sub
End Class
