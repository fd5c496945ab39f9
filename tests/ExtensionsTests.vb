''' <summary>
''' Tests the extensions dialog opened from the main window's fourth toolbar button. Removing an
''' entry rewrites extensions.txt so that the list reads back whole, an added extension is saved and
''' its files then load into the editor, and the main window stays disabled while the dialog is
''' open. Each test starts from the base's list of txt, c and h.
''' </summary>
Public Class ExtensionsTests
    Inherits EditorTest

    Private Function OpenExtensions() As Global.BrosEditGeneralEditor.ext
        Forms.main.Show()
        Forms.main.ToolStripButton4.PerformClick()
        Return Forms.ext
    End Function

    <Fact>
    Public Sub RemoveRewritesTheListSoThatItReadsBackWhole()
        Dim dialog = OpenExtensions()
        Assert.Equal({"txt", "c", "h"}, dialog.ListBox1.Items.Cast(Of String)())
        dialog.ListBox1.SelectedItem = "c"
        ' Escape, as a form handles it, removes nothing.
        GetType(Form).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, {Keys.Escape})
        ' The file still holds all three entries before Remove, so the next check sees only the
        ' removal.
        Assert.Equal("txt" & vbCrLf & "c" & vbCrLf & "h" & vbCrLf, File.ReadAllText(ExtensionsFile))
        dialog.Remove_Button.PerformClick()
        Assert.Equal("txt" & vbCrLf & "h" & vbCrLf, File.ReadAllText(ExtensionsFile))
        dialog.Close()
        ' A freshly opened dialog reads its list from the file, which shows the rewrite kept both
        ' remaining entries.
        Assert.Equal({"txt", "h"}, OpenExtensions().ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AnAddedExtensionIsSavedAndItsFilesOpenInTheEditor()
        Dim main = OpenFolder()
        Dim dialog = OpenExtensions()
        ' The answer is queued first because the input box is modal, and the base's timer must be
        ' ready to fill it in and click OK.
        Answer(Type("md"))
        dialog.Add_Button.PerformClick()
        Assert.Equal("txt" & vbCrLf & "c" & vbCrLf & "h" & vbCrLf & "md" & vbCrLf, File.ReadAllText(ExtensionsFile))
        dialog.Close()
        ' b.md was not in the list when the folder was opened, yet it now loads without a dialog,
        ' so the list is checked when a file is selected.
        main.TreeView1.SelectedNode = FileNode(main, "b.md")
        AssertDialogsAsExpected()
        Assert.Equal("# notes", main.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub TheMainWindowIsDisabledWhileTheDialogIsOpen()
        Dim dialog = OpenExtensions()
        Assert.False(Forms.main.Enabled)
        dialog.Close()
        Assert.True(Forms.main.Enabled)
    End Sub
End Class
