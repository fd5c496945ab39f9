''' <summary>
''' Lists a chosen folder's files in a tree, opens a selected file in a rich text box, and writes
''' the box back to that file whenever its text changes. Each file node keeps its full path in
''' ToolTipText, and every handler reads and writes files through that path. ToolStripButton3 must
''' run first: it replaces the tree and sets the prompt strings that ToolStripButton2 reuses when it
''' adds more folder roots. Selecting a node checks its extension against extensions.txt. Listed
''' files load into the editor and set loadedNode, which TextChanged and the Save button use as the
''' write target; other files are handed to the shell. The language setting is the first line of
''' lang.txt, and several handlers read that file again.
''' </summary>
Public Class main
    ''' <summary>
    ''' Stays 1 until main_Load reads lang.txt. Any value other than 0 or 1 matches no Case, so
    ''' texts keep the values they already had.
    ''' </summary>
    Dim language = 1
    Private Sub main_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit also closes other open forms, such as the one shown by
        ' ToolStripButton4. It raises this event again, which must not call it once more.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
        Application.Exit()
    End Sub
    Private Sub main_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Only the first line is used. If that line is not a number, CInt throws.
        Dim langLines() As String = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/lang.txt", System.Text.Encoding.Default), vbNewLine)
        language = CInt(langLines(0))
        ' Case 1 changes only the title, so the buttons keep whatever text they had before this
        ' handler ran.
        Select Case language
            Case 0
                'sopt
                Me.Text = "Bros Edit - General Editor"
                'Toolstrip2
                ToolStripButton2.Text = "Adicionar Pasta"
                'Toolstrip3
                ToolStripButton3.Text = "Abrir Pasta"
                'Toolstrip1
                ToolStripButton1.Text = "Salvar"
                'Toolstrip4
                ToolStripButton4.Text = "Extensões"
            Case 1
                'Sopt
                Me.Text = "Bros Edit - General Editor"
        End Select
    End Sub
    Private Sub main_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' For a form 800 wide the editor gets 602. The tree width always works out to 176, and
        ' both heights are the form height minus 60.
        RichTextBox1.Size = New Size(Me.Width - 198, Me.Height - 60)
        TreeView1.Size = New Size(Me.Width - (Me.Width - 176), Me.Height - 60)
    End Sub
    ''' <summary>
    ''' Untyped prompt strings for the current language. They are filled only in
    ''' ToolStripButton3_Click and reused by ToolStripButton2_Click.
    ''' </summary>
    Dim subfoldersQuestion, unlistedMessage
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Dim fb As New FolderBrowserDialog
        Select Case language
            Case 0
                subfoldersQuestion = "Gostaria de checar as sub pastas tambêm ?"
                unlistedMessage = "O arquivo escolhido não é do formato TXT, C ou H, ou editor abrirará com o programa padrão."
            Case 1
                subfoldersQuestion = "Do you wanna check for subfolders too ?"
                unlistedMessage = "The selected file is not a TXT, C or H file, the editor will open it with the default program"
        End Select
        fb.ShowDialog()
        If fb.SelectedPath = Nothing Or fb.SelectedPath = "" Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Dim files
        ' Yes flattens files from every nested folder into one level under the root, with no
        ' subfolder nodes.
        If MsgBox(subfoldersQuestion, vbYesNo) = vbYes Then
            files = My.Computer.FileSystem.GetFiles(fb.SelectedPath, FileIO.SearchOption.SearchAllSubDirectories)
        Else
            files = My.Computer.FileSystem.GetFiles(fb.SelectedPath)
        End If
        TreeView1.Nodes.Clear()
        ' The root label is the last path segment: "C:\src\app" gives "app". A drive root such as
        ' "D:\" ends in an empty segment and so gives an empty label.
        Dim pathParts() As String = Split(fb.SelectedPath, "\")
        Dim rootIndex As Integer
        ' The root uses image 0, and image 1 while selected. File nodes use image 2 in both
        ' states.
        rootIndex = TreeView1.Nodes.Add(pathParts(pathParts.Length - 1), pathParts(pathParts.Length - 1), 0, 1).Index
        TreeView1.Nodes(rootIndex).ToolTipText = fb.SelectedPath
        Dim b
        For b = 0 To (files.Count - 1)
            Dim fileParts() As String
            fileParts = Split(files.Item(b).ToString, "\")
            TreeView1.Nodes(rootIndex).Nodes.Add(fileParts(fileParts.Length - 1), fileParts(fileParts.Length - 1), 2, 2)
            ' Item(b) is the node just added, because this root was created empty and children are
            ' appended in order. Other handlers treat this tooltip as the file's path.
            TreeView1.Nodes(rootIndex).Nodes.Item(b).ToolTipText = files.Item(b).ToString
        Next
        TreeView1.Nodes(rootIndex).Expand()
        ToolStripButton1.Enabled = True
        Cursor.Current = Cursors.Arrow
        ToolStripButton2.Enabled = True
    End Sub
    ' The file node whose text the editor holds; the edits are saved to it.
    Dim loadedNode As TreeNode
    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Folder roots are the only nodes without a parent, and are never read as files.
        If TreeView1.SelectedNode.Parent Is Nothing Then
            Exit Sub
        End If
        Dim unlisted As Boolean = False
        ' The file is read again on every selection. Each line is an extension without its dot, so
        ' "txt" matches "notes.txt". EndsWith is case sensitive here, so it does not match
        ' "NOTES.TXT".
        Dim extensions() As String = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/extensions.txt", System.Text.Encoding.Default), vbNewLine)
        Dim a As Integer
        For a = 0 To (extensions.Length - 1)
            If Not TreeView1.SelectedNode.ToolTipText.EndsWith("." & extensions(a)) Then
                unlisted = True
            Else
                unlisted = False
                Exit For
            End If
        Next
        ' unlisted ends True only when no line of extensions.txt matched, because the first match
        ' resets it and leaves the loop.
        If unlisted Then
            ' Cancel leaves the editor as it was. OK opens the file with its default program, and
            ' any start failure is shown as a message.
            If MsgBox(unlistedMessage, vbOKCancel, "!!!!!!!!") = vbCancel Then Exit Sub
            Try
                Process.Start(TreeView1.SelectedNode.ToolTipText)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Exit Sub
        End If
        'end
        Dim langLines() As String = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/lang.txt", System.Text.Encoding.Default), vbNewLine)
        ' Reading lang.txt again here lets a changed language file affect the label without a
        ' restart.
        language = CInt(langLines(0))
        Select Case language
            Case 0
                ToolStripLabel1.Text = "Editando: " & TreeView1.SelectedNode.Text
            Case 1
                ToolStripLabel1.Text = "Editing: " & TreeView1.SelectedNode.Text
        End Select

        RichTextBox1.Enabled = True
        RichTextBox1.BackColor = Color.White
        loadedNode = Nothing
        RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(TreeView1.SelectedNode.ToolTipText, System.Text.Encoding.Default)
        ' This is set only after the text is in place, so later edits go to this file. If
        ' ReadAllText throws, loadedNode stays Nothing and no save targets the old file.
        loadedNode = TreeView1.SelectedNode
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As System.EventArgs) Handles RichTextBox1.TextChanged
        ' Loading a file sets RichTextBox1.Text, which raises this event while loadedNode is
        ' Nothing, so an opened file is not written back until it is changed.
        If loadedNode Is Nothing Then
            Exit Sub
        End If
        If loadedNode.ToolTipText = "" Then Exit Sub
        ' Every change rewrites the whole file as plain text, with no rich text formatting.
        RichTextBox1.SaveFile(loadedNode.ToolTipText, RichTextBoxStreamType.PlainText)
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' With no file loaded, neither a save nor the reminder message happens.
        If loadedNode Is Nothing Then Exit Sub
        RichTextBox1.SaveFile(loadedNode.ToolTipText, RichTextBoxStreamType.PlainText)
        Dim langLines() As String = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/lang.txt", System.Text.Encoding.Default), vbNewLine)
        language = CInt(langLines(0))
        Select Case language
            Case 0
                MsgBox("Arquivo salvo" & vbNewLine & "Lembre-se que o Bros Edit - General Editor usa o sistema de save automatico, você muda algo na caixa de texto e automaticamente é salvo !")
            Case 1
                MsgBox("File saved" & vbNewLine & "Remember thar Bros Edit - General Editor use the system of auto saving, you digit something in the textbox and it saves.")
        End Select
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Dim fb As New FolderBrowserDialog
        fb.ShowDialog()
        If fb.SelectedPath = Nothing Or fb.SelectedPath = "" Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Dim files
        ' subfoldersQuestion is set only in ToolStripButton3_Click, which is why this button starts
        ' disabled and is enabled only there.
        If MsgBox(subfoldersQuestion, vbYesNo) = vbYes Then
            files = My.Computer.FileSystem.GetFiles(fb.SelectedPath, FileIO.SearchOption.SearchAllSubDirectories)
        Else
            files = My.Computer.FileSystem.GetFiles(fb.SelectedPath)
        End If
        Dim pathParts() As String = Split(fb.SelectedPath, "\")
        Dim rootIndex As Integer
        ' The tree is not cleared here, so several folder roots can sit side by side. Index b
        ' still lines up with the new root's children, because that root starts empty.
        rootIndex = TreeView1.Nodes.Add(pathParts(pathParts.Length - 1), pathParts(pathParts.Length - 1), 0, 1).Index
        TreeView1.Nodes(rootIndex).ToolTipText = fb.SelectedPath
        Dim b
        For b = 0 To (files.Count - 1)
            Dim fileParts() As String
            fileParts = Split(files.Item(b).ToString, "\")
            TreeView1.Nodes(rootIndex).Nodes.Add(fileParts(fileParts.Length - 1), fileParts(fileParts.Length - 1), 2, 2)
            TreeView1.Nodes(rootIndex).Nodes.Item(b).ToolTipText = files.Item(b).ToString
        Next
        Dim l As Integer
        ' Collapses every root, including those added earlier, so only the top-level folders show.
        For l = 0 To (TreeView1.Nodes.Count - 1)
            TreeView1.Nodes(l).Collapse()
        Next

        ToolStripButton1.Enabled = True
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        ' The default form instance from My.Forms is shown without blocking, and repeated clicks
        ' reuse that same instance.
        My.Forms.ext.Show()
    End Sub
End Class
