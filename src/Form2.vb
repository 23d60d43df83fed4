''' <summary>
''' Collects a password typed twice, checks it, and then builds a random digit string over a series
''' of timer ticks. It then encodes the password by character substitution and writes it, wrapped in
''' fixed padding, to files under C:\hidebox. Button1_Click validates the input and starts Timer1,
''' and Timer1_Tick appends one digit per tick until ticks reaches 100. On that tick it encodes and
''' saves the data, hides the folders and hands over to Form3. The click handler and the tick
''' handler share ticks, salt, prima and dopo, so Button1_Click must run first to reset them and set
''' the padding.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' testo holds the encoded output, and prima and dopo are the fixed padding placed before and
    ''' after it, both set in Button1_Click.
    ''' </summary>
    Dim testo, prima, dopo As String
    ''' <summary>
    ''' Counts timer ticks; Button1_Click resets it to 0, and the tick handler finishes its work
    ''' when it reaches 100.
    ''' </summary>
    Dim ticks As Integer
    ''' <summary>
    ''' A random digit string grown by one character per tick, then turned into symbols and saved
    ''' both inside the encoded text and in a file of its own.
    ''' </summary>
    Dim salt As String
    Dim digit As String
    ''' <summary>
    ''' Closing this form also closes Form1.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.Close()
    End Sub

    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Both boxes start masked, and Button2 toggles the masking.
        TextBox1.PasswordChar = "*"
        TextBox2.PasswordChar = "*"
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The button caption doubles as the toggle state, so the captions set below must match the
        ' string compared here.
        If Button2.Text = "Show password" Then
            TextBox1.PasswordChar = ""
            TextBox2.PasswordChar = ""

            Button2.Text = "Hide password"
        Else
            Button2.Text = "Show password"
            TextBox1.PasswordChar = "*"
            TextBox2.PasswordChar = "*"
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The checks run in order (empty, mismatch, forbidden characters); each shows its own
        ' error and leaves the timer off.
        If TextBox1.Text <> "" Then
            If TextBox1.Text = TextBox2.Text Then

                ' Rejects the password if it contains any of the listed digits or symbols, which
                ' are the same symbols the substitution in Timer1_Tick produces.
                If TextBox1.Text.Contains("1") = True Or TextBox1.Text.Contains("2") = True Or TextBox1.Text.Contains("3") = True Or TextBox1.Text.Contains("4") = True Or TextBox1.Text.Contains("5") = True Or TextBox1.Text.Contains("6") = True Or TextBox1.Text.Contains("7") = True Or TextBox1.Text.Contains("8") = True Or TextBox1.Text.Contains("9") = True Or TextBox1.Text.Contains("0") = True Or TextBox1.Text.Contains(".") = True Or TextBox1.Text.Contains("/") = True Or TextBox1.Text.Contains(":") = True Or TextBox1.Text.Contains(",") = True Or TextBox1.Text.Contains("'") = True Or TextBox1.Text.Contains(")") = True Or TextBox1.Text.Contains("(") = True Or TextBox1.Text.Contains("-") = True Or TextBox1.Text.Contains("_") = True Or TextBox1.Text.Contains("^") = True Or TextBox1.Text.Contains("=") = True Or TextBox1.Text.Contains("[") = True Or TextBox1.Text.Contains("]") = True Or TextBox1.Text.Contains("%") = True Or TextBox1.Text.Contains("&") = True Or TextBox1.Text.Contains("?") = True Or TextBox1.Text.Contains(">") = True Or TextBox1.Text.Contains("<") = True Or TextBox1.Text.Contains(";") = True Or TextBox1.Text.Contains("*") = True Or TextBox1.Text.Contains("+") = True Or TextBox1.Text.Contains("°") = True Or TextBox1.Text.Contains("$") = True Or TextBox1.Text.Contains("@") = True Or TextBox1.Text.Contains("#") = True Then
                    MsgBox("The password can contain only letters", MsgBoxStyle.Critical, "Error")

                Else
                    ' Resetting the counter and the salt lets a later run start from scratch.
                    ticks = 0
                    salt = ""
                    testo = Replace(testo, salt, "")
                    Timer1.Enabled = True
                    Label3.Visible = True
                    ' Disabling Button1 stops a second start while the timer is still building the
                    ' salt.
                    Button1.Enabled = False
                    ' prima and dopo must be set before the timer reaches 100, because they are
                    ' joined to the output at that point.
                    prima = ">_;çé*§°^?£$!&(/@#[;:>_!£$%&/()=?^'ìàò,.-è+ù|\£%/)=^'ì'ì?=)(/&%$£ç°§*é_:;@àé§-"
                    dopo = "òàè+ù::,-!£$%&/()=?^?=)(/&%$£!!£%$£&(=?:;ç_°§*é?^=£$%&!/()=?ç;:_°*§ç:;ç_!!££££££:_ç°é*§;:ç_°:ç°é*§°ç_:;çé*§°ç_:((/&$$$=)(/&%ç°§_:é"
                End If

            Else
                MsgBox("The passwords don't match", MsgBoxStyle.Critical, "Error")
            End If
        Else
            MsgBox("Please write a password", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        ' The tick on which ticks equals 100 does the saving; each of the 100 earlier ticks
        ' appended one digit, so salt is 100 characters long here.
        If ticks = 100 Then
            ' Every replacement is a symbol, not a digit, so the order of these lines does not
            ' matter; for example "12" becomes "%>".
            salt = Replace(salt, "0", "\")
            salt = Replace(salt, "1", "%")
            salt = Replace(salt, "2", ">")
            salt = Replace(salt, "3", "<")
            salt = Replace(salt, "4", "_")
            salt = Replace(salt, "5", "-")
            salt = Replace(salt, "6", "°")
            salt = Replace(salt, "7", "[")
            salt = Replace(salt, "8", "#")
            salt = Replace(salt, "9", "@")



            ' Reads the password at save time rather than at click time, so edits made while the
            ' timer runs are included.
            testo = TextBox1.Text

            ' Each lowercase letter maps to a symbol that no later line replaces, so no character
            ' is changed twice; for example "cab" becomes ":./". Uppercase letters pass through
            ' unchanged.
            testo = Replace(testo, "a", ".")
            testo = Replace(testo, "b", "/")
            testo = Replace(testo, "c", ":")
            testo = Replace(testo, "d", ",")
            testo = Replace(testo, "e", "'")
            testo = Replace(testo, "f", ")")
            testo = Replace(testo, "g", "(")
            testo = Replace(testo, "h", "-")
            testo = Replace(testo, "i", "_")
            testo = Replace(testo, "l", "^")
            testo = Replace(testo, "m", "=")
            testo = Replace(testo, "n", "[")
            testo = Replace(testo, "o", "]")
            testo = Replace(testo, "p", "%")
            testo = Replace(testo, "q", "&")
            testo = Replace(testo, "r", "?")
            testo = Replace(testo, "s", ">")
            testo = Replace(testo, "t", "<")
            testo = Replace(testo, "u", ";")
            testo = Replace(testo, "v", "+")
            testo = Replace(testo, "z", "°")
            testo = Replace(testo, "w", "*")
            testo = Replace(testo, "y", "$")
            testo = Replace(testo, "k", "@")
            testo = Replace(testo, "j", "#")

            ' The saved text is laid out as the fixed prefix, the 100-character salt, the encoded
            ' password and the fixed suffix.
            testo = prima & salt & testo & dopo
            ' The directories are created before the writes, and WriteAllText with False
            ' overwrites any earlier files.
            My.Computer.FileSystem.CreateDirectory("C:\hidebox")
            My.Computer.FileSystem.CreateDirectory("C:\hidebox\braavos")
            My.Computer.FileSystem.CreateDirectory("C:\hidebox\tyrion")
            My.Computer.FileSystem.WriteAllText("C:\hidebox\braavos\braavos.txt", testo, False)
            My.Computer.FileSystem.WriteAllText("C:\hidebox\tyrion\tyrion.txt", salt, False)
            My.Computer.FileSystem.WriteAllText("C:\hidebox\Hello.txt", "Hi and thank you for downloading HideBox, visit my site (http://www.author-site.example). Enjoy the program!", False)
            Dim folderChiusa As New System.IO.DirectoryInfo("C:\hidebox\braavos")
            ' Attributes is set to Hidden only after the files have been written.
            folderChiusa.Attributes = IO.FileAttributes.Hidden
            Dim folderChiusa2 As New System.IO.DirectoryInfo("C:\hidebox\tyrion")
            folderChiusa2.Attributes = IO.FileAttributes.Hidden
            Dim folderChiusa3 As New System.IO.DirectoryInfo("C:\hidebox")
            folderChiusa3.Attributes = IO.FileAttributes.Hidden
            Form3.Show()
            Visible = False
            ' Stopping the timer after the hand-off makes this branch run once per click.
            Timer1.Enabled = False

        Else

            Dim Generatore As New Random
            Randomize()
            ' Next(1, 9) excludes its upper bound, so each digit is 1 through 8.
            digit = Generatore.Next(1, 9)
            salt = salt & digit
            ticks = ticks + 1
        End If
    End Sub
End Class
