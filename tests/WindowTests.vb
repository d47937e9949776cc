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
        Assert.Equal(2000, form.Timer_refresh.Interval)
        Assert.False(form.Log_timer.Enabled)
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
            dial.Button1.PerformClick()
            Assert.Contains("NO CARRIER", String.Join("|", boxes.Said))
            Assert.False(form.SerialPort1.IsOpen)
            dial.TextBox1.Text = "123456"
            dial.Button1.PerformClick()
            Assert.Equal("Соединение установлено", form.ToolStripStatusLabel1.Text)
            Assert.True(form.ToolStripButton5.Enabled AndAlso form.Button2.Enabled)
            Assert.False(form.ToolStripComboBox1.Enabled OrElse form.ToolStripButton2.Enabled)
            Assert.Equal("25,3", form.TextBox5.Text.Replace(".", ","))
            form.ToolStripButton5.PerformClick()
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal(500, form.SerialPort1.ReadTimeout)
            Assert.True(form.ToolStripComboBox1.Enabled AndAlso form.ToolStripButton2.Enabled AndAlso form.ToolStripButton1.Enabled)
        End Using
    End Sub
End Class
