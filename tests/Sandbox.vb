Imports System.Threading

' Controls and workers share one UI thread, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A temp folder for the files a test makes and a shown Form for its control; both go on Dispose.
''' Background workers report back to the test's own thread, run by Pump: Mono's
''' WindowsFormsSynchronizationContext posts through a control of the thread that first made one.
''' </summary>
Public Class Sandbox
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "zippo-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly _Context As SynchronizationContext = SynchronizationContext.Current
    Private ReadOnly _Form As Form
    Private Shared ReadOnly Posted As New Concurrent.ConcurrentQueue(Of Action)

    Private Class PumpedContext
        Inherits SynchronizationContext
        Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
            Posted.Enqueue(Sub() d(state))
        End Sub
    End Class

    ''' <summary>
    ''' With no sound device, each question sound of the Accept bar holds a pool thread for seconds,
    ''' and the designer's worker would wait for one.
    ''' </summary>
    Shared Sub New()
        ThreadPool.SetMinThreads(32, 32)
    End Sub

    Sub New(Optional control As Control = Nothing)
        Directory.CreateDirectory(Dir)
        SynchronizationContext.SetSynchronizationContext(New PumpedContext)
        If control IsNot Nothing Then
            _Form = New Form With {.AutoSize = True}
            _Form.Controls.Add(control)
            _Form.Show()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Writes the text, or 300,000 random bytes when there is none, and returns the full path.
    ''' </summary>
    Function MakeFile(name As String, Optional text As String = Nothing) As String
        Dim p As String = Path.Combine(Dir, name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        If text Is Nothing Then
            Dim b(299999) As Byte
            Call New Random(7).NextBytes(b)
            File.WriteAllBytes(p, b)
        Else
            File.WriteAllText(p, text)
        End If
        Return p
    End Function

    ''' <summary>
    ''' Pumps messages and posted callbacks until done; a modal box still open at the time limit
    ''' is closed.
    ''' </summary>
    Shared Sub Pump(done As Func(Of Boolean), Optional seconds As Integer = 120)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Using t As New System.Windows.Forms.Timer With {.Interval = 1000, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   If Date.Now < limit Then Exit Sub
                                   For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) x.Modal).ToList
                                       f.Close()
                                   Next
                               End Sub
            Do Until done()
                If Date.Now > limit Then Throw New TimeoutException
                Dim a As Action = Nothing
                Do While Posted.TryDequeue(a)
                    a()
                Loop
                Application.DoEvents()
                Thread.Sleep(5)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Raises a control's event as Windows Forms does, through its protected On... method.
    ''' </summary>
    Shared Sub Raise(c As Control, method As String, e As EventArgs)
        c.GetType.GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _Form IsNot Nothing Then _Form.Dispose()
        SynchronizationContext.SetSynchronizationContext(_Context)
        Directory.Delete(Dir, True)
    End Sub

End Class
