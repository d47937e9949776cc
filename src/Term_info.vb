Public Class Term_info

    Private Sub Term_info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error, such as a ReadLine timeout, ends up in L1, the same as a bad
        ' checksum.
        On Error GoTo L1

        ' поставим курсор в ожидание
        Me.Cursor = Cursors.WaitCursor

        If Main_form.SerialPort1.IsOpen = False Then
            MsgBox("Порт закрыт, невозможно прочитать данные")
            Button1_Click(sender, e)
            Exit Sub
        End If
        ' Clears stale bytes so that ReadLine returns the answer to this command.
        Main_form.SerialPort1.DiscardInBuffer()
        Main_form.SerialPort1.DiscardOutBuffer()
        ' ---читает серийный номер
        str_1 = "R0B00BD"
        ' Frame is the command, then its checksum, then the "Q" terminator.
        str_2 = str_1 & C_summ(str_1) & "Q"
        Main_form.SerialPort1.WriteLine(str_2)
        Wait(100)
        comm_str = Main_form.SerialPort1.ReadLine()
        If Csum_control(comm_str) = False Then GoTo L1     ' команда передалась с ошибкой
        ' --- получаем серийный номер в строку
        TextBox1.Text = ""
        For i As Byte = 1 To 8
            ' Mid is 1-based, so byte 1 comes from chars 1-2 and byte 8 from chars 15-16.
            TextBox1.Text = TextBox1.Text & Mid(comm_str, i * 2 - 1, 2) & " "
        Next
        ' --- Получаем тип байты
        TextBox2.Text = ""
        For i As Byte = 10 To 11
            ' Byte 10 comes from chars 19-20 and byte 11 from chars 21-22. Byte 9 (chars 17-18) is
            ' skipped.
            TextBox2.Text = TextBox2.Text & Mid(comm_str, i * 2 - 1, 2) & " "
        Next
        ' --- Читаем информацию об ошибках
        str_1 = "R01010C"
        str_2 = str_1 & C_summ(str_1) & "Q"
        Main_form.SerialPort1.WriteLine(str_2)
        ' проверяем контрольную сумму ->  передача успешна
        comm_str = Main_form.SerialPort1.ReadLine()
        If Csum_control(comm_str) = False Then GoTo L1     ' команда передалась с ошибкой
        ' --- что МК думает о датчике
        If (Mid(comm_str, 1, 2) = "00") Then
            ToolStripStatusLabel1.Image = My.Resources.OK
            ToolStripStatusLabel1.Text = "Ошибки не обнаружены"
        Else
            ToolStripStatusLabel1.Image = My.Resources.Warning
            ToolStripStatusLabel1.Text = "МК сообщает об ошибке датчика"
        End If

        ' убираем курсор ожидание
        Me.Cursor = Cursors.Default
        Exit Sub
L1:    ' Ошибка при передаче
        ' убираем курсор ожидание
        Me.Cursor = Cursors.Default

        ToolStripStatusLabel1.Image = My.Resources.Warning
        ToolStripStatusLabel1.Text = "Ошибка при передаче данных"

        Dim R As DialogResult
        R = MessageBox.Show("Ошибка при передаче данных. Повторить?", "Term_read", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
        If R = System.Windows.Forms.DialogResult.Yes Then
            ' Each retry calls Load again from inside its own error handler, so every Yes adds
            ' another nested call, with no limit on the number of retries.
            Term_info_Load(sender, e)
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Main_form.Timer_refresh.Enabled = True
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Term_info_Load(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        ' поставим курсор в ожидание
        Me.Cursor = Cursors.WaitCursor

        ' With the port closed, nothing is sent and no message is shown.
        If Main_form.SerialPort1.IsOpen = True Then
            Main_form.SerialPort1.DiscardInBuffer()
            Main_form.SerialPort1.DiscardOutBuffer()
            ' --- говорим стоп
            Main_form.SerialPort1.WriteLine("S" & C_summ("S") & "Q")
            ' The acknowledgement is only consumed. Its content is not checked.
            str_1 = Main_form.SerialPort1.ReadLine()       ' ack 
            ToolStripStatusLabel1.Text = "Wait..."
            ' ожидаем 3 сек
            Wait(3000)
            Term_info_Load(sender, e)
        End If

        ' убираем курсор ожидание
        Me.Cursor = Cursors.Default
        Exit Sub
L0:
        ' убираем курсор ожидание
        Me.Cursor = Cursors.Default

        ToolStripStatusLabel1.Image = My.Resources.Warning
        ToolStripStatusLabel1.Text = "В процессе активации произошла ошибка"

    End Sub
End Class
