''' <summary>
''' Tests the folder tree on the main window. Open Folder makes the picked folder the only root, and
''' Add Folder appends collapsed roots. Selecting a listed file loads it and names it in the label.
''' An unlisted file is started by the system only after OK, and a failed start shows the error.
''' Edits are written to the loaded file.
''' </summary>
Public Class TreeTests
    Inherits EditorTest

    <Theory>
    <InlineData("No", "a.txt b.md")>
    <InlineData("Yes", "a.txt b.md c.c")>
    Public Sub OpenFolderMakesTheFolderTheOnlyRootWithItsFiles(subfolders As String, files As String)
        ' A first folder is opened so that the second Open Folder has a root to replace.
        OpenFolder()
        Dim main = OpenFolder(subfolders)
        AssertDialogsAsExpected()
        Dim root = Assert.Single(main.TreeView1.Nodes.Cast(Of TreeNode)())
        Assert.Equal(Folder, root.ToolTipText)
        ' Names are sorted, so the order of listing does not matter; with "No" the file sub/c.c is
        ' left out.
        Assert.Equal(files, String.Join(" ", root.Nodes.Cast(Of TreeNode)().Select(Function(n) Path.GetFileName(n.ToolTipText)).OrderBy(Function(n) n)))
        Assert.True(main.ToolStripButton1.Enabled AndAlso main.ToolStripButton2.Enabled)
    End Sub

    <Fact>
    Public Sub AddFolderAddsARootAndCollapsesTheRoots()
        Dim main = OpenFolder()
        Dim second = Path.Combine(Folder, "sub")
        Answer(Pick(second), Click("No"))
        main.ToolStripButton2.PerformClick()
        AssertDialogsAsExpected()
        Assert.Equal({Folder, second}, main.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.ToolTipText))
        ' sub holds only c.c, so it is the first and only child of the second root.
        Assert.Equal(Path.Combine(second, "c.c"), main.TreeView1.Nodes(1).Nodes(0).ToolTipText)
        Assert.All(main.TreeView1.Nodes.Cast(Of TreeNode)(), Sub(root) Assert.False(root.IsExpanded))
    End Sub

    <Theory>
    <InlineData(0, "Editando: ")>
    <InlineData(1, "Editing: ")>
    Public Sub SelectingAListedFileLoadsItIntoTheEditor(language As Integer, editing As String)
        File.WriteAllText(LangFile, language & vbCrLf)
        ' Non-ASCII text and a CR LF line end check that the file is loaded as written.
        File.WriteAllText(Path.Combine(Folder, "a.txt"), "olá" & vbCrLf & "mundo")
        Dim main = OpenFolder("Yes")
        ' c.c is loaded first, so a.txt must replace an already loaded file.
        main.TreeView1.SelectedNode = FileNode(main, "c.c")
        Dim node = FileNode(main, "a.txt")
        main.TreeView1.SelectedNode = node
        AssertDialogsAsExpected()
        ' Loading a file writes to neither file.
        Assert.Equal("int x;", File.ReadAllText(Path.Combine(Folder, "sub", "c.c")))
        Assert.Equal("olá" & vbCrLf & "mundo", File.ReadAllText(Path.Combine(Folder, "a.txt")))
        ' CR is dropped before comparing, so the check holds however the box stores line ends.
        Assert.Equal("olá" & vbLf & "mundo", main.RichTextBox1.Text.Replace(vbCr, ""))
        Assert.Equal(editing & node.Text, main.ToolStripLabel1.Text)
    End Sub

    <Fact>
    Public Sub SelectingAFolderRootDoesNothing()
        Dim main = OpenFolder()
        ' Selecting a root, and below switching between two roots, must leave the editor disabled.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0)
        Answer(Pick(Path.Combine(Folder, "sub")), Click("No"))
        main.ToolStripButton2.PerformClick()
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(1)
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0)
        AssertDialogsAsExpected()
        Assert.False(main.RichTextBox1.Enabled)
    End Sub

    <Fact>
    Public Sub AnUnlistedFileIsHandedToTheSystemOnlyOnceConfirmed()
        Dim script = Path.Combine(Folder, "run.sh")
        ' When it runs, the script creates a file named after itself plus ".ran" as proof.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch ""$0.ran""" & vbLf)
        ' Without the run bit, the system could not start the script.
        Process.Start("chmod", "+x " & script).WaitForExit()
        Dim main = OpenFolder()

        ' Cancel declines handing run.sh to the system, so it must not run.
        Answer(Click("Cancel"))
        main.TreeView1.SelectedNode = FileNode(main, "run.sh")
        AssertDialogsAsExpected()
        Answer(Click("OK"))
        ' Selecting the root in between makes the reselection of run.sh a new change that asks
        ' again.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0)
        main.TreeView1.SelectedNode = FileNode(main, "run.sh")
        AssertDialogsAsExpected()
        Dim waited = 0
        ' Starting returns before the script finishes, so this polls for the marker for up to five
        ' seconds.
        While Not File.Exists(script & ".ran") AndAlso waited < 5000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        Assert.True(File.Exists(script & ".ran"))
        Assert.False(main.RichTextBox1.Enabled)
    End Sub

    <Fact>
    Public Sub AFileTheSystemCannotStartShowsTheError()
        Dim main = OpenFolder()
        ' Under Mono a document without the run bit answers "Access denied".
        Answer(Click("OK"), Click("OK"))
        main.TreeView1.SelectedNode = FileNode(main, "b.md")
        AssertDialogsAsExpected()
    End Sub

    <Fact>
    Public Sub EachChangeInTheEditorIsWrittenToTheLoadedFile()
        Dim main = OpenFolder()
        main.TreeView1.SelectedNode = FileNode(main, "a.txt")
        main.RichTextBox1.Text = "changed"
        Assert.Equal("changed", File.ReadAllText(Path.Combine(Folder, "a.txt")))
        ' Neither a file that was not loaded nor a new tree takes the place of the loaded file.
        Answer(Click("Cancel"))
        ' The queued Cancel declines b.md, so "again" still goes to a.txt.
        main.TreeView1.SelectedNode = FileNode(main, "b.md")
        main.RichTextBox1.Text = "again"
        ' Reopening the folder rebuilds the tree, yet a.txt stays the file that edits go to.
        OpenFolder()
        main.RichTextBox1.Text = "once more"
        AssertDialogsAsExpected()
        Assert.Equal("# notes", File.ReadAllText(Path.Combine(Folder, "b.md")))
        Assert.Equal("once more", File.ReadAllText(Path.Combine(Folder, "a.txt")))
    End Sub

    <Fact>
    Public Sub SaveWritesTheFileAndSaysSo()
        Dim main = OpenFolder()
        main.TreeView1.SelectedNode = FileNode(main, "a.txt")
        ' The file on disk now differs from the editor, so the later check can only pass if Save
        ' writes "hello" back.
        File.WriteAllText(Path.Combine(Folder, "a.txt"), "stale")
        ' Selecting a root leaves a.txt loaded as the target of Save.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0)
        ' OK dismisses the message that Save shows after writing.
        Answer(Click("OK"))
        main.ToolStripButton1.PerformClick()
        AssertDialogsAsExpected()
        Assert.Equal("hello", File.ReadAllText(Path.Combine(Folder, "a.txt")))
    End Sub
End Class
