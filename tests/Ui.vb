Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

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
        ' a dialog closed by the last posted call ends its modal loop first
        WaitFor(Function() Not posted, 10, "the last posted call to return")
        postFailure = Nothing
        posted = True
        host.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   postFailure = ex
                                               End Try
                                               posted = False
                                           End Sub))
    End Sub

    Private postFailure As Exception
    Private posted As Boolean

    ''' <summary>
    ''' Waits up to seconds for condition, checked on the UI thread, and fails if it never holds.
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10, Optional ByVal what As String = "condition")
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If postFailure IsNot Nothing Then Throw New Exception("in a posted call", postFailure)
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
End Module
