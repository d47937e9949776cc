''' <summary>
''' Checks what Start takes from aqua.cfg: the refresh value is read as seconds (3 gives 3000 ms)
''' and the log period as minutes (2 gives 120000 ms), both timers run, and the status shows the
''' port closed.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_lists_ports_and_sets_timers_from_aqua_cfg()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Start(Config(refresh:="3", log_period:="2"))
            Assert.Contains("/dev/ttyUSB7", form.ToolStripComboBox1.Items.Cast(Of String))
            Assert.Equal(3000, form.Timer_refresh.Interval)
            Assert.Equal(120000, form.Log_timer.Interval)
            Assert.True(form.Log_timer.Enabled)
            Assert.True(form.Timer_clock.Enabled)
            Assert.Equal("Порт закрыт", form.ToolStripStatusLabel1.Text)
        End Using
    End Sub
End Class
