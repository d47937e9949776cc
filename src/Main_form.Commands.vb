' Polls a serially connected controller and sends it commands from the main form. Each exchange is
' an ASCII frame: a command prefix, data fields, a checksum from C_summ and a trailing "Q", sent
' with WriteLine and usually answered by one ReadLine after a 100 ms Wait. Write commands expect
' "OK" at the start of the reply. Timer_refresh_Tick decodes readings into text boxes and check
' boxes, and lamp mirrors those check boxes into picture boxes. User clicks on the check boxes
' send line or dimmer commands back, and dimmer_control and line_control pause Timer_refresh while
' they do. The field comm_str carries a block read from the device into the save-file handler, and
' TabControl1_Click acts as the common refresh after a write.
Imports System.Math
Imports System.IO
Imports System.IO.Ports
Partial Public Class Main_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polls the device only while the port is open and the first tab is shown, so switching tabs
    ''' stops the screen updates without disabling the timer.
    ''' </summary>
    Sub Timer_refresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_refresh.Tick
        If Not SerialPort1.IsOpen Then Exit Sub
        If TabControl1.SelectedIndex <> 0 Then Exit Sub
        ' Any exception from here on, such as a ReadLine timeout, is ignored and execution
        ' continues with the next statement.
        On Error Resume Next
        ' Stale bytes from an earlier exchange are dropped so that the ReadLine below returns the
        ' reply to this request.
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        str_1 = "R0E0090"
        str_2 = str_1 & C_summ(str_1) & "Q"
        SerialPort1.WriteLine(str_2)
        Wait(100)
        ' comm_str is declared locally here, so polling never overwrites the shared comm_str field
        ' that the EEPROM save path relies on.
        Dim comm_str As String = SerialPort1.ReadLine()
        If Not Csum_control(comm_str) Then Exit Sub
        ' Each reading is a 16-bit value sent as four hex characters with the low byte first, so
        ' the byte pairs are swapped before Val parses the "&H" literal. For example, "2C01"
        ' becomes "&H012C" = 300, which shows as 30 after dividing by 10.
        str_1 = "&H" & Mid$(comm_str, 3, 2) & Mid$(comm_str, 1, 2)
        TextBox5.Text = Val(str_1) / 10
        str_1 = "&H" & Mid$(comm_str, 7, 2) & Mid$(comm_str, 5, 2)
        TextBox6.Text = Val(str_1) / 100
        str_1 = "&H" & Mid$(comm_str, 11, 2) & Mid$(comm_str, 9, 2)
        TextBox7.Text = Val(str_1) / 10
        str_1 = "&H" & Mid$(comm_str, 15, 2) & Mid$(comm_str, 13, 2)
        ' This reading is scaled by delitel, the same divisor that Button4_Click writes to the
        ' device, so the displayed value follows whatever scale was last configured.
        TextBox8.Text = Val(str_1) / delitel
        str_1 = "&H" & Mid$(comm_str, 19, 2) & Mid$(comm_str, 17, 2)
        ' A nonzero value here ticks CheckBox5. That does not raise its Click event, so no dimmer
        ' command is sent back.
        Label21.Text = Str(Val(str_1)) & "%"
        If Val(str_1) = 0 Then CheckBox5.Checked = False Else CheckBox5.Checked = True
        ' Each line has a two-character state code at characters 21, 23, 25 and 27. Codes "02" and
        ' "03" tick the first check box of the pair, and "02" and "00" tick the second. This is
        ' the inverse of the digit encoding in line_control: 0 = first off and second on, 1 = both
        ' off, 2 = both on, 3 = first on and second off.
        If Mid$(comm_str, 21, 2) = "02" Or Mid$(comm_str, 21, 2) = "03" Then CheckBox1.Checked = True Else CheckBox1.Checked = False
        If Mid$(comm_str, 23, 2) = "02" Or Mid$(comm_str, 23, 2) = "03" Then CheckBox2.Checked = True Else CheckBox2.Checked = False
        If Mid$(comm_str, 25, 2) = "02" Or Mid$(comm_str, 25, 2) = "03" Then CheckBox3.Checked = True Else CheckBox3.Checked = False
        If Mid$(comm_str, 27, 2) = "02" Or Mid$(comm_str, 27, 2) = "03" Then CheckBox4.Checked = True Else CheckBox4.Checked = False
        If Mid$(comm_str, 21, 2) = "02" Or Mid$(comm_str, 21, 2) = "00" Then CheckBox7.Checked = True Else CheckBox7.Checked = False
        If Mid$(comm_str, 23, 2) = "02" Or Mid$(comm_str, 23, 2) = "00" Then CheckBox8.Checked = True Else CheckBox8.Checked = False
        If Mid$(comm_str, 25, 2) = "02" Or Mid$(comm_str, 25, 2) = "00" Then CheckBox9.Checked = True Else CheckBox9.Checked = False
        If Mid$(comm_str, 27, 2) = "02" Or Mid$(comm_str, 27, 2) = "00" Then CheckBox10.Checked = True Else CheckBox10.Checked = False
        ' Copies the unit text from TextBox4 next to the input reading. Log_timer_Tick appends it
        ' to the input value.
        Label16.Text = TextBox4.Text
        lamp()
    End Sub
    ''' <summary>
    ''' Re-enables polling on the first tab and refreshes the other two tabs through Refresh_prog.
    ''' The write handlers call it after a successful exchange to redraw the current tab.
    ''' </summary>
    Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 0 Then
            Timer_refresh.Enabled = True
        End If
        If TabControl1.SelectedIndex = 1 Then
            Refresh_prog()
        End If
        If TabControl1.SelectedIndex = 2 Then
            Refresh_prog()
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not SerialPort1.IsOpen Then Exit Sub
' The retry prompt below jumps back here and rebuilds the whole frame from the current control
' values.
Repeat:
        On Error Resume Next
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        str_1 = "W160064"
        ' Numeric settings are scaled to integers before Format_4 writes them as four-character
        ' fields. For example, 7.25 × 100 gives 725.
        str_1 = str_1 + Format_4(NumericUpDown1.Value * 100)
        str_1 = str_1 + Format_4(NumericUpDown2.Value * 100)
        str_1 = str_1 + Format_4(NumericUpDown3.Value * 10)
        str_1 = str_1 + Format_4(NumericUpDown4.Value * 10)
        ' Characters 1–2 and 4–5 of each picker's text are taken as two numbers. The frame carries
        ' the first numbers of pickers 1–4, then their second numbers, then the same two groups
        ' for pickers 5 and 6, so the device depends on this exact order.
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker1.Text, 1, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker2.Text, 1, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker3.Text, 1, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker4.Text, 1, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker1.Text, 4, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker2.Text, 4, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker3.Text, 4, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker4.Text, 4, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker5.Text, 1, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker6.Text, 1, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker5.Text, 4, 2)))
        str_1 = str_1 + Format_2(Val(Mid$(DateTimePicker6.Text, 4, 2)))
        ' NumericUpDown5 is multiplied by 60 here and in dimmer_control, so both frames carry the
        ' same value.
        str_1 = str_1 + Format_4(NumericUpDown5.Value * 60)
        str_1 = str_1 + C_summ(str_1) + "Q"
        SerialPort1.WriteLine(str_1)
        Wait(100)
        comm_str = SerialPort1.ReadLine()
        ' Only the first two characters are compared. If ReadLine failed, comm_str keeps its
        ' previous content, and the retry prompt appears unless that content starts with "OK".
        If Mid$(comm_str, 1, 2) = "OK" Then
            TabControl1_Click(sender, e)
        Else
            Dim result As DialogResult = MessageBox.Show("Ошибка при записи данных. Повторить?", "Запись данных", MessageBoxButtons.YesNo)
            If DialogResult.Yes = result Then
                GoTo Repeat
            End If
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Not SerialPort1.IsOpen Then Exit Sub
Repeat:
        On Error Resume Next
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        str_1 = "W16007A"
        str_2 = TextBox2.Text
        ' Commas are turned into dots because Val reads only "." as the decimal separator. "1,5"
        ' would give 1, while "1.5" gives 1.5. The corrected text is written back to the box.
        For i As Byte = 1 To Len(str_2)
            If Mid$(str_2, i, 1) = "," Then Mid$(str_2, i, 1) = "."
        Next
        TextBox2.Text = str_2
        str_2 = TextBox3.Text
        For i As Byte = 1 To Len(str_2)
            If Mid$(str_2, i, 1) = "," Then Mid$(str_2, i, 1) = "."
        Next
        TextBox3.Text = str_2
        ' Both limits are scaled by delitel, and delitel itself follows as a two-character field,
        ' so the device and Timer_refresh_Tick use the same divisor.
        str_1 = str_1 + Format_4(Val(TextBox2.Text) * delitel)
        str_1 = str_1 + Format_4(Val(TextBox3.Text) * delitel)
        str_1 = str_1 + Format_2(delitel)
        If CheckBox26.Checked = True Then str_1 = str_1 + "01" Else str_1 = str_1 + "00"
        ' The unit text is padded with spaces to at least two characters so that both Asc calls
        ' have a character to read. Only the first two characters are sent, each as its character
        ' code, followed by a fixed "00" field.
        str_2 = TextBox4.Text
        While Len(str_2) < 2
            str_2 = str_2 + " "
        End While
        str_1 = str_1 + Format_2(Asc(Mid$(str_2, 1, 1)))
        str_1 = str_1 + Format_2(Asc(Mid$(str_2, 2, 1))) + "00"
        ' Adds an offset of 20 after scaling, so 2.5 is sent as 45.
        str_1 = str_1 + Format_4(NumericUpDown6.Value * 10 + 20)
        ' Maps a 0–100 percentage onto 0–255. 100 becomes 255.
        str_1 = str_1 + Format_2(NumericUpDown7.Value * 2.55)
        str_1 = str_1 + Format_2(ComboBox2.SelectedIndex)
        str_1 = str_1 + Format_4(NumericUpDown8.Value * 100)
        str_1 = str_1 + Format_4(NumericUpDown9.Value * 100)
        ' These two values are always sent, even when CheckBox26 has disabled their controls.
        str_1 = str_1 + Format_4(NumericUpDown10.Value * delitel)
        str_1 = str_1 + Format_4(NumericUpDown11.Value * delitel)
        If CheckBox6.Checked = True Then str_1 = str_1 + "01" Else str_1 = str_1 + "00"
        str_1 = str_1 + C_summ(str_1) + "Q"
        SerialPort1.WriteLine(str_1)
        Wait(100)
        comm_str = SerialPort1.ReadLine()
        If Mid$(comm_str, 1, 2) = "OK" Then
            TabControl1_Click(sender, e)
        Else
            Dim result As DialogResult = MessageBox.Show("Ошибка при записи данных. Повторить?", "Запись данных", MessageBoxButtons.YesNo)
            If DialogResult.Yes = result Then
                GoTo Repeat
            End If
        End If
    End Sub
    ''' <summary>
    ''' The handler is on Click rather than CheckedChanged, so only user clicks send a command, not
    ''' the programmatic updates made while polling.
    ''' </summary>
    Private Sub CheckBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.Click
        dimmer_control()
    End Sub
    ''' <summary>
    ''' Sends the dimmer state without reading a reply. Unticked sends the fixed "000000". Ticked
    ''' sends the NumericUpDown5 value × 60 and then "01".
    ''' </summary>
    Private Sub dimmer_control()
        If Not SerialPort1.IsOpen Then Exit Sub
        On Error Resume Next
        ' Stopping the timer keeps a poll frame from being sent in the middle of this write.
        Timer_refresh.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        Wait(100)
        str_1 = "W0300A2"
        If CheckBox5.Checked = False Then
            str_1 = str_1 + "000000"
            str_2 = str_1 & C_summ(str_1) & "Q"
            SerialPort1.WriteLine(str_2)
        End If
        If CheckBox5.Checked = True Then
            str_1 = str_1 + Format_4(NumericUpDown5.Value * 60) + "01"
            str_2 = str_1 & C_summ(str_1) & "Q"
            SerialPort1.WriteLine(str_2)
        End If
        lamp()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        timer_r = 1
        Timer_refresh.Enabled = True
    End Sub
    ''' <summary>
    ''' For each of CheckBox1–5, shows the higher-numbered picture box of its pair when ticked and
    ''' the lower-numbered one when not, so exactly one picture box of each pair is visible.
    ''' </summary>
    Private Sub lamp()
        If CheckBox1.Checked = True Then
            PictureBox3.Visible = False
            PictureBox4.Visible = True
        Else
            PictureBox4.Visible = False
            PictureBox3.Visible = True
        End If
        If CheckBox2.Checked = True Then
            PictureBox5.Visible = False
            PictureBox6.Visible = True
        Else
            PictureBox6.Visible = False
            PictureBox5.Visible = True
        End If
        If CheckBox3.Checked = True Then
            PictureBox7.Visible = False
            PictureBox8.Visible = True
        Else
            PictureBox8.Visible = False
            PictureBox7.Visible = True
        End If
        If CheckBox4.Checked = True Then
            PictureBox9.Visible = False
            PictureBox10.Visible = True
        Else
            PictureBox10.Visible = False
            PictureBox9.Visible = True
        End If
        If CheckBox5.Checked = True Then
            PictureBox11.Visible = False
            PictureBox12.Visible = True
        Else
            PictureBox12.Visible = False
            PictureBox11.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Sends "L" followed by one digit per line, built from the pair CheckBox1–4 with CheckBox7–10.
    ''' No reply is read, and the next poll confirms the state.
    ''' </summary>
    Private Sub line_control()
        If Not SerialPort1.IsOpen Then Exit Sub
        On Error Resume Next
        Timer_refresh.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Cursor = System.Windows.Forms.Cursors.Default
        SerialPort1.DiscardInBuffer()
        Wait(100)
        str_1 = "L"
        ' The four conditions for each pair cover every combination of the two boxes, so exactly
        ' one digit is appended per line and the frame always has four digits.
        If CheckBox1.Checked = False And CheckBox7.Checked = True Then str_1 = str_1 + "0"
        If CheckBox1.Checked = False And CheckBox7.Checked = False Then str_1 = str_1 + "1"
        If CheckBox1.Checked = True And CheckBox7.Checked = True Then str_1 = str_1 + "2"
        If CheckBox1.Checked = True And CheckBox7.Checked = False Then str_1 = str_1 + "3"
        If CheckBox2.Checked = False And CheckBox8.Checked = True Then str_1 = str_1 + "0"
        If CheckBox2.Checked = False And CheckBox8.Checked = False Then str_1 = str_1 + "1"
        If CheckBox2.Checked = True And CheckBox8.Checked = True Then str_1 = str_1 + "2"
        If CheckBox2.Checked = True And CheckBox8.Checked = False Then str_1 = str_1 + "3"
        If CheckBox3.Checked = False And CheckBox9.Checked = True Then str_1 = str_1 + "0"
        If CheckBox3.Checked = False And CheckBox9.Checked = False Then str_1 = str_1 + "1"
        If CheckBox3.Checked = True And CheckBox9.Checked = True Then str_1 = str_1 + "2"
        If CheckBox3.Checked = True And CheckBox9.Checked = False Then str_1 = str_1 + "3"
        If CheckBox4.Checked = False And CheckBox10.Checked = True Then str_1 = str_1 + "0"
        If CheckBox4.Checked = False And CheckBox10.Checked = False Then str_1 = str_1 + "1"
        If CheckBox4.Checked = True And CheckBox10.Checked = True Then str_1 = str_1 + "2"
        If CheckBox4.Checked = True And CheckBox10.Checked = False Then str_1 = str_1 + "3"
        str_2 = str_1 & C_summ(str_1) & "Q"
        SerialPort1.WriteLine(str_2)
        lamp()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        timer_r = 1
        Timer_refresh.Enabled = True
    End Sub
    ''' <summary>
    ''' All eight line check boxes resend the complete four-line state, not just the line that was
    ''' clicked.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        line_control()
    End Sub
    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        line_control()
    End Sub
    Private Sub CheckBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        line_control()
    End Sub
    Private Sub CheckBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.Click
        line_control()
    End Sub
    Private Sub CheckBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.Click
        line_control()
    End Sub
    Private Sub CheckBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.Click
        line_control()
    End Sub
    Private Sub CheckBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.Click
        line_control()
    End Sub
    Private Sub CheckBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.Click
        line_control()
    End Sub
    ''' <summary>
    ''' Greys out the two limit inputs and their labels when CheckBox26 is unticked. Button4_Click
    ''' still sends their values.
    ''' </summary>
    Private Sub CheckBox26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox26.CheckedChanged
        If CheckBox26.Checked = False Then
            Label3.Enabled = False
            Label27.Enabled = False
            NumericUpDown10.Enabled = False
            NumericUpDown11.Enabled = False
        Else
            Label3.Enabled = True
            Label27.Enabled = True
            NumericUpDown10.Enabled = True
            NumericUpDown11.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Reads the EEPROM block with "R2B0064" and keeps the reply in comm_str. The save dialog's
    ''' FileOk handler then writes that reply to disk. A checksum failure or any exception goes to
    ''' L1.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        On Error GoTo L1
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If SerialPort1.IsOpen Then
            str_1 = "R2B0064"
            str_2 = str_1 & C_summ(str_1) & "Q"
            SerialPort1.WriteLine(str_2)
            Wait(100)
            comm_str = SerialPort1.ReadLine()
            If Csum_control(comm_str) Then
                SaveFileDialog1.Filter = "EEPROM files (*.txt)|*.txt| All files (*.*)|*.*"
                SaveFileDialog1.FilterIndex = 1
                ' The date is converted to text using the current culture, and dots are replaced
                ' with underscores to form the default file name.
                str_1 = DateTime.Today
                For i As Byte = 1 To Len(str_1)
                    If Mid$(str_1, i, 1) = "." Then Mid$(str_1, i, 1) = "_"
                Next
                SaveFileDialog1.FileName = "eeprom " & str_1 + ".txt"
                SaveFileDialog1.ShowDialog()
            Else : GoTo L1
            End If
        Else : MsgBox("Порт закрыт. Невозможно выполнить операцию.")
        End If
        ' The success path and the closed-port path skip the error message but still pass through
        ' L2, so the view is refreshed and the cursor reset on every exit.
        GoTo L2
L1:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox("Ошибка при передаче данных.")
L2:
        TabControl1_Click(sender, e)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs while the save dialog is still open, using the comm_str field filled by
    ''' ToolStripButton8_Click just before.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
        ' Drops the last three characters of the stored reply before writing it.
        comm_str = Mid$(comm_str, 1, Len(comm_str) - 3)
        ' The file-number WriteLine writes a string enclosed in double quotes.
        ' OpenFileDialog1_FileOk strips these quotes when the file is loaded back.
        WriteLine(1, comm_str)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' The open dialog is shown only while the port is open, so its FileOk handler can assume a
    ''' connection.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        OpenFileDialog1.FileName = "Файл EEPROM"
        OpenFileDialog1.Filter = "eeprom files (*.txt)|*.txt| All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        If SerialPort1.IsOpen Then
            OpenFileDialog1.ShowDialog()
        Else : MsgBox("Порт закрыт. Невозможно отправить данные.")
        End If
        TabControl1_Click(sender, e)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Sends the saved block back with "W2B0064". After that write returns "OK", sends the fixed
    ''' frame "E45Q" and expects a second "OK". Any exception, or any reply other than "OK", ends at
    ''' L2 with a retry prompt.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        On Error GoTo L2
Repeat:
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        ' Only the first line of the file is used. An empty file makes the index or Mid call
        ' throw, which lands at L2.
        Dim line_read_array() As String = System.IO.File.ReadAllLines(OpenFileDialog1.FileName)
        ' Removes the first and last characters, which are the quotes that the save path added.
        line_read_array(0) = Mid$(line_read_array(0), 2, Len(line_read_array(0)) - 2)
        str_1 = "W2B0064" + line_read_array(0)
        str_2 = str_1 & C_summ(str_1) & "Q"
        SerialPort1.WriteLine(str_2)
        Wait(100)
        comm_str = SerialPort1.ReadLine()
        If Mid$(comm_str, 1, 2) = "OK" Then
            ' This frame is sent literally, without a C_summ call and without the discard-and-wait
            ' steps used elsewhere.
            SerialPort1.WriteLine("E45Q")
            comm_str = SerialPort1.ReadLine()
            If Mid$(comm_str, 1, 2) = "OK" Then     'Если все ок то выходим
                TabControl1_Click(sender, e)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                GoTo L2
            End If
        End If
L2:
        ' Clears the error being handled, so that an error on a retry comes back to L2 as well.
        On Error GoTo -1
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Dim result As DialogResult = MessageBox.Show("Ошибка при отправке данных. Повторить?", "Save Settings", MessageBoxButtons.YesNo)
        If DialogResult.Yes = result Then GoTo Repeat
    End Sub
    ''' <summary>
    ''' Stops polling and closes the port before the Dial form opens, so the form starts with no
    ''' active serial exchange.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        On Error Resume Next
        Timer_refresh.Enabled = False
        If SerialPort1.IsOpen Then SerialPort1.Close()
        ToolStripComboBox1.Text = ""
        ToolStripStatusLabel1.Text = "Набор номера"
        Dial.Show()
    End Sub
    ''' <summary>
    ''' Closes the connection and restores the controls for choosing a port. The 500 ms ReadTimeout
    ''' limits how long any later ReadLine can block without a reply.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ToolStripStatusLabel1.Text = "Соединение закрыто"
        If SerialPort1.IsOpen Then SerialPort1.Close()
        SerialPort1.ReadTimeout = 500
        Create_port_name()
        ToolStripComboBox1.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton1.Enabled = True
        ToolStripButton5.Enabled = False
    End Sub
    ''' <summary>
    ''' The help file path is relative, so it is resolved against the current working directory.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Process.Start("Aqua Control 2008 Manual.chm")
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Process.Start("Aqua Control 2008 Manual.chm")
    End Sub
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Calculator.Show()
    End Sub
    ''' <summary>
    ''' Logs the values last shown on screen rather than reading the device. It writes a marker line
    ''' instead when the port is closed or no reading has been displayed yet.
    ''' </summary>
    Private Sub Log_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Log_timer.Tick
        On Error GoTo L0
        Dim light As String
        Dim tab As String = vbTab
        Dim log_str As String
        If Not SerialPort1.IsOpen Then log_write(DateTime.Now & tab & "No connect") : Exit Sub
        If TextBox5.Text = "" Then log_write(DateTime.Now & tab & "Error") : Exit Sub
        If CheckBox1.Checked = True Then light = "1" Else light = "_"
        If CheckBox2.Checked = True Then light = light + "2" Else light = light + "_"
        If CheckBox3.Checked = True Then light = light + "3" Else light = light + "_"
        If CheckBox4.Checked = True Then light = light + "4" Else light = light + "_"
        ' The input value is followed directly by the unit text copied into Label16 during
        ' polling.
        log_str = DateTime.Now & tab & "t= " & TextBox5.Text & tab & "   pH= " & TextBox6.Text & tab & "Bat= " & TextBox7.Text & "V" & tab & "Input= " & TextBox8.Text & Label16.Text & tab & "  Line: " & light & tab & "PWM=" & Label21.Text
        log_write(log_str)
L0:
    End Sub
    ''' <summary>
    ''' Opens log.txt from Directory_name with its associated program.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Process.Start(Directory_name & "\" & "log.txt")
    End Sub
    ''' <summary>
    ''' Polling is stopped before the Term_info form opens.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Timer_refresh.Enabled = False
        Term_info.Show()
    End Sub
End Class
