''' <summary>
''' A dialog for editing the extension list kept in extensions.txt. On load it disables the main
''' form, reads a language index from the first line of lang.txt to label the controls, and fills
''' the list from the file. Each add or remove rewrites the whole file from the list's current
''' contents. Closing the form re-enables the main form.
''' </summary>
Public Class ext
    ''' <summary>
    ''' Language index from lang.txt: 0 gives Portuguese text, 1 gives English, and any other value
    ''' matches no case, so Add shows no prompt.
    ''' </summary>
    Dim language
    Private Sub Add_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Button.Click
        Select Case language
            Case 0
                ListBox1.Items.Add(InputBox("Digite a extensão que deseja adicionar, sem '.'"))

            Case 1
                ListBox1.Items.Add(InputBox("Input the desired extension without '.'"))

        End Select
        ' A cancelled or empty prompt adds no entry.
        ListBox1.Items.Remove("")

        ' False means overwrite, so the file always mirrors the list exactly, one extension per
        ' CRLF-terminated line.
        Dim writer As New IO.StreamWriter(Application.StartupPath & "/extensions.txt", False, System.Text.Encoding.Default)
        writer.NewLine = vbCrLf
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            writer.WriteLine(ListBox1.Items(i))
        Next
        writer.Dispose()
        writer.Close()
    End Sub

    Private Sub Remove_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove_Button.Click
        ListBox1.Items.Remove(ListBox1.SelectedItem)
        Dim writer As New IO.StreamWriter(Application.StartupPath & "/extensions.txt", False, System.Text.Encoding.Default)
        writer.NewLine = vbCrLf
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            writer.WriteLine(ListBox1.Items(i))
        Next
        writer.Dispose()
        writer.Close()

    End Sub

    ''' <summary>
    ''' Undoes the main.Enabled = False set in ext_Load.
    ''' </summary>
    Private Sub ext_unLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        main.Enabled = True
    End Sub

    Private Sub ext_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        main.Enabled = False
        Dim langLines() As String
        langLines = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/lang.txt", System.Text.Encoding.Default), vbCrLf)
        ' CInt fails on a non-numeric first line.
        language = CInt(langLines(0))
        Select Case language
            Case 0
                Me.Text = "Extensões"
                Add_Button.Text = "Adicionar"
                Remove_Button.Text = "Remover"
            Case 1
                Me.Text = "Extensions"
                Add_Button.Text = "Add"
                Remove_Button.Text = "Remove"
        End Select

        Dim extensionLines() As String
        extensionLines = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/extensions.txt", System.Text.Encoding.Default), vbCrLf)
        Dim i As Integer
        For i = 0 To extensionLines.Length - 1
            ' Skips blank entries; the final CRLF in the file yields one, so "a CRLF b CRLF" loads
            ' only a and b.
            If extensionLines(i) = Nothing Or extensionLines(i) = "" Then
            Else
                ListBox1.Items.Add(extensionLines(i))
            End If
        Next
    End Sub
End Class
