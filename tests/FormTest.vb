<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own default form instances on one thread with a message loop, as the
''' program does (default instances belong to the thread that makes them), and puts the
''' registry options back as they were after each test.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Private Const ProgramKey As String = "SOFTWARE\Memory Monitor"
    Protected Const OptionsKey As String = ProgramKey & "\Options"
    Private Shared ReadOnly Host As Control = StartUiThread()
    Private ReadOnly saved As Dictionary(Of String, Object)
    Private ReadOnly hadProgramKey As Boolean = Registry.CurrentUser.OpenSubKey(ProgramKey) IsNot Nothing

    Private Shared Function StartUiThread() As Control
        Dim made As New ManualResetEventSlim()
        Dim loopHost As Control = Nothing
        Dim ui As New Thread(Sub()
                                 loopHost = New Control()
                                 Dim handle As IntPtr = loopHost.Handle
                                 made.Set()
                                 Application.Run()
                             End Sub)
        ui.IsBackground = True
        ui.Start()
        made.Wait()
        ' Every Form1 leaves two endless workers behind; the pool must still serve the rest.
        ThreadPool.SetMinThreads(64, 64)
        Return loopHost
    End Function

    Protected Shared ReadOnly Property Full As Form1
        Get
            Return My.MyProject.Forms.Form1
        End Get
    End Property

    Protected Shared ReadOnly Property Mini As Form2
        Get
            Return My.MyProject.Forms.Form2
        End Get
    End Property

    Protected Sub New()
        Using key = Registry.CurrentUser.OpenSubKey(OptionsKey)
            If key IsNot Nothing Then saved = key.GetValueNames().ToDictionary(Function(n) n, Function(n) key.GetValue(n))
        End Using
    End Sub

    Protected Shared Sub Ui(action As Action)
        Host.Invoke(action)
    End Sub

    Protected Shared Function Ui(Of T)(read As Func(Of T)) As T
        Return CType(Host.Invoke(read), T)
    End Function

    ''' <summary>Waits for what the workers, timers and window manager do in their own time.</summary>
    Protected Shared Function Eventually(condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Do
            If Ui(condition) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now < deadline
        Return False
    End Function

    Protected Shared Sub SetOptions(ParamArray namesAndValues() As String)
        For i As Integer = 0 To namesAndValues.Length - 1 Step 2
            Registry.SetValue("HKEY_CURRENT_USER\" & OptionsKey, namesAndValues(i), namesAndValues(i + 1))
        Next
    End Sub

    Protected Shared Function GetOption(name As String) As Object
        Return Registry.GetValue("HKEY_CURRENT_USER\" & OptionsKey, name, Nothing)
    End Function

    ''' <summary>Calls one of a form's private event handlers, as the event it handles would.</summary>
    Protected Shared Sub Raise(form As Object, handler As String, e As EventArgs)
        form.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form, e})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Off again for the next Load, during which Mono runs the workers' Invoke on their own threads.
        Ui(Sub()
               Control.CheckForIllegalCrossThreadCalls = False
               My.MyProject.Forms.frmOptions = Nothing
               My.MyProject.Forms.Form2 = Nothing
               My.MyProject.Forms.Form1 = Nothing
           End Sub)
        Registry.CurrentUser.DeleteSubKeyTree(If(hadProgramKey, OptionsKey, ProgramKey), False)
        If saved IsNot Nothing Then
            Using key = Registry.CurrentUser.CreateSubKey(OptionsKey)
                For Each value In saved
                    key.SetValue(value.Key, value.Value)
                Next
            End Using
        End If
    End Sub

End Class
