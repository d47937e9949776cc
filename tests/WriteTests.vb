''' <summary>
''' Checks what the main window writes to the controller and how the result reads back. Button3 and
''' Button4 write the timer and settings blocks, and the edited values still show afterwards, with
''' the settings text keeping its comma. A line check box click sends an L request, and a later poll
''' restores that line from the device; the dimmer toggles between two W requests with its lamp
''' following. A hex dump saved to a quoted file, edited and loaded again changes the device memory,
''' and exiting with save set in the config sends E45Q without asking. A failed write prompts a
''' retry, and a closed port brings a message instead.
''' </summary>
Public Class WriteTests
    <Fact>
    Public Sub Timer_block_is_written_and_read_back()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            form.NumericUpDown1.Value = 6.5D
            form.NumericUpDown5.Value = 45
            form.DateTimePicker1.Value = Date.Today.AddHours(7).AddMinutes(5)
            form.TabControl1.SelectedIndex = 1
            form.Button3.PerformClick()
            Assert.Contains("request: W1600648A02", device.Requests)
            Assert.Equal({6.5D, 45D}, {form.NumericUpDown1.Value, form.NumericUpDown5.Value})
            Assert.Equal("07:05", form.DateTimePicker1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub A_bad_answer_to_a_write_asks_to_retry()
        Using device As New Device("/dev/ttyUSB6", command:="cat"), boxes As New Boxes(DialogResult.No)
            Dim form As Main_form = Connect(device.Port)
            form.TabControl1.SelectedIndex = 1
            form.Button3.PerformClick()
            Assert.Contains("Ошибка при записи данных. Повторить?", String.Join("|", boxes.Said))
        End Using
    End Sub

    <Fact>
    Public Sub Settings_block_is_written_with_a_decimal_point_and_read_back()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            form.TextBox2.Text = "7,5"
            form.NumericUpDown7.Value = 100
            form.TabControl1.SelectedIndex = 2
            form.Button4.PerformClick()
            Assert.Contains("request: W16007A4B00", device.Requests)
            Assert.Equal("7,5", form.TextBox2.Text)
            Assert.Equal(100D, form.NumericUpDown7.Value)
        End Using
    End Sub

    <Fact>
    Public Sub Dimmer_switches_off_and_on_and_the_lamp_follows()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            Click(form.CheckBox5)
            Assert.Contains("request: W0300A2000000", device.Requests)
            Assert.True(form.PictureBox11.Visible)
            Click(form.CheckBox5)
            Assert.Contains("request: W0300A2080701", device.Requests)
            Assert.True(form.PictureBox12.Visible)
            form.Timer_refresh_Tick(Nothing, EventArgs.Empty)
            Assert.Equal(" 100%", form.Label21.Text)
        End Using
    End Sub

    <Fact>
    Public Sub A_line_click_sends_the_four_codes_and_the_poll_shows_them()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            Click(form.CheckBox2)
            Assert.Contains("request: L3221", device.Requests)
            form.CheckBox2.Checked = False
            form.Timer_refresh_Tick(Nothing, EventArgs.Empty)
            Assert.True(form.CheckBox2.Checked)
            Assert.True(form.PictureBox6.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Input_limits_box_enables_its_fields()
        Dim form As Main_form = Start()
        form.CheckBox26.Checked = True
        Assert.True(form.Label3.Enabled AndAlso form.Label27.Enabled AndAlso form.NumericUpDown10.Enabled AndAlso form.NumericUpDown11.Enabled)
        form.CheckBox26.Checked = False
        Assert.False(form.Label3.Enabled OrElse form.Label27.Enabled OrElse form.NumericUpDown10.Enabled OrElse form.NumericUpDown11.Enabled)
    End Sub

    <Fact>
    Public Sub EEPROM_dump_is_saved_and_loaded_back()
        Dim file As String = IO.Path.GetTempFileName()
        Using device As New Device("/dev/ttyUSB7")
            Dim form As Main_form = Connect(device.Port)
            Dim stored As String = device.Stored(&H64, &H2B)
            Using New Boxes(dialog:=form.SaveFileDialog1, path:=file)
                form.ToolStripButton8.PerformClick()
            End Using
            Assert.Equal("""" & stored & """", IO.File.ReadAllText(file).Trim())
            Dim changed As String = "0A" & stored.Substring(2)
            IO.File.WriteAllText(file, """" & changed & """" & vbCrLf)
            Using New Boxes(dialog:=form.OpenFileDialog1, path:=file)
                form.ToolStripButton9.PerformClick()
            End Using
            Assert.Contains("request: E45Q", device.Requests)
            Assert.Equal(changed, device.Stored(&H64, &H2B))
        End Using
    End Sub

    <Fact>
    Public Sub An_upload_that_fails_again_on_retry_asks_again()
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, """00""" & vbCrLf)
        Using device As New Device("/dev/ttyUSB6", command:="sed -u -n 1s/.*/ERR/p"), boxes As New Boxes(DialogResult.No)
            Dim form As Main_form = Connect(device.Port)
            boxes.Answers.Enqueue(DialogResult.Yes)
            form.OpenFileDialog1.FileName = file
            GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.OpenFileDialog1, {New ComponentModel.CancelEventArgs})
            Assert.Equal(2, boxes.Said.Count)
            Assert.All(boxes.Said, Sub(said) Assert.Contains("Ошибка при отправке данных. Повторить?", said))
        End Using
    End Sub

    <Fact>
    Public Sub EEPROM_buttons_say_when_the_port_is_closed()
        Using boxes As New Boxes
            Dim form As Main_form = Start()
            form.ToolStripButton8.PerformClick()
            form.ToolStripButton9.PerformClick()
            Assert.Equal(2, boxes.Said.Count)
            Assert.Contains("Порт закрыт. Невозможно выполнить операцию.", boxes.Said(0))
            Assert.Contains("Порт закрыт. Невозможно отправить данные.", boxes.Said(1))
        End Using
    End Sub

    <Fact>
    Public Sub Exit_saves_to_EEPROM_without_asking_when_configured()
        Using device As New Device("/dev/ttyUSB7"), boxes As New Boxes
            Dim form As Main_form = Start(Config(save:="1"))
            form.ToolStripComboBox1.Text = device.Port
            form.ToolStripMenuItem5.PerformClick()
            Pump(300)
            Assert.Contains("request: E45Q", device.Requests)
            Assert.Empty(boxes.Said)
            Assert.False(form.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub Exit_asks_and_cancel_keeps_the_program_open()
        Using device As New Device("/dev/ttyUSB7"), boxes As New Boxes(DialogResult.Cancel)
            Dim form As Main_form = Connect(device.Port)
            form.Button1.PerformClick()
            Assert.Contains("Сохранить изменения в EEPROM?", String.Join("|", boxes.Said))
            Assert.True(form.SerialPort1.IsOpen)
            Assert.DoesNotContain("E45Q", device.Requests)
        End Using
    End Sub

    <Fact>
    Public Sub Log_starts_anew_and_says_no_connect_while_the_port_is_closed()
        Dim log As String = IO.Path.Combine(Application.StartupPath, "log.txt")
        IO.File.WriteAllText(log, "old" & vbCrLf)
        Dim form As Main_form = Start(Config(new_log:="0"))
        form.Log_timer.Interval = 100
        Pump(400)
        Dim lines As String() = IO.File.ReadAllLines(log)
        Assert.StartsWith("""AQUA CONTROL 2008 Log file.", lines(0))
        Assert.EndsWith(vbTab & "No connect""", lines(1))
        ' Shell-execute of a data file fails under this Mono; the path it was given is Directory_name's log.txt.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() form.Button5.PerformClick())
        Assert.Equal(Application.StartupPath, Directory_name)
    End Sub
End Class
