<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: puts lang.txt and extensions.txt beside the program (under dotnet test,
''' Application.StartupPath is the test host's folder), makes a folder of files in the home folder
''' for the folder browser, answers the modal dialogs that a test expects as a user would, and
''' closes the forms and removes the files afterwards.
''' </summary>
Public MustInherit Class EditorTest
    Implements IDisposable

    Protected ReadOnly LangFile As String = Path.Combine(Application.StartupPath, "lang.txt")
    Protected ReadOnly ExtensionsFile As String = Path.Combine(Application.StartupPath, "extensions.txt")
    Protected ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Protected ReadOnly Folder As String = Path.Combine(Home, "bros-edit-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly timer As New Timer With {.Interval = 100}
    Private answered As Form
    Private unexpected As Integer

    Protected Sub New()
        File.WriteAllText(ExtensionsFile, "txt" & vbCrLf & "c" & vbCrLf & "h" & vbCrLf)
        File.WriteAllText(LangFile, "1" & vbCrLf)
        Directory.CreateDirectory(Path.Combine(Folder, "sub"))
        File.WriteAllText(Path.Combine(Folder, "a.txt"), "hello")
        File.WriteAllText(Path.Combine(Folder, "b.md"), "# notes")
        File.WriteAllText(Path.Combine(Folder, "sub", "c.c"), "int x;")
        AddHandler timer.Tick, AddressOf AnswerDialog
        timer.Start()
    End Sub

    Friend ReadOnly Property Forms As Global.BrosEditGeneralEditor.My.MyProject.MyForms
        Get
            Return Global.BrosEditGeneralEditor.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Queues the answers to the dialogs that the next step opens, in order.</summary>
    Protected Sub Answer(ParamArray steps As Action(Of Form)())
        For Each [step] In steps
            answers.Enqueue([step])
        Next
    End Sub

    ''' <summary>Every queued answer was used, and no other dialog came up.</summary>
    Protected Sub AssertDialogsAsExpected()
        Assert.Equal(0, answers.Count)
        Assert.Equal(0, unexpected)
    End Sub

    Protected Shared Function Click(button As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Function

    ''' <summary>Types into an input box and clicks OK.</summary>
    Protected Shared Function Type(text As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of TextBox)().First().Text = text
                   Click("OK")(dialog)
               End Sub
    End Function

    ''' <summary>Picks a folder below the home folder, "Personal" in Mono's folder browser.</summary>
    Protected Function Pick(chosen As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim tree = dialog.Controls.OfType(Of TreeView)().First()
                   Dim node = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Personal")
                   For Each part In chosen.Substring(Home.Length).Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                       node.Expand()
                       node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
                   Next
                   tree.SelectedNode = node
                   Click("OK")(dialog)
               End Sub
    End Function

    ''' <summary>Open Folder as a user does it: pick the folder, then answer the subfolder question.</summary>
    Friend Function OpenFolder(Optional subfolders As String = "No") As Global.BrosEditGeneralEditor.main
        Dim main = Forms.main
        main.Show()
        Answer(Pick(Folder), Click(subfolders))
        main.ToolStripButton3.PerformClick()
        Return main
    End Function

    Friend Shared Function FileNode(main As Global.BrosEditGeneralEditor.main, file As String) As TreeNode
        Return main.TreeView1.Nodes.Cast(Of TreeNode)().SelectMany(Function(root) root.Nodes.Cast(Of TreeNode)()).First(Function(n) n.ToolTipText.EndsWith("/" & file))
    End Function

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing OrElse dialog Is answered Then Return
        answered = dialog
        Try
            If answers.Count = 0 Then Throw New InvalidOperationException("no answer for " & dialog.Text)
            answers.Dequeue()(dialog)
        Catch
            unexpected += 1
            dialog.Close()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        For Each form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            form.Dispose()
        Next
        File.Delete(LangFile)
        File.Delete(ExtensionsFile)
        Directory.Delete(Folder, True)
    End Sub
End Class
