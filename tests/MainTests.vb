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
        Assert.Equal(New Size(802, 640), main.TextBox1.Size)
        Assert.Equal(New Size(176, 640), main.TreeView1.Size)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowEndsTheProgram()
        ' Application.Exit ends the message loop of its thread, so this runs on a thread of its own.
        Dim failure As Exception = Nothing
        Dim run As New Threading.Thread(
            Sub()
                Try
                    Dim program = Forms.com
                    program.Show()
                    Forms.main.Close()
                    Assert.True(program.IsDisposed)
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        run.Start()
        run.Join()
        If failure IsNot Nothing Then Throw failure
    End Sub
End Class
