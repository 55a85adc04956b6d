''' <summary>
''' Runs each test on one thread with a message loop, as the program runs, and acts on the windows
''' the program opens.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Friend Module Ui
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    ''' <summary>The texts of the message boxes closed while the test ran, in order.</summary>
    Friend ReadOnly Messages As New List(Of String)
    ''' <summary>The Debug.Print lines written while the test ran.</summary>
    Friend ReadOnly Lines As New List(Of String)
    Private output As String

    Sub New()
        Dim thread As New Threading.Thread(Sub()
                                               For Each item As Action In Work.GetConsumingEnumerable()
                                                   item()
                                               Next
                                           End Sub) With {.IsBackground = True}
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Trace.Listeners.Add(New LineListener)
    End Sub

    ''' <summary>Runs body on the UI thread with the stand-ins' settings "NAME=value", others cleared.</summary>
    Friend Sub Run(body As Action, ParamArray settings As String())
        For Each name As String In {"OPOS_DEVICES", "OPOS_REC_LINE_CHARS", "OPOS_REC_PAPERCUT", "OPOS_PTR_STATUS", "CAMERA_ACCOUNT", "CAMERA_DEVICES"}
            Environment.SetEnvironmentVariable(name, Nothing)
        Next
        For Each setting As String In settings
            Dim pair As String() = setting.Split("="c)
            Environment.SetEnvironmentVariable(pair(0), pair(1))
        Next
        output = Path.GetTempFileName()
        File.Delete(output)
        Environment.SetEnvironmentVariable("OPOS_OUTPUT", output)
        Environment.SetEnvironmentVariable("OPOS_DRAWER_OPEN_MS", "100")
        Messages.Clear()
        Lines.Clear()
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        Work.Add(Sub()
                     Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
                     Dim closer As New Timer With {.Interval = 50}
                     AddHandler closer.Tick, Sub() CloseMessages()
                     closer.Start()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     closer.Dispose()
                     For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                         form.Close()
                     Next
                     done.Set()
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub CloseMessages()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If form.GetType().Name = "MessageBoxForm" AndAlso form.Visible Then
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                form.Close()
            End If
        Next
    End Sub

    ''' <summary>What the printer and drawer stand-ins wrote during the test.</summary>
    Friend Function Printed() As String
        Return If(File.Exists(output), File.ReadAllText(output), "")
    End Function

    ''' <summary>MainDlg's default instance, shown, with ldn typed in its box.</summary>
    Friend Function MainDlg(Optional ldn As String = "Unit1") As Form
        Dim forms As Object = GetType(VB.NET_Sample.MainDlg).Assembly.GetType("VB.NET_Sample.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim main As Form = CType(forms.GetType().GetProperty("MainDlg").GetValue(forms), Form)
        main.Show()
        Find(main, "txtLDN").Text = ldn
        Return main
    End Function

    Friend Function Find(form As Control, name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    Friend Sub Click(form As Control, name As String)
        CType(Find(form, name), Button).PerformClick()
    End Sub

    ''' <summary>Once a window titled title shows (as a modal one does, later), hands it to act.</summary>
    Friend Sub Expect(title As String, act As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim form As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = title AndAlso f.Visible)
                                   If form Is Nothing Then Return
                                   timer.Dispose()
                                   act(form)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Picks path in the next file dialog, as a user types it and presses Open.</summary>
    Friend Sub PickFile(title As String, path As String)
        Expect(title, Sub(dialog)
                          ' Mono's dialog makes its thumbnails on the message loop first, as a user waits for them.
                          Wait(1000)
                          Controls(Of ComboBox)(dialog).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = path
                          Controls(Of Button)(dialog).First(Function(b) b.Text = "Open").PerformClick()
                      End Sub)
    End Sub

    Private Function Controls(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.OfType(Of T).Concat(parent.Controls.Cast(Of Control).SelectMany(Function(c) Controls(Of T)(c)))
    End Function

    ''' <summary>Runs the message loop until done gives True, for 5 seconds at most.</summary>
    Friend Sub Pump(done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(5)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Friend Sub Wait(milliseconds As Integer)
        Dim start As Date = Now
        Pump(Function() Now > start.AddMilliseconds(milliseconds))
    End Sub

    ''' <summary>Runs the message loop until the program has written line with Debug.Print.</summary>
    Friend Sub WaitFor(line As String)
        Pump(Function() Lines.Contains(line))
    End Sub

    Private Class LineListener
        Inherits TraceListener

        Public Overrides Sub Write(message As String)
            Lines.Add(message)
        End Sub

        Public Overrides Sub WriteLine(message As String)
            Lines.Add(message)
        End Sub
    End Class
End Module
