<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The controller stand-in of stubs/ on a pseudo-terminal, started as stubs/start.sh does.</summary>
Public Class Device
    Implements IDisposable
    Public ReadOnly Port As String
    Public ReadOnly MemoryFile As String = IO.Path.GetTempFileName()
    Private ReadOnly socat As Process
    Private ReadOnly log As New Text.StringBuilder

    ''' <param name="command">What runs behind the port; by default the stand-in, with number as its modem's.</param>
    Public Sub New(ByVal port As String, Optional ByVal number As String = "", Optional ByVal command As String = Nothing)
        Me.Port = port
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        IO.File.Copy(IO.Path.Combine(dir, "memory.hex"), MemoryFile, True)
        Dim ready As String = ""
        If command Is Nothing Then
            command = ("mono " & IO.Path.Combine(dir, "ControllerStub.exe") & " " & MemoryFile & " " & number).TrimEnd()
            ready = "ready"
        End If
        Dim start As New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & port & " ""EXEC:" & command & """")
        start.UseShellExecute = False
        start.RedirectStandardError = True
        socat = Process.Start(start)
        AddHandler socat.ErrorDataReceived, Sub(s, e)
                                                 SyncLock log
                                                     log.AppendLine(e.Data)
                                                 End SyncLock
                                             End Sub
        socat.BeginErrorReadLine()
        Do Until IO.File.Exists(port) AndAlso Requests.Contains(ready)
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>What the stand-in has logged: one "request: ..." line per request.</summary>
    Public ReadOnly Property Requests As String
        Get
            SyncLock log
                Return log.ToString()
            End SyncLock
        End Get
    End Property

    ''' <summary>count bytes from address of the memory file, which the stand-in writes on E.</summary>
    Public Function Stored(ByVal address As Integer, ByVal count As Integer) As String
        Return String.Concat(IO.File.ReadAllLines(MemoryFile)).Substring(address * 2, count * 2)
    End Function

    ''' <summary>Closes the program's windows, then stops the stand-in.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.Main_form = Nothing
        Process.Start("kill", socat.Id.ToString()).WaitForExit()
        socat.WaitForExit()
    End Sub
End Class

''' <summary>Answers each message box with the next of Answers, then with answer, and keeps what each one said; a file dialog picks path.</summary>
Public Class Boxes
    Implements IDisposable
    Public ReadOnly Said As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly answer As DialogResult
    Private ReadOnly dialog As FileDialog, path As String
    Private WithEvents timer As New Timer With {.Interval = 300}

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal dialog As FileDialog = Nothing, Optional ByVal path As String = Nothing)
        Me.answer = answer
        Me.dialog = dialog
        Me.path = path
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.GetType().Name = "DialogForm" Then
                dialog.FileName = path
                GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, {New ComponentModel.CancelEventArgs})
                box.DialogResult = DialogResult.OK
            ElseIf box.GetType().Name.Contains("MessageBox") Then
                Said.Add(String.Join(" ", From f In box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                          Where f.FieldType Is GetType(String) Select CStr(f.GetValue(box))))
                box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), answer)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

Friend Module Program
    Public ReadOnly Property Forms As Aqua_Control_2008.My.MyProject.MyForms
        Get
            Return Aqua_Control_2008.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The lines of aqua.cfg, as ../shared/NOTES.md lists them.</summary>
    Public Function Config(Optional ByVal open As String = "0", Optional ByVal port As String = "/dev/ttyUSB7", Optional ByVal clock As String = "0",
                           Optional ByVal save As String = "0", Optional ByVal refresh As String = "5", Optional ByVal logging As String = "1",
                           Optional ByVal log_period As String = "1", Optional ByVal new_log As String = "1") As String()
        Return {"Aqua Control 2008", open, port, clock, save, refresh, logging, log_period, new_log}
    End Function

    ''' <summary>Writes aqua.cfg beside the exe and opens the main window, as My.Application does.</summary>
    Public Function Start(Optional ByVal cfg As String() = Nothing) As Main_form
        Forms.Main_form = Nothing
        IO.File.WriteAllLines(IO.Path.Combine(Application.StartupPath, "aqua.cfg"), If(cfg, Config()))
        Forms.Main_form.Show()
        Pump(300)
        Return Forms.Main_form
    End Function

    ''' <summary>Runs the program's events for ms milliseconds.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A user's click on a check box: it toggles and raises Click; the write it sends, which the program doesn't wait on, then has time to reach the device.</summary>
    Public Sub Click(ByVal box As CheckBox)
        GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
        Pump(300)
    End Sub

    ''' <summary>Chooses port in the tool strip, as a user does, and returns the main window.</summary>
    Public Function Connect(ByVal port As String) As Main_form
        Dim form As Main_form = Start()
        form.ToolStripComboBox1.Text = port
        Return form
    End Function
End Module
