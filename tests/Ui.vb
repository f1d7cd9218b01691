Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's forms live on one thread of their own with its message loop, as in the program;
''' My.Forms gives each thread its own default instances, so tests reach them through Run.
''' </summary>
Friend Module Ui

    Private _marshal As Control
    Private _loopThread As Thread

    ''' <summary>Starts the thread, and again once a test has ended its loop with Application.Exit.</summary>
    Private Sub EnsureThread()
        If _loopThread IsNot Nothing AndAlso _loopThread.IsAlive Then Return
        Dim ready As New ManualResetEventSlim()
        _loopThread = New Thread(Sub()
                                     _marshal = New Control()
                                     _marshal.CreateControl()
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        _loopThread.IsBackground = True
        _loopThread.SetApartmentState(ApartmentState.STA)
        _loopThread.Start()
        ready.Wait()
    End Sub

    ''' <summary>Waits until Application.Exit has ended the forms' loop; the next Run starts another.</summary>
    Public Sub WaitForExit()
        _loopThread.Join()
    End Sub

    Public Function Run(Of T)(work As Func(Of T)) As T
        EnsureThread()
        Return CType(_marshal.Invoke(work), T)
    End Function

    Public Sub Run(work As Action)
        EnsureThread()
        _marshal.Invoke(work)
    End Sub

    ''' <summary>Settings at their defaults, changed as given and saved, then the main window shown anew.</summary>
    Public Function StartMain(Optional configure As Action(Of Global.My.MySettings) = Nothing) As TordaLor.Main
        Return Run(Function()
                       AppHost.Forms.Main2.Dispose()
                       ' Mono's Reset resets only the values already read from the saved file.
                       Dim loaded = AppHost2.Options.first
                       AppHost2.Options.Reset()
                       AppHost2.Options.startup = False
                       If configure IsNot Nothing Then configure(AppHost2.Options)
                       AppHost2.Options.Save()
                       Dim main = AppHost.Forms.Main2
                       main.Show()
                       Return main
                   End Function)
    End Function

    ''' <summary>Calls a private member of the main window on the forms' thread.</summary>
    Public Function CallPrivate(main As TordaLor.Main, name As String, ParamArray args As Object()) As Object
        Dim method = GetType(TordaLor.Main).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Return Run(Function() method.Invoke(main, args))
    End Function

    Public Function PrivateField(main As TordaLor.Main, name As String) As Object
        Return GetType(TordaLor.Main).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main)
    End Function

End Module
