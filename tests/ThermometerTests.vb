''' <summary>
''' Exercises the thermometer window opened by ToolStripButton7. With a port open, it shows the
''' sensor's id and a two-byte reading, and it stops Timer_refresh until Button1 closes it. The test
''' writes a block through the main form's own port, with C_summ and a closing Q, then expects
''' Button2's reread to report a sensor error and Button3 to send S53Q. Three reads of the same
''' block are counted in all. With the port closed, the window says so and stays hidden.
''' </summary>
Public Class ThermometerTests
    <Fact>
    Public Sub Thermometer_window_shows_the_sensor_refreshes_activates_and_closes()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            form.ToolStripButton7.PerformClick()
            Dim term As Term_info = Forms.Term_info
            Assert.Equal("28 FF 4C 60 91 16 04 5A", term.TextBox1.Text.Trim())
            Assert.Equal("95 01", term.TextBox2.Text.Trim())
            Assert.Equal("Ошибки не обнаружены", term.ToolStripStatusLabel1.Text)
            Assert.False(form.Timer_refresh.Enabled)
            form.SerialPort1.WriteLine("W01010C01" & C_summ("W01010C01") & "Q")
            Assert.Equal("OK", form.SerialPort1.ReadLine().Trim())
            term.Button2.PerformClick()
            Assert.Equal("МК сообщает об ошибке датчика", term.ToolStripStatusLabel1.Text)
            term.Button3.PerformClick()
            Assert.Contains("request: S53Q", device.Requests)
            Assert.Equal(2, device.Requests.Split({"request: R0B00BD"}, StringSplitOptions.None).Length - 2)
            term.Button1.PerformClick()
            Assert.True(term.IsDisposed)
            Assert.True(form.Timer_refresh.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Thermometer_window_with_the_port_closed_says_so_and_closes()
        Using boxes As New Boxes
            Dim form As Main_form = Start()
            form.ToolStripButton7.PerformClick()
            Pump(300)
            Assert.Contains("Порт закрыт, невозможно прочитать данные", String.Join("|", boxes.Said))
            Assert.False(Forms.Term_info.Visible)
        End Using
    End Sub
End Class
