' Hides chosen folders by setting their attributes and keeps two records, so they can be shown
' again later. Each hidden folder gets a lookup file in C:\Westeros, named after its list entry,
' that holds the folder's full path. C:\hidebox\items\items.txt holds one list name per line. Load
' rebuilds the list from items.txt and creates the storage folders, Button2 hides a folder and
' records it, and Button3 uses the lookup file to restore the folder and then deletes both
' records.
Imports System.IO

Public Class Form3

    Private Sub Form3_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this form also closes Form1.
        Form1.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Only OK updates the text box, so cancelling keeps any path chosen earlier.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        If TextBox1.Text = "" Then
            MsgBox("You must select a folder", MsgBoxStyle.Critical, "Error")
        Else
            ' The list entry and the lookup file both use only the last path segment, e.g.
            ' "D:\Photos\Trip" gives "Trip" and "C:\Westeros\Trip.txt", which holds the full path
            ' for making the folder visible later. A name already taken gets a number, "Trip (2)",
            ' so that each folder keeps a lookup file of its own.
            Dim folder As String = My.Computer.FileSystem.GetName(TextBox1.Text)
            Dim numero As Integer = 1
            Do While My.Computer.FileSystem.FileExists("C:\Westeros\" & folder & ".txt")
                ' Numbering starts at 2, and each try rebuilds the name from the original segment,
                ' so suffixes never stack: if "Trip" and "Trip (2)" are taken, the loop tries
                ' "Trip (2)" and then settles on "Trip (3)".
                numero += 1
                folder = My.Computer.FileSystem.GetName(TextBox1.Text) & " (" & numero & ")"
            Loop
            ListBox1.Items.Add(folder)

            Dim folderinfo As New DirectoryInfo(TextBox1.Text)
            ' Assigning the attributes replaces them all with Hidden alone, so a flag such as
            ' ReadOnly is dropped.
            folderinfo.Attributes = FileAttributes.Hidden

            ' This and the items.txt write rely on Load having created C:\Westeros and
            ' C:\hidebox\items.
            My.Computer.FileSystem.WriteAllText("C:\Westeros\" & folder & ".txt", TextBox1.Text, False)

            ' The first name is written without a leading line break and later ones are preceded
            ' by one, so the file never starts with a blank line.
            If Not My.Computer.FileSystem.FileExists("C:\hidebox\items\items.txt") Then
                My.Computer.FileSystem.WriteAllText("C:\hidebox\items\items.txt", folder, False)
            Else
                My.Computer.FileSystem.WriteAllText("C:\hidebox\items\items.txt", vbNewLine & folder, True)
            End If
        End If

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        ' With no selection, SelectedItem is Nothing, which VB compares as equal to "", so this
        ' check also catches that case.
        If ListBox1.SelectedItem = "" Then
            MsgBox("You must select a folder", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim readfromtext As String = My.Computer.FileSystem.ReadAllText("C:\Westeros\" & ListBox1.SelectedItem.ToString & ".txt")
        Dim reveal As New DirectoryInfo(readfromtext)
        ' Normal clears every attribute, not only Hidden.
        reveal.Attributes = FileAttributes.Normal

        My.Computer.FileSystem.DeleteFile("C:\Westeros\" & ListBox1.SelectedItem.ToString & ".txt")

        Dim readallfromitems = My.Computer.FileSystem.ReadAllText("C:\hidebox\items\items.txt")
        ' Only the selected name's own line goes, with its line break, so the file stays one name
        ' per line.
        Dim righe As New List(Of String)(Split(readallfromitems, vbNewLine))
        ' Remove drops only the first matching line, which is enough because the numbering in
        ' Button2 keeps names unique.
        righe.Remove(ListBox1.SelectedItem.ToString)
        Dim rimozionedaliitems = Join(righe.ToArray, vbNewLine)

        My.Computer.FileSystem.WriteAllText("C:\hidebox\items\items.txt", rimozionedaliitems, False)
        ListBox1.Items.Remove(ListBox1.SelectedItem)

        If ListBox1.Items.Count = 0 Then
            ' Deleting the emptied file makes the next add take the branch that writes without a
            ' leading line break.
            My.Computer.FileSystem.DeleteFile("C:\hidebox\items\items.txt")
        End If
    End Sub

    Private Sub Form3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If My.Computer.FileSystem.DirectoryExists("C:\hidebox\items") = True Then
            If My.Computer.FileSystem.FileExists("C:\hidebox\items\items.txt") = True Then

                Dim splittedread = Split(My.Computer.FileSystem.ReadAllText("C:\hidebox\items\items.txt"), vbNewLine)
                ListBox1.Items.AddRange(splittedread)
                ' Each Remove drops only the first empty entry, so it runs until no blank line is left.
                Do While ListBox1.Items.Contains("")
                    ListBox1.Items.Remove("")
                Loop
            End If
        Else
            ' The folder is new on this branch, so there is no items file to read.
            My.Computer.FileSystem.CreateDirectory("C:\hidebox\items")
            Dim itemsfolder As New DirectoryInfo("C:\hidebox\items")
            itemsfolder.Attributes = FileAttributes.Hidden
        End If

        If Not My.Computer.FileSystem.DirectoryExists("C:\Westeros") Then
            ' The folder is created hidden only once, and an existing folder's attributes are left
            ' as they are.
            My.Computer.FileSystem.CreateDirectory("C:\Westeros")
            Dim westerosfolder As New DirectoryInfo("C:\Westeros")
            westerosfolder.Attributes = FileAttributes.Hidden
        End If

        If Not My.Computer.FileSystem.DirectoryExists("C:\Pumpkinmom") Then
            My.Computer.FileSystem.CreateDirectory("C:\Pumpkinmom")
            Dim pumpkinmomfolder As New DirectoryInfo("C:\Pumpkinmom")
            pumpkinmomfolder.Attributes = FileAttributes.Hidden
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.author.example")
    End Sub
End Class
