Imports System.IO
Imports Xunit

' Form2, the sign-up window, and the start that opens it.
Public Class SignUpTests

    ''' <summary>
    ''' Only a start without stored data shows the sign-up window. Signing up writes the three files
    ''' checked below.
    ''' </summary>
    <Fact>
    Sub FirstStartAsksForAPasswordAndLaterStartsForTheLogin()
        Session.NewFolder()
        Session.FirstStart("secret", Sub(program)
                                         ' During the first start, the login window never shows,
                                         ' not even behind the main window.
                                         Assert.False(program.Ui(Function() My.Forms.Form1.Visible))
                                         Assert.True(File.Exists("C:\hidebox\braavos\braavos.txt"))
                                         Assert.True(File.Exists("C:\hidebox\tyrion\tyrion.txt"))
                                         Assert.True(File.Exists("C:\hidebox\Hello.txt"))
                                     End Sub)
        Using program As New Session()
            program.WaitFor(Function() My.Forms.Form1.Visible)
            ' This pause gives a sign-up window that opens late time to appear, so its absence is
            ' meaningful.
            Threading.Thread.Sleep(500)
            Assert.False(program.Ui(Function() My.Forms.Form2.Visible))
        End Using
    End Sub

    <Fact>
    Sub EmptyUnmatchedAndNonLetterPasswordsAreRefused()
        Session.NewFolder()
        Using program As New Session()
            program.WaitFor(Function() My.Forms.Form2.Visible)
            ' SendSignUp fills both boxes alike unless a second value is given.
            program.SendSignUp("")
            Assert.Equal("Please write a password", program.Message())
            ' A difference only in letter case still counts as a mismatch.
            program.SendSignUp("secret", "secreT")
            Assert.Equal("The passwords don't match", program.Message())
            ' One digit is enough to refuse the password.
            program.SendSignUp("secret1")
            Assert.Equal("The password can contain only letters", program.Message())
            ' After this pause, no write from any of the refused attempts can still be pending.
            ' The button must stay enabled for another try.
            Threading.Thread.Sleep(500)
            Assert.False(Directory.Exists("C:\hidebox"))
            Assert.True(program.Ui(Function() My.Forms.Form2.Button1.Enabled))
        End Using
    End Sub

    <Fact>
    Sub ShowPasswordSwitchesBothBoxes()
        Session.NewFolder()
        Using program As New Session()
            program.WaitFor(Function() My.Forms.Form2.Visible)
            ' The click is posted first, and the Ui reads are queued after it on the same thread,
            ' so they see its result.
            program.Click(Function() My.Forms.Form2.Button2)
            Assert.Equal("Hide password", program.Ui(Function() My.Forms.Form2.Button2.Text))
            ' ChrW(0) means no masking character is set, so both boxes show plain text.
            Assert.Equal(ChrW(0), program.Ui(Function() My.Forms.Form2.TextBox1.PasswordChar))
            Assert.Equal(ChrW(0), program.Ui(Function() My.Forms.Form2.TextBox2.PasswordChar))
            program.Click(Function() My.Forms.Form2.Button2)
            Assert.Equal("Show password", program.Ui(Function() My.Forms.Form2.Button2.Text))
            ' A second click restores "*" in both boxes, so the button toggles rather than only
            ' unmasking.
            Assert.Equal("*"c, program.Ui(Function() My.Forms.Form2.TextBox1.PasswordChar))
            Assert.Equal("*"c, program.Ui(Function() My.Forms.Form2.TextBox2.PasswordChar))
        End Using
    End Sub

    <Fact>
    Sub ClosingTheSignUpWindowEndsTheProgram()
        Session.NewFolder()
        Using program As New Session()
            program.WaitFor(Function() My.Forms.Form2.Visible)
            program.Ui(Sub() My.Forms.Form2.Close())
            ' Ended also accepts a disposed main form when the thread does not stop within ten
            ' seconds.
            Assert.True(program.Ended())
        End Using
    End Sub
End Class
