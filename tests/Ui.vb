Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does, so that its
''' default form instances, timers and dialogs behave as they do for a user.
''' </summary>
Public Module Ui
    Private host As Control

    ''' <summary>
    ''' The port of the monitor stand-in: SQM160_PORT, or 2101.
    ''' </summary>
    Public ReadOnly Property SimPort As String
        Get
            Return If(Environment.GetEnvironmentVariable("SQM160_PORT"), "2101")
        End Get
    End Property

    Private Sub Start()
        If host IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                host = New Control()
                                host.CreateControl()
                                Dim unused = host.Handle
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread and waits for it; an exception in it is thrown here.
    ''' </summary>
    Public Sub Run(ByVal action As Action)
        Start()
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        host.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                               done.Set()
                                           End Sub))
        done.WaitOne()
        If failure IsNot Nothing Then Throw New Exception("on the UI thread", failure)
    End Sub

    Public Function Run(Of T)(ByVal fn As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = fn())
        Return result
    End Function

    ''' <summary>
    ''' Starts action on the UI thread without waiting, for a call that shows a modal dialog.
    ''' </summary>
    Public Sub Post(ByVal action As Action)
        Start()
        ' a posted call whose dialog has closed ends its modal loop before another call is posted
        WaitFor(Function() posted <= Application.OpenForms.Cast(Of Form).Count(Function(f) f.Visible AndAlso f.Modal), 30, "the last posted call to return")
        postFailure = Nothing
        Run(Sub() posted += 1)
        host.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   postFailure = ex
                                               End Try
                                               posted -= 1
                                           End Sub))
    End Sub

    Private postFailure As Exception
    Private posted As Integer

    ''' <summary>
    ''' Waits up to seconds for condition, checked on the UI thread, and fails if it never holds.
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10, Optional ByVal what As String = "condition")
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Dim failure As Exception = postFailure
            postFailure = Nothing
            If failure IsNot Nothing Then Throw New Exception("in a posted call", failure)
            If Run(condition) Then Return
            Thread.Sleep(100)
        Loop While Now < until
        Assert.True(False, "timed out waiting for " & what & "; open: " &
                    Run(Function() String.Join(", ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name & " " & f.Text))))
    End Sub

    ''' <summary>
    ''' The open form of type T, once it is shown.
    ''' </summary>
    Public Function OpenForm(Of T As Form)() As T
        Dim found As T = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                    Return found IsNot Nothing
                End Function, 20, GetType(T).Name)
        Return found
    End Function

    ''' <summary>
    ''' Waits for a message box, presses its button with the given text and returns its message.
    ''' </summary>
    Public Function AnswerMessage(ByVal button As String, Optional ByVal seconds As Double = 20) As String
        Dim box As Form = Nothing
        WaitFor(Function()
                    box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
                    Return box IsNot Nothing
                End Function, seconds, "a message box")
        Return Run(Function()
                       Dim text As String = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                       box.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                       Return text
                   End Function)
    End Function

    ''' <summary>
    ''' Waits for a file dialog, enters path as the file name and presses its Open or Save button,
    ''' or Cancel for no path, and waits until the call that showed it has gone on.
    ''' </summary>
    Public Sub AnswerFileDialog(ByVal path As String)
        Dim dialog As Form = Nothing
        WaitFor(Function()
                    dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
                    Return dialog IsNot Nothing
                End Function, 20, "a file dialog")
        Run(Sub()
                If path Is Nothing Then
                    dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                Else
                    dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                    dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                End If
            End Sub)
        WaitFor(Function() Not dialog.Visible, 20, "the file dialog to close")
    End Sub

    ''' <summary>
    ''' Waits for an input box, types text and presses OK.
    ''' </summary>
    Public Sub AnswerInput(ByVal text As String)
        Dim box As Form = Nothing
        WaitFor(Function()
                    box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Any())
                    Return box IsNot Nothing
                End Function, 20, "an input box")
        Run(Sub()
                box.Controls.OfType(Of TextBox)().First().Text = text
                box.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
    End Sub
End Module
