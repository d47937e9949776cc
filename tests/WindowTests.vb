''' <summary>
''' Drives the main window and its dialogs through xunit facts; Start writes aqua.cfg from Config
''' before opening the window. Facts that need a controller open a Device on a pseudo-terminal. A
''' Boxes instance answers message boxes and keeps their text, so a fact can check what the program
''' said. Each fact clicks and edits controls in order, then checks the saved file, timers, control
''' states or the requests the device logged.
''' </summary>
Public Class WindowTests
    <Fact>
    Public Sub Program_settings_are_saved_applied_and_read_at_the_next_start()
        Dim form As Main_form = Start(Config(refresh:="5", logging:="1"))
        Forms.Setup_program.Show()
        Forms.Setup_program.NumericUpDown8.Value = 2
        Forms.Setup_program.CheckBox4.Checked = False
        Forms.Setup_program.Button1.PerformClick()
        Dim cfg As String() = IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "aqua.cfg"))
        Assert.Equal(Config(refresh:="2", logging:="0"), cfg)
        ' A refresh of 2 seconds times 1000 gives 2000 ms.
        Assert.Equal(2000, form.Timer_refresh.Interval)
        Assert.False(form.Log_timer.Enabled)
        ' Clearing the default instance makes the next Show build a fresh window, which reads
        ' aqua.cfg again.
        Forms.Main_form = Nothing
        Forms.Main_form.Show()
        Assert.Equal(2000, Forms.Main_form.Timer_refresh.Interval)
    End Sub

    <Fact>
    Public Sub Dialing_connects_a_wrong_number_says_no_carrier_and_hang_up_restores()
        Using device As New Device("/dev/ttyUSB8", number:="123456"), boxes As New Boxes
            Dim form As Main_form = Start()
            form.ToolStripButton2.PerformClick()
            Dim dial As Dial = Forms.Dial
            dial.ComboBox1.Text = device.Port
            dial.TextBox1.Text = "555"
            ' Dialing 555 gets NO CARRIER from the modem, so Dial shows the reply and closes the
            ' port.
            dial.Button1.PerformClick()
            Assert.Contains("NO CARRIER", String.Join("|", boxes.Said))
            Assert.False(form.SerialPort1.IsOpen)
            dial.TextBox1.Text = "123456"
            dial.Button1.PerformClick()
            Assert.Equal("Соединение установлено", form.ToolStripStatusLabel1.Text)
            Assert.True(form.ToolStripButton5.Enabled AndAlso form.Button2.Enabled)
            Assert.False(form.ToolStripComboBox1.Enabled OrElse form.ToolStripButton2.Enabled)
            ' The reading comes from memory.hex through the first refresh. Replacing the dot keeps
            ' the check independent of the decimal separator.
            Assert.Equal("25,3", form.TextBox5.Text.Replace(".", ","))
            form.ToolStripButton5.PerformClick()
            Assert.False(form.SerialPort1.IsOpen)
            ' Hanging up must bring back the 500 ms timeout that Dial raised to 60000.
            Assert.Equal(500, form.SerialPort1.ReadTimeout)
            Assert.True(form.ToolStripComboBox1.Enabled AndAlso form.ToolStripButton2.Enabled AndAlso form.ToolStripButton1.Enabled)
            form.ToolStripButton2.PerformClick()
            Forms.Dial.ComboBox1.Text = device.Port
            Forms.Dial.TextBox1.Text = "123456"
            ' The new ATD line starts with AT, so the device is in modem command mode again and
            ' connects.
            Forms.Dial.Button1.PerformClick()
            Assert.Equal("Соединение установлено", form.ToolStripStatusLabel1.Text)
            Assert.True(form.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub Loader_needs_an_open_port_then_opens_sends_N4EQ_and_stops_polling()
        ' This port matches Config's default, but open "0" keeps it closed until the tool strip
        ' choice.
        Using device As New Device("/dev/ttyUSB7"), boxes As New Boxes
            Dim form As Main_form = Start()
            form.ToolStripButton1.PerformClick()
            Assert.Contains("Порт закрыт. Сначала откройте порт.", String.Join("|", boxes.Said))
            Assert.Empty(Application.OpenForms.OfType(Of Loader))
            form.ToolStripComboBox1.Text = device.Port
            ' Only requests logged after this point are checked.
            Dim before As Integer = device.Requests.Length
            form.ToolStripButton1.PerformClick()
            Pump(300)
            Assert.Single(Application.OpenForms.OfType(Of Loader))
            ' N4EQ is the command N, then its checksum 4E (Asc("N") is 78, hex 4E), then Q.
            Assert.Contains("request: N4EQ", device.Requests.Substring(before))
            Assert.False(form.Timer_refresh.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Calculator_and_About_open_their_windows_About_shows_the_assembly_info()
        Dim form As Main_form = Start()
        form.ToolStripButton6.PerformClick()
        Assert.Single(Application.OpenForms.OfType(Of Calculator))
        form.ToolStripMenuItem4.PerformClick()
        Dim about As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1).Single()
        Dim program As Assembly = GetType(Main_form).Assembly
        ' My.Application.Info reads these same assembly attributes, so the window must match them.
        Assert.Equal("О программе " & program.GetCustomAttribute(Of AssemblyTitleAttribute).Title, about.Text)
        Assert.Equal("Версия " & program.GetName().Version.ToString(), about.LabelVersion.Text)
        Assert.Equal(program.GetCustomAttribute(Of AssemblyCopyrightAttribute).Copyright, about.LabelCopyright.Text)
        Assert.Equal(program.GetCustomAttribute(Of AssemblyDescriptionAttribute).Description, about.TextBoxDescription.Text)
    End Sub

    <Fact>
    Public Sub Help_hands_the_manual_beside_the_exe_to_the_viewer()
        Dim form As Main_form = Start()
        Assert.True(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Aqua Control 2008 Manual.chm")))
        ' Shell-execute of a data file fails under this Mono, so each click ends in Win32Exception.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() form.ToolStripButton4.PerformClick())
        ' The menu item reaches the same viewer call as the tool-strip button.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() form.ToolStripMenuItem3.PerformClick())
    End Sub
End Class
