Imports System.IO
Imports Xunit

' Form1, the login window: log in, change the password, reset the program.
Public Class LoginTests

    ''' <summary>
    ''' FirstStart signs up and ends the program, so this Session is a later start, the one that
    ''' shows the login window.
    ''' </summary>
    <Fact>
    Sub OnlyTheRightPasswordOpensTheMainWindow()
        Session.NewFolder()
        Session.FirstStart("secret")
        Using program As New Session()
            program.LogIn("wrong")
            ' Message waits for the open MsgBox, closes it and returns its text; the refused login
            ' must leave the main window hidden.
            Assert.Equal("The password is wrong", program.Message())
            Assert.False(program.Ui(Function() My.Forms.Form3.Visible))
            program.LogIn("secret")
            program.WaitFor(Function() My.Forms.Form3.Visible)
            ' A good login shows the main window and hides the login window instead.
            Assert.False(program.Ui(Function() My.Forms.Form1.Visible))
        End Using
    End Sub

    ''' <summary>
    ''' Button2 asks for the current password; only the right one opens the sign-up window, whose
    ''' new password replaces the old.
    ''' </summary>
    <Fact>
    Sub AfterAChangeOnlyTheNewPasswordLogsIn()
        Session.NewFolder()
        Session.FirstStart("oldpass")
        Using program As New Session()
            program.UsePassword("wrong", Function() My.Forms.Form1.Button2)
            Assert.Equal("You must insert the password to change it", program.Message())
            program.UsePassword("oldpass", Function() My.Forms.Form1.Button2)
            program.WaitFor(Function() My.Forms.Form2.Visible)
            program.SignUp("newpass")
            program.Ui(Sub() My.Forms.Form3.Close())
            ' The program must end here, so that the next Session is a fresh start that reads the
            ' stored password.
            Assert.True(program.Ended())
        End Using
        Using program As New Session()
            program.LogIn("oldpass")
            ' The old password is now refused like any wrong one.
            Assert.Equal("The password is wrong", program.Message())
            program.LogIn("newpass")
            program.WaitFor(Function() My.Forms.Form3.Visible)
        End Using
    End Sub

    <Fact>
    Sub ResetRemovesTheDataAndTheNextStartAsksForANewPassword()
        Session.NewFolder()
        ' A hide refused for want of a folder leaves nothing hidden behind.
        Session.FirstStart("secret", Sub(program)
                                         ' A refused hide still leaves a real first start behind,
                                         ' with its data on disk for the reset to remove.
                                         program.Click(Function() My.Forms.Form3.Button2)
                                         Assert.Equal("You must select a folder", program.Message())
                                     End Sub)
        Using program As New Session()
            program.UsePassword("wrong", Function() My.Forms.Form1.Button3)
            Assert.Equal("You must insert the password to reset the program", program.Message())
            program.UsePassword("secret", Function() My.Forms.Form1.Button3)
            ' With the right password, Button3 ends the program without a message.
            Assert.True(program.Ended())
        End Using
        Assert.False(Directory.Exists("C:\hidebox"))
        Assert.False(Directory.Exists("C:\Westeros"))
        Using program As New Session()
            ' After the reset, the next start acts like a first start and opens the sign-up
            ' window.
            program.WaitFor(Function() My.Forms.Form2.Visible)
        End Using
    End Sub
End Class
