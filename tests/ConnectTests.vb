''' <summary>
''' Drives the main window against a serial device to check the ways a port gets connected: choosing
''' it in the tool strip, searching with ToolStripButton10, and opening it from aqua.cfg at start. A
''' successful connect sends N4EQ, loads the stored settings, polls once, writes a log line matching
''' the shown temperature and starts Timer_refresh, while a port where nothing answers leaves
''' Button2 disabled. The tests call Timer_refresh_Tick and TabControl1_Click directly, so a poll or
''' a tab's read runs at once. Readings are compared after turning points into commas, and each lamp
''' shows its even-numbered picture when on and its odd one when off.
''' </summary>
Public Class ConnectTests
    <Fact>
    Public Sub Choosing_the_port_connects_reads_settings_polls_and_logs()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            Assert.True(form.SerialPort1.IsOpen)
            Assert.True(form.Button2.Enabled)
            Assert.Contains("request: N4EQ", device.Requests)
            Assert.Equal(7D, form.NumericUpDown1.Value)
            Assert.Equal("25,3", form.TextBox5.Text.Replace(".", ","))
            Assert.Contains(vbTab & "t= " & form.TextBox5.Text, IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "log.txt")))
            Assert.True(form.Timer_refresh.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub A_port_where_nothing_answers_says_so_and_keeps_the_clock_button_off()
        Using device As New Device("/dev/ttyUSB6", command:="sleep 600"), boxes As New Boxes
            Dim form As Main_form = Connect(device.Port)
            Assert.Contains("Микроконтроллер не ответил.", String.Join("|", boxes.Said))
            Assert.False(form.Button2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Search_finds_the_controller_and_connects()
        Using device As New Device("/dev/ttyUSB7"), boxes As New Boxes
            Dim form As Main_form = Start()
            form.ToolStripButton10.PerformClick()
            Assert.Contains("Контроллер найден на /dev/ttyUSB7", String.Join("|", boxes.Said))
            Assert.Equal("/dev/ttyUSB7", form.SerialPort1.PortName)
            Assert.True(form.SerialPort1.IsOpen)
            Assert.True(form.Button2.Enabled)
            ' Found again on the port already chosen, it connects again.
            form.ToolStripButton10.PerformClick()
            Assert.True(form.SerialPort1.IsOpen)
            Assert.True(form.Button2.Enabled)
            Assert.True(form.Timer_refresh.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub A_controller_that_falls_silent_after_the_probe_lets_connect_and_set_clock_return()
        Using device As New Device("/dev/ttyUSB6", command:="sed -u -n 1s/.*/ERR/p")
            Dim form As Main_form = Connect(device.Port)
            Assert.True(form.Timer_refresh.Enabled)
            form.Button2.PerformClick()
            Assert.Equal(Cursors.Default, form.Cursor)
        End Using
    End Sub

    <Fact>
    Public Sub Set_clock_sends_the_current_time()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            Dim now As Date = Date.Now
            form.Button2.PerformClick()
            Assert.Matches("request: T" & now.ToString("HH").Substring(0, 1) & "[0-9A-F]{5}[0-9A-F]{2}Q", device.Requests)
            Assert.Contains("clock set to " & now.Hour & ":", device.Requests)
        End Using
    End Sub

    <Fact>
    Public Sub Poll_shows_the_readings_lines_and_lamps()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            form.Timer_refresh_Tick(Nothing, EventArgs.Empty)
            Assert.Equal({"25,3", "7,12", "12,6", "10,5"}, {form.TextBox5.Text, form.TextBox6.Text, form.TextBox7.Text, form.TextBox8.Text}.Select(Function(t) t.Replace(".", ",")))
            Assert.Equal("mA", form.Label16.Text)
            Assert.Equal(" 80%", form.Label21.Text)
            ' Line codes 03 00 02 01: on, off + second box, on + second box, off.
            Assert.Equal({True, False, True, False, True}, {form.CheckBox1, form.CheckBox2, form.CheckBox3, form.CheckBox4, form.CheckBox5}.Select(Function(c) c.Checked))
            Assert.Equal({False, True, True, False}, {form.CheckBox7, form.CheckBox8, form.CheckBox9, form.CheckBox10}.Select(Function(c) c.Checked))
            Assert.Equal({True, False, True, False, True}, {form.PictureBox4, form.PictureBox6, form.PictureBox8, form.PictureBox10, form.PictureBox12}.Select(Function(p) p.Visible))
            Assert.Equal({False, True, False, True, False}, {form.PictureBox3, form.PictureBox5, form.PictureBox7, form.PictureBox9, form.PictureBox11}.Select(Function(p) p.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub Settings_tabs_show_the_stored_blocks()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            form.TabControl1.SelectedIndex = 2
            form.TabControl1_Click(Nothing, EventArgs.Empty)
            Assert.Equal({7D, 7.5D, 24D, 26D, 30D}, {form.NumericUpDown1, form.NumericUpDown2, form.NumericUpDown3, form.NumericUpDown4, form.NumericUpDown5}.Select(Function(n) n.Value))
            Assert.Equal({"08:00", "10:30", "20:00", "22:30", "09:15", "21:45"}, {form.DateTimePicker1, form.DateTimePicker2, form.DateTimePicker3, form.DateTimePicker4, form.DateTimePicker5, form.DateTimePicker6}.Select(Function(d) d.Value.ToString("HH:mm")))
            Assert.Equal({"12,5", "3,5", "mA"}, {form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text})
            Assert.True(form.CheckBox26.Checked)
            Assert.True(form.CheckBox6.Checked)
            Assert.Equal(2, form.ComboBox2.SelectedIndex)
            Assert.Equal({25D, 80D, 6.8D, 7.2D, 2D, 18D}, {form.NumericUpDown6, form.NumericUpDown7, form.NumericUpDown8, form.NumericUpDown9, form.NumericUpDown10, form.NumericUpDown11}.Select(Function(n) Math.Round(n.Value, 2)))
        End Using
    End Sub

    <Fact>
    Public Sub Start_opens_the_configured_port()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Start(Config(open:="1", port:=device.Port))
            Assert.True(form.SerialPort1.IsOpen)
            Assert.True(form.Button2.Enabled)
            Assert.Contains("request: R0E0090", device.Requests)
        End Using
    End Sub
End Class
