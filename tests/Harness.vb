Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as it runs itself: the forms' default instances belong to the thread that
''' made them, so every test body runs on one thread with a message loop, and the instrument
''' simulator answers on a pseudo serial line named COM7 in the working folder, as with
''' stubs/start.sh.
''' </summary>
Module Harness
    Private invoker As Control
    Private line As Process
    ' The lines the simulator logs when it is started with --trace.
    Public Received As Concurrent.ConcurrentQueue(Of String)
    ' The tests' working folder, and the place of the files they write.
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "st5520-tests-" & Process.GetCurrentProcess().Id)).FullName

    Public ReadOnly Property Main As Form_Main
        Get
            Return Global.ST5520SampleApplication.My.MyProject.Forms.Form_Main
        End Get
    End Property

    Public ReadOnly Property Settings As Global.ST5520SampleApplication.My.MySettings
        Get
            Return Global.ST5520SampleApplication.My.MySettings.Default
        End Get
    End Property

    Public Sub Run(ByVal body As Action)
        If invoker Is Nothing Then
            Environment.CurrentDirectory = Folder
            AddHandler AppDomain.CurrentDomain.ProcessExit,
                Sub()
                    StopInstrument()
                    invoker.Invoke(New MethodInvoker(AddressOf Application.ExitThread))
                End Sub
            Dim ready As New Threading.ManualResetEvent(False)
            Dim thread As New Threading.Thread(
                Sub()
                    invoker = New Control()
                    invoker.CreateControl()
                    Dim handle = invoker.Handle
                    ready.Set()
                    Application.Run()
                End Sub)
            thread.IsBackground = True
            thread.SetApartmentState(Threading.ApartmentState.STA)
            thread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        invoker.Invoke(New MethodInvoker(
            Sub()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' A fresh start: default settings, a new simulator started with the options (Nothing: a line
    ''' on which nobody answers), and the main window shown, not connected.
    ''' </summary>
    Public Sub Fresh(ParamArray options() As String)
        If Not Main.Btn_rs232c_open.Enabled AndAlso Main.Btn_rs232c_close.Enabled Then Main.Btn_rs232c_close.PerformClick()
        Settings.Reset()
        StartInstrument(options)
        Global.ST5520SampleApplication.My.MyProject.Forms.Form_Main = Nothing
        Main.Show()
        Main.Activate()
    End Sub

    Public Sub Connect()
        Main.Cbx_rs232c_port.SelectedItem = "Serial Port (COM7)"
        Main.Btn_rs232c_open.PerformClick()
    End Sub

    Private Sub StopInstrument()
        If line Is Nothing Then Return
        Process.Start("kill", line.Id.ToString()).WaitForExit()
        line.WaitForExit()
    End Sub

    Private Sub StartInstrument(ByVal options() As String)
        StopInstrument()
        File.Delete(Path.Combine(Folder, "COM7"))
        Dim other = If(options Is Nothing, "EXEC:""sleep 600""",
            "EXEC:""" & String.Join(" ", {"mono", Environment.GetEnvironmentVariable("ST5520_SIMULATOR")}.Concat(options)) & """,pty,raw,echo=0")
        line = Process.Start(New ProcessStartInfo("socat", "pty,link=COM7,raw,echo=0 " & other) With {.UseShellExecute = False, .WorkingDirectory = Folder, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim heard As New Concurrent.ConcurrentQueue(Of String)
        Received = heard
        AddHandler line.ErrorDataReceived, Sub(sender, e) heard.Enqueue(e.Data)
        line.BeginErrorReadLine()
        WaitFor(Function() File.Exists(Path.Combine(Folder, "COM7")))
        If options Is Nothing Then Return
        ' The simulator is up once it answers.
        Dim probe As New RS_232C("COM7", 9600)
        probe.Open()
        WaitFor(Function() probe.SendQueryMsg("*IDN?"))
        probe.Close()
    End Sub

    ''' <summary>Asks the instrument, as the program does, with the header on.</summary>
    Public Function Ask(ByVal query As String) As String
        Main.SendMsg(":HEADER ON")
        Main.SendQueryMsg(query)
        Return Main.GetMsgBuf()
    End Function

    ''' <summary>Lets the window's timers and events run until cond holds or the time is up.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim clock = Stopwatch.StartNew()
        Do Until cond()
            If clock.Elapsed.TotalSeconds > seconds Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs body while the modal dialogs it opens are answered in turn (OK once the answers run
    ''' out), and returns the text of each: a message box's message, another dialog's caption.
    ''' </summary>
    Public Function Answering(ByVal body As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New List(Of Form)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog In Application.OpenForms.Cast(Of Form)().ToList()
                    If dialog.Modal AndAlso dialog.Visible AndAlso Not seen.Contains(dialog) Then
                        seen.Add(dialog)
                        Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        texts.Add(If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog))))
                        Dim answer = If(pending.Count > 0, pending.Dequeue(), Ok)
                        dialog.BeginInvoke(New MethodInvoker(Sub() answer(dialog)))
                    End If
                Next
            End Sub
        timer.Start()
        Try
            body()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    Public ReadOnly Ok As Action(Of Form) = Sub(dialog) dialog.DialogResult = DialogResult.OK
    Public ReadOnly Cancel As Action(Of Form) = Sub(dialog) dialog.DialogResult = DialogResult.Cancel

    ''' <summary>Types a file name into a file dialog and presses its Save or Open button.</summary>
    Public Function ChooseFile(ByVal name As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.GetType() Is GetType(ComboBox) AndAlso box.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "Save" Or button.Text = "Open").PerformClick()
               End Sub
    End Function

    ''' <summary>Calls one of Form_Main's own private functions.</summary>
    Public Function CallPrivate(ByVal name As String, ParamArray args() As Object) As Object
        Return GetType(Form_Main).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, args)
    End Function
End Module
