Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One start of HideBox: My.Application runs, as its Main runs it, on a UI thread of its own. The test's
' steps run on that thread too, where the program's My.Forms default instances live.
Friend Class Session
    Implements IDisposable

    Private pump As Control
    Private failure As Exception
    Private ReadOnly program As Thread

    ' A fresh, empty working folder for a test: the program's C:\ paths become file names in it.
    Shared Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Return folder
    End Function

    Sub New()
        Dim ready As New ManualResetEvent(False)
        program = New Thread(Sub()
                                 Try
                                     pump = New Control()
                                     pump.CreateControl()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                                 ready.Set()
                                 If failure Is Nothing Then My.Application.Run(New String() {})
                             End Sub)
        program.IsBackground = True
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        ready.WaitOne()
        ' The test host swallows an exception on another thread: without this the test would wait forever.
        If failure IsNot Nothing Then Throw New InvalidOperationException("The program's thread did not start", failure)
    End Sub

    Function Ui(Of T)(read As Func(Of T)) As T
        Return CType(pump.Invoke(read), T)
    End Function

    Sub Ui(act As Action)
        pump.Invoke(act)
    End Sub

    ' Clicks without waiting, since the handler may stop in a MsgBox.
    Sub Click(button As Func(Of Button))
        pump.BeginInvoke(New Action(Sub() button().PerformClick()))
    End Sub

    Sub WaitFor(condition As Func(Of Boolean))
        Dim deadline = DateTime.Now.AddSeconds(60)
        Do Until Ui(condition)
            Assert.True(DateTime.Now < deadline, "timed out")
            Thread.Sleep(100)
        Loop
    End Sub

    ' Closes the MsgBox that is open and returns its text, which Mono's message box form keeps in msgbox_text.
    Function Message() As String
        Dim text As String = Nothing
        WaitFor(Function()
                    For Each box As Form In Application.OpenForms
                        If box.GetType().Name = "MessageBoxForm" Then
                            text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                            box.Close()
                            Return True
                        End If
                    Next
                    Return False
                End Function)
        Return text
    End Function

    ' True once the program has closed its main form and ended. Mono can drop the quit message that a closed
    ' main form posts, when its window is gone first, and its message loop then idles on: the closed form counts.
    Function Ended() As Boolean
        Return program.Join(10000) OrElse Ui(Function() My.Application.ApplicationContext.MainForm.IsDisposed)
    End Function

    ' Fills and sends the sign-up window; the second box gets the password again unless verify is given.
    Sub SendSignUp(password As String, Optional verify As String = Nothing)
        Ui(Sub()
               My.Forms.Form2.TextBox1.Text = password
               My.Forms.Form2.TextBox2.Text = If(verify, password)
           End Sub)
        Click(Function() My.Forms.Form2.Button1)
    End Sub

    ' Signs up, then waits for the main window that it opens.
    Sub SignUp(password As String)
        SendSignUp(password)
        WaitFor(Function() My.Forms.Form3.Visible)
    End Sub

    ' Types the password into the login window and clicks one of its buttons.
    Sub UsePassword(password As String, button As Func(Of Button))
        Ui(Sub() My.Forms.Form1.TextBox1.Text = password)
        Click(button)
    End Sub

    Sub LogIn(password As String)
        UsePassword(password, Function() My.Forms.Form1.Button1)
    End Sub

    ' Signs up on a first start, then ends the program from the main window.
    Shared Sub FirstStart(password As String, Optional inMainWindow As Action(Of Session) = Nothing)
        Using program As New Session()
            program.WaitFor(Function() My.Forms.Form2.Visible)
            program.SignUp(password)
            If inMainWindow IsNot Nothing Then inMainWindow(program)
            program.Ui(Sub() My.Forms.Form3.Close())
            Assert.True(program.Ended())
        End Using
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        If program.IsAlive Then Ui(Sub() Application.ExitThread())
        program.Join(10000)
    End Sub
End Class
