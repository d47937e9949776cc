' Main window of a desktop tool that talks to a microcontroller over a serial port at 19200 baud,
' using short text commands that end in "Q", some carrying a C_summ checksum. Load reads settings
' from aqua.cfg next to the executable, may connect a saved port, and sets the refresh and log
' timers. Every connection, from the port box or from the search that tries each port in turn,
' goes through ToolStripComboBox1_TextChanged. That handler does the handshake, sets eeprom_save
' and enables Button2, which Refresh_prog needs before it reads the controller's settings into the
' controls. Button1 closes the port and exits, first sending "E45Q" when eeprom_save is 1 and the
' settings or the user allow it.
Partial Public Class Main_form
    Inherits System.Windows.Forms.Form

    Friend WithEvents Timer_refresh As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer_clock As System.Windows.Forms.Timer
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer_wait As System.Windows.Forms.Timer
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Log_timer As System.Windows.Forms.Timer
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton

    Private Sub Main_form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error, such as a missing aqua.cfg or an index past its last line, jumps to error1
        ' and ends the load quietly, leaving the later steps undone.
        On Error GoTo error1

        Directory_name = Application.StartupPath
        Create_port_name()

        ' eeprom_save stays 0 until a handshake succeeds, and Button1 offers the EEPROM save only
        ' when it is 1.
        eeprom_save = 0

        ' delitel divides the raw values that Refresh_prog shows in TextBox2, TextBox3,
        ' NumericUpDown10 and NumericUpDown11, so a raw 250 is shown as 25.
        delitel = 10

        file_name = Directory_name & "\aqua.cfg"
        ' a_set holds one setting per line, indexed from 0. Load reads entries 1 to 7 and, when
        ' logging is on, entry 8; the port handler reads a_set(3) later.
        a_set = System.IO.File.ReadAllLines(file_name)

        If a_set(1) = "1" Then
            SerialPort1.PortName = a_set(2)
            ToolStripComboBox1.Text = a_set(2)
            ' The handler is called directly so that the saved port is opened and checked as part
            ' of loading.
            ToolStripComboBox1_TextChanged(sender, e)
        End If

        If a_set(2) = "1" Then
            Button2_Click(sender, e)
        End If

        Setup_program.NumericUpDown8.Value = Val(a_set(5))

        ' Seconds to milliseconds, so "5" gives 5000. Timer.Interval rejects values below 1, so a
        ' zero or non-numeric entry (Val gives 0) jumps to error1 and skips the log setup.
        Timer_refresh.Interval = Val(a_set(5)) * 1000
        ' Minutes to milliseconds, so "10" gives 600000.
        Log_timer.Interval = Val(a_set(7)) * 60000

        If a_set(6) = "1" Then
            Log_timer.Enabled = True
        Else
            Log_timer.Enabled = False
        End If
        ' AndAlso leaves a_set(8) unread while logging is off. log_clear runs only when logging is
        ' on and that entry is "0".
        If a_set(6) = "1" AndAlso a_set(8) = "0" Then log_clear()

        Exit Sub

error1:

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' With Resume Next, a failed write still reaches the discards. Timer_refresh is stopped
        ' here and is not re-enabled by this handler.
        On Error Resume Next
        Timer_refresh.Enabled = False

        If SerialPort1.IsOpen = False Then
            MsgBox("Порт закрыт. Сначала откройте порт.")
            Exit Sub
        End If

        Loader.Show()

        SerialPort1.WriteLine("N4EQ")
        Wait(200)

        ' The reply to the command is dropped together with any pending output, so none of it is
        ' left for a later read.
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()


    End Sub

    Private Sub Timer_clock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_clock.Tick
        ' Converting a DateTime with Mid uses the current culture. For a "dd.MM.yyyy HH:mm:ss"
        ' format, the eight characters from position 12 are HH:mm:ss.
        ToolStripStatusLabel2.Text = Mid(DateTime.Now, 12, 8) & "  "
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click

        ' Resume Next lets a port that cannot open or does not answer fall through to Close and on
        ' to the next port.
        On Error Resume Next
        SerialPort1.Close()
        Cursor = Cursors.WaitCursor

        Create_port_name()

        ' Each name from Create_port_name is tried in order. The first port whose reply starts
        ' with "Unknow" or "ERR" is taken as the controller.
        For Each port In ports

            SerialPort1.PortName = port
            SerialPort1.BaudRate = 19200
            SerialPort1.Open()
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.WriteLine("N4EQ")

            ' str_1 is cleared first, so a failed ReadLine leaves "" instead of the previous
            ' port's reply, which could match.
            str_1 = ""
            str_1 = SerialPort1.ReadLine()

            If Mid(str_1, 1, 6) = "Unknow" Or Mid(str_1, 1, 3) = "ERR" Then
                ' Leaving the loop by GoTo keeps port set to the port that answered, which the
                ' code after ok1 uses.
                GoTo ok1
            End If
            SerialPort1.Close()

        Next

        Cursor = Cursors.Default

        ' Reached only when no port gave a matching reply.
        MessageBox.Show("Контроллер не найден. Проверьте подключение и драйвер порта.", "Поиск", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
ok1:
        Cursor = Cursors.Default
        MessageBox.Show("Контроллер найден на " & port & ". Будет выполнено подключение.", "Поиск", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The port is closed before the combo text changes, because the TextChanged handler
        ' reopens it and repeats the handshake. The text is cleared first, so that the port
        ' already shown changes the text too.
        SerialPort1.Close()

        ToolStripComboBox1.Text = ""
        ToolStripComboBox1.Text = port

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo error1

        ' The config is read again here, not taken from the copy Load read.
        file_name = Directory_name & "\aqua.cfg"
        a_set = System.IO.File.ReadAllLines(file_name)
        ' With setting 4 on, the EEPROM command is sent without asking. Otherwise the user
        ' chooses, and Cancel stops the exit. Both branches need an open port and eeprom_save 1.
        If a_set(4) = "1" And SerialPort1.IsOpen = True And eeprom_save = 1 Then
            SerialPort1.WriteLine("E45Q")

        Else
            If SerialPort1.IsOpen = True And eeprom_save = 1 Then
                Dim ans As DialogResult = MessageBox.Show("Сохранить изменения в EEPROM?", "Синхронизация EEPROM", MessageBoxButtons.YesNoCancel)
                If ans = DialogResult.Yes Then
                    SerialPort1.WriteLine("E45Q")
                End If
                If ans = DialogResult.Cancel Then Exit Sub

            End If
        End If

        ' The timers are stopped so that no tick uses the closed port before the application
        ' exits.
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Timer_clock.Enabled = False
        Timer_refresh.Enabled = False
        Timer_wait.Enabled = False
        Application.Exit()
' An error while reading the config or sending still ends in an exit.
error1:
        Application.Exit()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        AboutBox1.Show()
    End Sub

    Private Sub Timer_wait_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_wait.Tick
        ' The timer fires once for each enabling: it sets W_timer to 1 and then stops itself.
        W_timer = 1
        Timer_wait.Enabled = False
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Setup_program.Show()
    End Sub

    ' The port box's text as TextChanged last saw it.
    Private port_text As String

    Private Sub ToolStripComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.TextChanged
        On Error GoTo error1
        ' Recorded before the empty-text exit, so the SelectedIndexChanged check compares against
        ' every text this handler has seen, including "".
        port_text = ToolStripComboBox1.Text

        Timer_refresh.Enabled = False
        Wait(200)

        ' An empty text, as the search sets just before the real port, ends here without touching
        ' the port. Timer_refresh stays off in that case.
        If ToolStripComboBox1.Text = "" Then Exit Sub

        Cursor = Cursors.WaitCursor
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        SerialPort1.PortName = ToolStripComboBox1.Text
        SerialPort1.BaudRate = 19200

        If SerialPort1.IsOpen = False Then
            SerialPort1.Open()
            ToolStripStatusLabel1.Text = SerialPort1.PortName & " открыт"
        End If
        ' Before this point, errors mean the port could not be opened, and error1 closes it and
        ' resets the state. From here on, they mean the handshake failed and go to error2.
        On Error GoTo error2
        If SerialPort1.IsOpen = True Then

            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.WriteLine("N4EQ")
            Wait(200)
            str_1 = SerialPort1.ReadLine()

            ' Any reply starting with "Unknow" or "ERR" counts as the controller answering. Any
            ' other reply, or a ReadLine error that jumps to error2, counts as no controller.
            If Not Mid(str_1, 1, 6) = "Unknow" And Not Mid(str_1, 1, 3) = "ERR" Then
                GoTo error2
            End If
            'если контроллер есть
            Button2.Enabled = True
            ' Button2 was enabled just above, before Refresh_prog runs, because Refresh_prog
            ' returns at once while Button2 is disabled. eeprom_save 1 lets Button1 offer the
            ' EEPROM save.
            eeprom_save = 1
            ' a_set comes from the last read of aqua.cfg. With setting 3 on, the controller clock
            ' is synced right after connecting.
            If a_set(3) = "1" Then Button2_Click(sender, e)
            Refresh_prog()
            ' One refresh and one log pass run now instead of waiting for the first timer ticks.
            Timer_refresh_Tick(sender, e)
            Log_timer_Tick(sender, e)

        End If
        TabControl1_Click(sender, e)
        Cursor = Cursors.Default
        Timer_refresh.Enabled = True
        Exit Sub
error1:
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Cursor = Cursors.Default
        ToolStripStatusLabel1.Text = "Порт закрыт"
        eeprom_save = 0
        Button2.Enabled = False
        MsgBox("Ошибка при открытии порта.")
        Exit Sub
error2:
        eeprom_save = 0
        Cursor = Cursors.Default
        Button2.Enabled = False
        MsgBox("Микроконтроллер не ответил.")
        Exit Sub
    End Sub

    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' Under Mono, once the text has been cleared (Search, Набор), a port set in the box may raise
        ' TextChanged only while the text still reads "" or the port before, or not at all; this
        ' event then connects. A port that TextChanged has just tried is not tried twice.
        If ToolStripComboBox1.Text <> port_text Then ToolStripComboBox1_TextChanged(sender, e)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Sends the PC time as "T" followed by Format_2 of the hour, minute and second, then
        ' C_summ of that text and "Q". At 09:05:07 the text is "T" & Format_2(9) & Format_2(5) &
        ' Format_2(7).
        Dim hour As Integer
        Dim min As Integer
        Dim sek As Integer
        Dim tries As Integer

retime:
        tries = tries + 1

        hour = DateTime.Now.Hour
        min = DateTime.Now.Minute
        sek = DateTime.Now.Second
        On Error Resume Next
        Cursor = Cursors.WaitCursor

        ' A closed port ends the click before anything is sent.
        If SerialPort1.IsOpen = False Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()

        str_1 = "T" & Format_2(hour) & Format_2(min) & Format_2(sek)
        str_2 = str_1 & C_summ(str_1) & "Q"
        SerialPort1.WriteLine(str_2)

        Wait(100)

        str_1 = SerialPort1.ReadLine()

        If Mid(str_1, 1, 2) <> "OK" Then
            ' The clock is read again on each retry, so the command carries the current time. A
            ' reply starting "OK" ends the loop, and so does the third try. If ReadLine fails,
            ' str_1 still holds the command and counts as a failed try.
            If tries < 3 Then GoTo retime
        End If


        Cursor = Cursors.Default
        TabControl1_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Requests the settings block with "R300060" (checksum and "Q" appended) and unpacks the hex
    ''' reply into the controls, reading each field at a fixed character position.
    ''' </summary>
    Sub Refresh_prog()
        Dim i As Byte
        Dim tries As Byte

        If SerialPort1.IsOpen = False Then Exit Sub
        ' Button2 is enabled by the port handler only after a successful handshake and disabled on
        ' failure, so the read runs only on a port that has answered.
        If Button2.Enabled = False Then Exit Sub

retry:
        On Error Resume Next
        tries = tries + 1

        Cursor = Cursors.WaitCursor

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()

        str_1 = "R300060"
        str_2 = str_1 & C_summ(str_1) & "Q"
        SerialPort1.WriteLine(str_2)
        Wait(100)

        ' Cleared so that a failed ReadLine, skipped by Resume Next, cannot leave an earlier reply
        ' here to be parsed.
        comm_str = ""
        comm_str = SerialPort1.ReadLine()

        ' A reply that fails the checksum, or makes Csum_control fail, repeats the whole request,
        ' three times in all. After that the controls keep their values.
        If Csum_control(comm_str) = False Then
            If tries < 3 Then GoTo retry
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' Two-byte fields are little-endian: characters 11-12 are the high byte and 9-10 the low
        ' byte. Characters 9-12 "D204" give &H04D2 = 1234, shown as 12.34. A value outside a
        ' control's range raises an error that Resume Next skips, so the control keeps its old
        ' value.
        str_1 = "&H" & Mid(comm_str, 11, 2) & Mid(comm_str, 9, 2)
        NumericUpDown1.Value = Val(str_1) / 100

        str_1 = "&H" & Mid(comm_str, 15, 2) & Mid(comm_str, 13, 2)
        NumericUpDown2.Value = Val(str_1) / 100

        str_1 = "&H" & Mid(comm_str, 19, 2) & Mid(comm_str, 17, 2)
        NumericUpDown3.Value = Val(str_1) / 10

        str_1 = "&H" & Mid(comm_str, 23, 2) & Mid(comm_str, 21, 2)
        NumericUpDown4.Value = Val(str_1) / 10

        str_1 = "&H" & Mid(comm_str, 25, 2)
        str_2 = "&H" & Mid(comm_str, 33, 2)
        ' The hour and minute bytes of one time sit eight characters apart, so "0A" at 25 and "1E"
        ' at 33 give "10:30".
        DateTimePicker1.Text = Format(Val(str_1), "00") & ":" & Format(Val(str_2), "00")

        str_1 = "&H" & Mid(comm_str, 27, 2)
        str_2 = "&H" & Mid(comm_str, 35, 2)
        DateTimePicker2.Text = Format(Val(str_1), "00") & ":" & Format(Val(str_2), "00")

        str_1 = "&H" & Mid(comm_str, 29, 2)
        str_2 = "&H" & Mid(comm_str, 37, 2)
        DateTimePicker3.Text = Format(Val(str_1), "00") & ":" & Format(Val(str_2), "00")

        str_1 = "&H" & Mid(comm_str, 31, 2)
        str_2 = "&H" & Mid(comm_str, 39, 2)
        DateTimePicker4.Text = Format(Val(str_1), "00") & ":" & Format(Val(str_2), "00")

        str_1 = "&H" & Mid(comm_str, 41, 2)
        str_2 = "&H" & Mid(comm_str, 45, 2)
        ' These two times keep their hours at 41 and 43 and their minutes four characters later,
        ' at 45 and 47.
        DateTimePicker5.Text = Format(Val(str_1), "00") & ":" & Format(Val(str_2), "00")

        str_1 = "&H" & Mid(comm_str, 43, 2)
        str_2 = "&H" & Mid(comm_str, 47, 2)
        DateTimePicker6.Text = Format(Val(str_1), "00") & ":" & Format(Val(str_2), "00")

        str_1 = "&H" & Mid(comm_str, 51, 2) & Mid(comm_str, 49, 2)
        ' The raw count is divided by 60, so &H0E10 = 3600 is shown as 60.
        NumericUpDown5.Value = Val(str_1) / 60

        str_1 = "&H" & Mid(comm_str, 55, 2) & Mid(comm_str, 53, 2)
        ' The quotient is stored as text. The loop then replaces any "." with ",", so 25.5 becomes
        ' "25,5".
        str_1 = Val(str_1) / delitel
        For i = 1 To Len(str_1)
            If Mid(str_1, i, 1) = "." Then Mid(str_1, i, 1) = ","
        Next
        TextBox2.Text = str_1

        str_1 = "&H" & Mid(comm_str, 59, 2) & Mid(comm_str, 57, 2)
        str_1 = Val(str_1) / delitel
        For i = 1 To Len(str_1)
            If Mid(str_1, i, 1) = "." Then Mid(str_1, i, 1) = ","
        Next
        TextBox3.Text = str_1

        ' A one-byte flag: only "01" checks the box, and any other value clears it.
        If Mid(comm_str, 63, 2) = "01" Then
            CheckBox26.Checked = True
        Else
            CheckBox26.Checked = False
        End If

        ' Two bytes are shown as their characters.
        TextBox4.Text = Chr(Val("&H" & Mid(comm_str, 65, 2))) & Chr(Val("&H" & Mid(comm_str, 67, 2)))

        str_1 = "&H" & Mid(comm_str, 73, 2) & Mid(comm_str, 71, 2)
        ' Raw value /10, then minus 2, so a raw 250 gives 23.
        NumericUpDown6.Value = Val(str_1) / 10 - 2
        str_1 = "&H" & Mid(comm_str, 75, 2)
        ' A byte from 0 to 255 is scaled to 0-100, so &HFF gives 100.
        NumericUpDown7.Value = Val(str_1) / 2.55

        str_1 = "&H" & Mid(comm_str, 77, 2)
        ' The byte is used as the list index. An index outside the list raises an error that
        ' Resume Next skips, leaving the current selection.
        ComboBox2.SelectedIndex = Val(str_1)

        str_1 = "&H" & Mid(comm_str, 81, 2) & Mid(comm_str, 79, 2)
        NumericUpDown8.Value = Val(str_1) / 100
        str_1 = "&H" & Mid(comm_str, 85, 2) & Mid(comm_str, 83, 2)
        NumericUpDown9.Value = Val(str_1) / 100

        str_1 = "&H" & Mid(comm_str, 89, 2) & Mid(comm_str, 87, 2)
        ' Scaled by delitel like TextBox2 and TextBox3, but without the comma step.
        NumericUpDown10.Value = Val(str_1) / delitel

        str_1 = "&H" & Mid(comm_str, 93, 2) & Mid(comm_str, 91, 2)
        NumericUpDown11.Value = Val(str_1) / delitel


        If Mid(comm_str, 95, 2) = "01" Then
            CheckBox6.Checked = True
        Else
            CheckBox6.Checked = False
        End If

        Cursor = Cursors.Default
        Exit Sub

    End Sub

End Class
