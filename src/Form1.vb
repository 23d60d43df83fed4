''' <summary>
''' Gates access behind a password that is rebuilt from two text files under C:\hidebox rather than
''' stored in the form. Each of the three buttons repeats the same decoding. It reads braavos.txt,
''' strips two fixed marker strings and the whole contents of tyrion.txt from it, maps a fixed set
''' of punctuation characters to letters, and compares the result with TextBox1. Depending on the
''' button, a match opens Form3, opens Form2, or deletes the data folders. Timer1 separately watches
''' for C:\hidebox and switches to Form2 when that folder is absent.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Shared by all three handlers but reassigned at the start of each click, so they only ever
    ''' hold the values from the most recent check.
    ''' </summary>
    Dim prima, dopo, testo As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim pass0, pass1 As String
        ' Both files are read at click time, so editing them changes the expected password
        ' immediately. ReadAllText throws if either file is missing, which ends the handler before
        ' any comparison.
        pass0 = My.Computer.FileSystem.ReadAllText("C:\hidebox\braavos\braavos.txt")
        pass1 = My.Computer.FileSystem.ReadAllText("C:\hidebox\tyrion\tyrion.txt")
        prima = ">_;çé*§°^?£$!&(/@#[;:>_!£$%&/()=?^'ìàò,.-è+ù|\£%/)=^'ì'ì?=)(/&%$£ç°§*é_:;@àé§-"
        dopo = "òàè+ù::,-!£$%&/()=?^?=)(/&%$£!!£%$£&(=?:;ç_°§*é?^=£$%&!/()=?ç;:_°*§ç:;ç_!!££££££:_ç°é*§;:ç_°:ç°é*§°ç_:;çé*§°ç_:((/&$$$=)(/&%ç°§_:é"
        ' Removal runs before the character mapping below because the marker strings are
        ' themselves made of mapped symbols, and mapping first would turn them into letters that
        ' no longer match. Binary comparison makes the match exact and case-sensitive, and every
        ' occurrence is removed, not just the first.
        pass0 = Replace(pass0, prima, "",,, CompareMethod.Binary)
        pass0 = Replace(pass0, dopo, "",,, CompareMethod.Binary)
        ' The raw contents of tyrion.txt, including any trailing line break, are removed as one
        ' block. If that file is empty, Replace returns the text unchanged.
        pass0 = Replace(pass0, pass1, "",,, CompareMethod.Binary)
        testo = pass0

        ' Each step turns one symbol into a lower-case letter, and no letter is the target of a
        ' later step, so the order of these lines does not change the result. For example, a
        ' stripped text of "/.>>" becomes "bass". Characters not listed here, such as letters or
        ' accented symbols, pass through untouched.
        testo = Replace(testo, ".", "a",,, CompareMethod.Binary)
        testo = Replace(testo, "/", "b",,, CompareMethod.Binary)
        testo = Replace(testo, ":", "c",,, CompareMethod.Binary)
        testo = Replace(testo, ",", "d",,, CompareMethod.Binary)
        testo = Replace(testo, "'", "e",,, CompareMethod.Binary)
        testo = Replace(testo, ")", "f",,, CompareMethod.Binary)
        testo = Replace(testo, "(", "g",,, CompareMethod.Binary)
        testo = Replace(testo, "-", "h",,, CompareMethod.Binary)
        testo = Replace(testo, "_", "i",,, CompareMethod.Binary)
        testo = Replace(testo, "^", "l",,, CompareMethod.Binary)
        testo = Replace(testo, "=", "m",,, CompareMethod.Binary)
        testo = Replace(testo, "[", "n",,, CompareMethod.Binary)
        testo = Replace(testo, "]", "o",,, CompareMethod.Binary)
        testo = Replace(testo, "%", "p",,, CompareMethod.Binary)
        testo = Replace(testo, "&", "q",,, CompareMethod.Binary)
        testo = Replace(testo, "?", "r",,, CompareMethod.Binary)
        testo = Replace(testo, ">", "s",,, CompareMethod.Binary)
        testo = Replace(testo, "<", "t",,, CompareMethod.Binary)
        testo = Replace(testo, ";", "u",,, CompareMethod.Binary)
        testo = Replace(testo, "+", "v",,, CompareMethod.Binary)
        testo = Replace(testo, "°", "z",,, CompareMethod.Binary)
        testo = Replace(testo, "*", "w",,, CompareMethod.Binary)
        testo = Replace(testo, "$", "y",,, CompareMethod.Binary)
        testo = Replace(testo, "@", "k",,, CompareMethod.Binary)
        testo = Replace(testo, "#", "j",,, CompareMethod.Binary)
        ' Plain string equality: the typed text must match character for character, including case
        ' and any whitespace left over from the file.
        If TextBox1.Text = testo Then
            ' This form is only hidden, not closed, so Timer1 keeps ticking in the background
            ' while Form3 is open.
            Form3.Show()
            Me.Visible = False
        Else
            MsgBox("The password is wrong", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Polled on every tick. While the folder stays missing, each later tick calls Form2.Show
        ' again and keeps this form hidden.
        If My.Computer.FileSystem.DirectoryExists("C:\hidebox") = False Then
            Form2.Show()
            Me.Visible = False
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Masks the characters typed into the password box from the moment the form loads.
        TextBox1.PasswordChar = "*"
    End Sub

    ''' <summary>
    ''' Runs the same decoding and check as Button1_Click. Only the action on success and the error
    ''' text differ.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim pass0, pass1 As String
        pass0 = My.Computer.FileSystem.ReadAllText("C:\hidebox\braavos\braavos.txt")
        pass1 = My.Computer.FileSystem.ReadAllText("C:\hidebox\tyrion\tyrion.txt")
        prima = ">_;çé*§°^?£$!&(/@#[;:>_!£$%&/()=?^'ìàò,.-è+ù|\£%/)=^'ì'ì?=)(/&%$£ç°§*é_:;@àé§-"
        dopo = "òàè+ù::,-!£$%&/()=?^?=)(/&%$£!!£%$£&(=?:;ç_°§*é?^=£$%&!/()=?ç;:_°*§ç:;ç_!!££££££:_ç°é*§;:ç_°:ç°é*§°ç_:;çé*§°ç_:((/&$$$=)(/&%ç°§_:é"
        pass0 = Replace(pass0, prima, "",,, CompareMethod.Binary)
        pass0 = Replace(pass0, dopo, "",,, CompareMethod.Binary)
        pass0 = Replace(pass0, pass1, "",,, CompareMethod.Binary)
        testo = pass0

        testo = Replace(testo, ".", "a",,, CompareMethod.Binary)
        testo = Replace(testo, "/", "b",,, CompareMethod.Binary)
        testo = Replace(testo, ":", "c",,, CompareMethod.Binary)
        testo = Replace(testo, ",", "d",,, CompareMethod.Binary)
        testo = Replace(testo, "'", "e",,, CompareMethod.Binary)
        testo = Replace(testo, ")", "f",,, CompareMethod.Binary)
        testo = Replace(testo, "(", "g",,, CompareMethod.Binary)
        testo = Replace(testo, "-", "h",,, CompareMethod.Binary)
        testo = Replace(testo, "_", "i",,, CompareMethod.Binary)
        testo = Replace(testo, "^", "l",,, CompareMethod.Binary)
        testo = Replace(testo, "=", "m",,, CompareMethod.Binary)
        testo = Replace(testo, "[", "n",,, CompareMethod.Binary)
        testo = Replace(testo, "]", "o",,, CompareMethod.Binary)
        testo = Replace(testo, "%", "p",,, CompareMethod.Binary)
        testo = Replace(testo, "&", "q",,, CompareMethod.Binary)
        testo = Replace(testo, "?", "r",,, CompareMethod.Binary)
        testo = Replace(testo, ">", "s",,, CompareMethod.Binary)
        testo = Replace(testo, "<", "t",,, CompareMethod.Binary)
        testo = Replace(testo, ";", "u",,, CompareMethod.Binary)
        testo = Replace(testo, "+", "v",,, CompareMethod.Binary)
        testo = Replace(testo, "°", "z",,, CompareMethod.Binary)
        testo = Replace(testo, "*", "w",,, CompareMethod.Binary)
        testo = Replace(testo, "$", "y",,, CompareMethod.Binary)
        testo = Replace(testo, "@", "k",,, CompareMethod.Binary)
        testo = Replace(testo, "#", "j",,, CompareMethod.Binary)
        ' On a match this handler opens Form2 instead of Form3, and hides this form in the same
        ' way.
        If TextBox1.Text = testo Then
            Form2.Show()
            Me.Visible = False
        Else
            MsgBox("You must insert the password to change it", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim pass0, pass1 As String
        pass0 = My.Computer.FileSystem.ReadAllText("C:\hidebox\braavos\braavos.txt")
        pass1 = My.Computer.FileSystem.ReadAllText("C:\hidebox\tyrion\tyrion.txt")
        prima = ">_;çé*§°^?£$!&(/@#[;:>_!£$%&/()=?^'ìàò,.-è+ù|\£%/)=^'ì'ì?=)(/&%$£ç°§*é_:;@àé§-"
        dopo = "òàè+ù::,-!£$%&/()=?^?=)(/&%$£!!£%$£&(=?:;ç_°§*é?^=£$%&!/()=?ç;:_°*§ç:;ç_!!££££££:_ç°é*§;:ç_°:ç°é*§°ç_:;çé*§°ç_:((/&$$$=)(/&%ç°§_:é"
        pass0 = Replace(pass0, prima, "",,, CompareMethod.Binary)
        pass0 = Replace(pass0, dopo, "",,, CompareMethod.Binary)
        pass0 = Replace(pass0, pass1, "",,, CompareMethod.Binary)
        testo = pass0

        testo = Replace(testo, ".", "a",,, CompareMethod.Binary)
        testo = Replace(testo, "/", "b",,, CompareMethod.Binary)
        testo = Replace(testo, ":", "c",,, CompareMethod.Binary)
        testo = Replace(testo, ",", "d",,, CompareMethod.Binary)
        testo = Replace(testo, "'", "e",,, CompareMethod.Binary)
        testo = Replace(testo, ")", "f",,, CompareMethod.Binary)
        testo = Replace(testo, "(", "g",,, CompareMethod.Binary)
        testo = Replace(testo, "-", "h",,, CompareMethod.Binary)
        testo = Replace(testo, "_", "i",,, CompareMethod.Binary)
        testo = Replace(testo, "^", "l",,, CompareMethod.Binary)
        testo = Replace(testo, "=", "m",,, CompareMethod.Binary)
        testo = Replace(testo, "[", "n",,, CompareMethod.Binary)
        testo = Replace(testo, "]", "o",,, CompareMethod.Binary)
        testo = Replace(testo, "%", "p",,, CompareMethod.Binary)
        testo = Replace(testo, "&", "q",,, CompareMethod.Binary)
        testo = Replace(testo, "?", "r",,, CompareMethod.Binary)
        testo = Replace(testo, ">", "s",,, CompareMethod.Binary)
        testo = Replace(testo, "<", "t",,, CompareMethod.Binary)
        testo = Replace(testo, ";", "u",,, CompareMethod.Binary)
        testo = Replace(testo, "+", "v",,, CompareMethod.Binary)
        testo = Replace(testo, "°", "z",,, CompareMethod.Binary)
        testo = Replace(testo, "*", "w",,, CompareMethod.Binary)
        testo = Replace(testo, "$", "y",,, CompareMethod.Binary)
        testo = Replace(testo, "@", "k",,, CompareMethod.Binary)
        testo = Replace(testo, "#", "j",,, CompareMethod.Binary)
        ' Deletion goes ahead only when C:\hidebox\items\items.txt does not exist. If that file is
        ' present, the reset is blocked and the message below is shown.
        If TextBox1.Text = testo Then
            If My.Computer.FileSystem.FileExists("C:\hidebox\items\items.txt") = False Then
                ' C:\hidebox is removed before C:\Westeros. If the second call throws, for
                ' instance because that folder does not exist, the first folder is already gone
                ' and the form stays open.
                My.Computer.FileSystem.DeleteDirectory("C:\hidebox",
                                                       FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.DeleteDirectory("C:\Westeros",
                                                       FileIO.DeleteDirectoryOption.DeleteAllContents)
                ' Closing the form right after the deletions, on the same thread, means Timer1
                ' never gets a tick in which to react to the now-missing C:\hidebox.
                Me.Close()
            Else
                MsgBox("You must make visible all the hidden folders before you reset the program", MsgBoxStyle.Critical, "Error")
            End If
        Else
            ' Reached only when the typed password does not match, and no files are touched in
            ' this branch.
            MsgBox("You must insert the password to reset the program", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

End Class
