Public Class MainTests
    Inherits EditorTest

    <Theory>
    <InlineData(0, "Salvar", "Abrir Pasta", "Adicionar Pasta", "Extensões")>
    <InlineData(1, "Save", "Open Folder", "Add Folder to the list", "Extensions")>
    Public Sub ToolbarSpeaksTheLanguageInLangTxt(language As Integer, save As String, open As String, add As String, extensions As String)
        File.WriteAllText(LangFile, language & vbCrLf)
        Dim main = Forms.main
        main.Show()
        Assert.Equal({save, open, add, extensions}, {main.ToolStripButton1.Text, main.ToolStripButton3.Text, main.ToolStripButton2.Text, main.ToolStripButton4.Text})
    End Sub

    <Fact>
    Public Sub ResizingFitsTheEditorAndTheTree()
        Dim main = Forms.main
        main.Show()
        main.Size = New Size(1000, 700)
        Assert.Equal(New Size(802, 640), main.RichTextBox1.Size)
        Assert.Equal(New Size(176, 640), main.TreeView1.Size)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowEndsTheProgram()
        ' The program runs as it starts, through My.Application, on a thread of its own; a timer
        ' closes the main window once it is shown. Run returns when the program ends.
        Dim run As New Threading.Thread(
            Sub()
                Dim quit As New Timer With {.Interval = 100}
                AddHandler quit.Tick, Sub() If Forms.main.Visible Then Forms.main.Close()
                quit.Start()
                Global.BrosEditGeneralEditor.My.MyProject.Application.Run({})
            End Sub)
        run.Start()
        Assert.True(run.Join(30000))
    End Sub
End Class
