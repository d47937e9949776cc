''' <summary>
''' Calls the controller through a modem on Main_form.SerialPort1. After CONNECT the modem passes
''' the line through, so the main window talks to the controller as over a plain port until
''' ToolStripButton5 hangs up.
''' </summary>
Public Class Dial

    Private Sub Dial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        ComboBox1.Items.AddRange(ports)
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("Введите номер телефона.")
            Exit Sub
        End If
        On Error GoTo error1
        Cursor = Cursors.WaitCursor
        With Main_form
            If .SerialPort1.IsOpen Then .SerialPort1.Close()
            .SerialPort1.PortName = ComboBox1.Text
            .SerialPort1.BaudRate = 19200
            ' A call takes far longer than the 500 ms a plain port gets; ToolStripButton5 restores it.
            .SerialPort1.ReadTimeout = 60000
            .SerialPort1.Open()
            .SerialPort1.DiscardInBuffer()
            .SerialPort1.WriteLine("ATD" & TextBox1.Text)
            str_1 = .SerialPort1.ReadLine()
            Cursor = Cursors.Default
            If Mid(str_1, 1, 7) <> "CONNECT" Then
                .SerialPort1.Close()
                MsgBox("Модем ответил: " & str_1)
                Exit Sub
            End If
            .ToolStripComboBox1.Enabled = False
            .ToolStripButton1.Enabled = False
            .ToolStripButton2.Enabled = False
            .ToolStripButton5.Enabled = True
            .ToolStripStatusLabel1.Text = "Соединение установлено"
            ' As after a successful port choice: Refresh_prog needs Button2 enabled.
            .Button2.Enabled = True
            eeprom_save = 1
            .Refresh_prog()
            .Timer_refresh_Tick(sender, e)
            .Timer_refresh.Enabled = True
        End With
        Me.Close()
        Exit Sub
error1:
        Cursor = Cursors.Default
        If Main_form.SerialPort1.IsOpen Then Main_form.SerialPort1.Close()
        MsgBox("Модем не ответил.")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
