Module Module1
Public Directory_name As String                                   'Каталог программы
Public W_timer As Byte                                            'Флаг таймера
Public str_1 As String                                            'Строка 1
Public str_2 As String                                            'Строка 2
Public comm_str As String                                         'Строка команда
Public Port_name As String                                        'Выбранный порт
Public a_set() As String                                          'Строка для передачи
Public file_name As String                                        'Имя файла cfg
Public delitel As Integer                                         'Делитель поверхностей
Public timer_r As Byte                                            'Таймер-счетчик
Public eeprom_save As Byte                                        'Значение сохранения в ЕЕПРОМ
Public ports() As String                                          'Доступные порты
Public port As String                                             'Порт в списке
Public log_file_name As String                                     'Файл логов по команде правого клика мыши
Sub Create_port_name()                                            'Создание массива портов
    ports = System.IO.Ports.SerialPort.GetPortNames()
    Main_form.ToolStripComboBox1.Items.Clear()
    For Each port In ports
        Main_form.ToolStripComboBox1.Items.Add(port)
    Next
    Main_form.ToolStripComboBox1.Sorted = True
End Sub
Sub Wait(ByVal Pause_ms)                                          'Ожидание
    ' The flag is cleared before the timer starts, so an old value cannot end the wait at once.
    ' Pause_ms must be at least 1 for Timer.Interval.
    W_timer = 0
    Main_form.Timer_wait.Interval = Pause_ms
    Main_form.Timer_wait.Enabled = True
    ' DoEvents keeps the form's events running during the wait.
    Do While W_timer = 0
        Application.DoEvents()
    Loop
End Sub
''' <summary>
''' Adds the character codes modulo 256 and returns two hex digits. For example, "AB" gives 65 + 66
''' = 131, which is "83". An empty string gives "00". The loop counters are Byte, so the string can
''' be at most 255 characters.
''' </summary>
Function C_summ(ByVal c_string As String) As String              'Функция вычисления контрольной суммы
    Dim c_1, c_2 As Byte
    Dim c_result As Integer
    c_1 = Len(c_string)
    For c_2 = 1 To c_1
        c_result = c_result + Asc(Mid(c_string, c_2, 1))          'Суммируем по всем символам
        If c_result > 255 Then                                    'Если переполнение 256 то
            c_result = c_result - 256                             'Вычитаем 256
        End If
    Next
    C_summ = Hex(c_result)                                        'Переводим в строку формата Hex
    Do While Len(C_summ) < 2
        C_summ = "0" & C_summ                                     'Бъём на байты
    Loop
End Function
Function Format_2(ByVal c_form As Integer) As String                ' Цисло в формат HEX 2 байта 2 символа
    Dim c_f As String
    c_f = Hex(c_form)                                               ' Форматируем в строку
    Do While Len(c_f) < 2                                           ' Пока не 2 символа
        c_f = "0" & c_f                                             ' Добавляем нуль
    Loop
    Format_2 = c_f
End Function
''' <summary>
''' Returns the low byte first and then the high byte. For example, 4660 (&amp;H1234) gives "3412".
''' </summary>
Function Format_4(ByVal c_form As Integer) As String                ' Цисло в формат HEX 4 байта, 2х2 символа
    Dim c_f As String
    c_f = Hex(c_form)                                               ' Форматируем в строку
    Do While Len(c_f) < 4                                           ' Пока не 4 символа
        c_f = "0" & c_f                                             ' Добавляем нуль
    Loop
    If c_form < 0 Then                                              ' Если число отрицательное
        ' Hex of a negative Integer has 8 digits, so only the last 4 are used. For example, -2
        ' gives "FFFFFFFE" and then "FEFF".
        Format_4 = Mid(c_f, 7, 2) & Mid(c_f, 5, 2)                  ' Формируем 2 байта
    Else
        Format_4 = Mid(c_f, 3, 2) & Mid(c_f, 1, 2)
    End If
End Function
''' <summary>
''' The message must end with two checksum hex digits followed by one final character, such as
''' "AB83" plus a terminator. Only the characters before the checksum are summed, the same way
''' C_summ does it.
''' </summary>
Function Csum_control(ByVal input_str As String) As Boolean         ' Проверка CRC
    Dim check, check_2, check_3 As Integer
    Dim c_1 As Byte
    ' The message must be at least 3 characters long, or Mid gets a start position below 1.
    check_3 = Len(input_str) - 2
    check = Val("&H" & Mid(input_str, check_3, 2))
    check_3 = check_3 - 1
    For c_1 = 1 To check_3
        check_2 = check_2 + Asc(Mid(input_str, c_1, 1))             ' Суммируем по всем символам
        If check_2 > 255 Then                                       ' Если переполнение 256 то
            check_2 = check_2 - 256                                 ' Вычитаем 256
        End If
    Next
    If check_2 <> check Then                                        ' Сравниваем с CRC
        Csum_control = False
    Else
        Csum_control = True
    End If
End Function
Sub log_clear()                                                     ' Очистка файла лога
    log_file_name = Directory_name & "\log.txt"
    ' Output mode overwrites any existing log. WriteLine puts quotes around strings.
    FileOpen(1, log_file_name, OpenMode.Output)
    WriteLine(1, "AQUA CONTROL 2008 Log file.       Create: " & Date.Now)
    FileClose(1)
End Sub
Sub log_write(ByVal st As String)                                   ' Добавление строки в лог
    log_file_name = Directory_name & "\log.txt"
    FileOpen(1, log_file_name, OpenMode.Append)
    WriteLine(1, st)
    FileClose(1)
End Sub
End Module
