<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main_form
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer_refresh = New Timer(Me.components)
        Me.Timer_clock = New Timer(Me.components)
        Me.Timer_wait = New Timer(Me.components)
        Me.Log_timer = New Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1 = New MenuStrip
        Me.ToolStripMenuItem1 = New ToolStripMenuItem
        Me.ToolStripMenuItem5 = New ToolStripMenuItem
        Me.ToolStripMenuItem2 = New ToolStripMenuItem
        Me.ToolStripMenuItem3 = New ToolStripMenuItem
        Me.ToolStripMenuItem4 = New ToolStripMenuItem
        Me.ToolStrip1 = New ToolStrip
        Me.ToolStripComboBox1 = New ToolStripComboBox
        Me.ToolStripButton10 = New ToolStripButton
        Me.ToolStripButton1 = New ToolStripButton
        Me.ToolStripButton2 = New ToolStripButton
        Me.ToolStripButton5 = New ToolStripButton
        Me.ToolStripButton8 = New ToolStripButton
        Me.ToolStripButton9 = New ToolStripButton
        Me.ToolStripButton7 = New ToolStripButton
        Me.ToolStripButton6 = New ToolStripButton
        Me.ToolStripButton3 = New ToolStripButton
        Me.ToolStripButton4 = New ToolStripButton
        Me.StatusStrip1 = New StatusStrip
        Me.ToolStripStatusLabel1 = New ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New ToolStripStatusLabel
        Me.TabControl1 = New TabControl
        Me.TabPage1 = New TabPage
        Me.TabPage2 = New TabPage
        Me.TabPage3 = New TabPage
        Me.Label1 = New Label
        Me.TextBox5 = New TextBox
        Me.Label2 = New Label
        Me.TextBox6 = New TextBox
        Me.Label4 = New Label
        Me.TextBox7 = New TextBox
        Me.Label5 = New Label
        Me.TextBox8 = New TextBox
        Me.Label16 = New Label
        Me.Label6 = New Label
        Me.Label21 = New Label
        Me.PictureBox3 = New PictureBox
        Me.PictureBox4 = New PictureBox
        Me.CheckBox1 = New CheckBox
        Me.CheckBox7 = New CheckBox
        Me.PictureBox5 = New PictureBox
        Me.PictureBox6 = New PictureBox
        Me.CheckBox2 = New CheckBox
        Me.CheckBox8 = New CheckBox
        Me.PictureBox7 = New PictureBox
        Me.PictureBox8 = New PictureBox
        Me.CheckBox3 = New CheckBox
        Me.CheckBox9 = New CheckBox
        Me.PictureBox9 = New PictureBox
        Me.PictureBox10 = New PictureBox
        Me.CheckBox4 = New CheckBox
        Me.CheckBox10 = New CheckBox
        Me.PictureBox11 = New PictureBox
        Me.PictureBox12 = New PictureBox
        Me.CheckBox5 = New CheckBox
        Me.Button5 = New Button
        Me.Label7 = New Label
        Me.NumericUpDown1 = New NumericUpDown
        Me.Label8 = New Label
        Me.NumericUpDown2 = New NumericUpDown
        Me.Label9 = New Label
        Me.NumericUpDown3 = New NumericUpDown
        Me.Label10 = New Label
        Me.NumericUpDown4 = New NumericUpDown
        Me.Label11 = New Label
        Me.NumericUpDown5 = New NumericUpDown
        Me.Label12 = New Label
        Me.DateTimePicker1 = New DateTimePicker
        Me.Label13 = New Label
        Me.DateTimePicker2 = New DateTimePicker
        Me.Label14 = New Label
        Me.DateTimePicker3 = New DateTimePicker
        Me.Label15 = New Label
        Me.DateTimePicker4 = New DateTimePicker
        Me.Label17 = New Label
        Me.DateTimePicker5 = New DateTimePicker
        Me.Label18 = New Label
        Me.DateTimePicker6 = New DateTimePicker
        Me.Button3 = New Button
        Me.Label19 = New Label
        Me.TextBox2 = New TextBox
        Me.Label20 = New Label
        Me.TextBox3 = New TextBox
        Me.Label22 = New Label
        Me.TextBox4 = New TextBox
        Me.CheckBox26 = New CheckBox
        Me.Label3 = New Label
        Me.NumericUpDown10 = New NumericUpDown
        Me.Label27 = New Label
        Me.NumericUpDown11 = New NumericUpDown
        Me.Label23 = New Label
        Me.NumericUpDown6 = New NumericUpDown
        Me.Label24 = New Label
        Me.NumericUpDown7 = New NumericUpDown
        Me.Label25 = New Label
        Me.NumericUpDown8 = New NumericUpDown
        Me.Label26 = New Label
        Me.NumericUpDown9 = New NumericUpDown
        Me.Label28 = New Label
        Me.ComboBox2 = New ComboBox
        Me.CheckBox6 = New CheckBox
        Me.Button4 = New Button
        Me.Button1 = New Button
        Me.Button2 = New Button
        Me.SaveFileDialog1 = New SaveFileDialog
        Me.OpenFileDialog1 = New OpenFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(12, 15)
        Me.Label1.Text = "Температура, °C"
        Me.TextBox5.Location = New Point(120, 12)
        Me.TextBox5.Size = New Size(70, 20)
        Me.TextBox5.ReadOnly = True
        Me.Label2.AutoSize = True
        Me.Label2.Location = New Point(12, 43)
        Me.Label2.Text = "pH"
        Me.TextBox6.Location = New Point(120, 40)
        Me.TextBox6.Size = New Size(70, 20)
        Me.TextBox6.ReadOnly = True
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(12, 71)
        Me.Label4.Text = "Батарея, В"
        Me.TextBox7.Location = New Point(120, 68)
        Me.TextBox7.Size = New Size(70, 20)
        Me.TextBox7.ReadOnly = True
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Point(12, 99)
        Me.Label5.Text = "Вход"
        Me.TextBox8.Location = New Point(120, 96)
        Me.TextBox8.Size = New Size(70, 20)
        Me.TextBox8.ReadOnly = True
        Me.Label16.AutoSize = True
        Me.Label16.Location = New Point(196, 99)
        Me.Label16.Text = ""
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(12, 127)
        Me.Label6.Text = "ШИМ"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New Point(120, 127)
        Me.Label21.Text = "0%"
        Me.PictureBox3.Image = My.Resources.lamp_1
        Me.PictureBox3.Location = New Point(260, 12)
        Me.PictureBox3.Size = New Size(24, 24)
        Me.PictureBox3.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox4.Image = My.Resources.lamp_2
        Me.PictureBox4.Location = New Point(260, 12)
        Me.PictureBox4.Size = New Size(24, 24)
        Me.PictureBox4.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox4.Visible = False
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New Point(292, 15)
        Me.CheckBox1.Text = "Линия 1"
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New Point(380, 15)
        Me.CheckBox7.Text = "Таймер"
        Me.PictureBox5.Image = My.Resources.lamp_1
        Me.PictureBox5.Location = New Point(260, 48)
        Me.PictureBox5.Size = New Size(24, 24)
        Me.PictureBox5.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox6.Image = My.Resources.lamp_2
        Me.PictureBox6.Location = New Point(260, 48)
        Me.PictureBox6.Size = New Size(24, 24)
        Me.PictureBox6.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox6.Visible = False
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New Point(292, 51)
        Me.CheckBox2.Text = "Линия 2"
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New Point(380, 51)
        Me.CheckBox8.Text = "Таймер"
        Me.PictureBox7.Image = My.Resources.lamp_1
        Me.PictureBox7.Location = New Point(260, 84)
        Me.PictureBox7.Size = New Size(24, 24)
        Me.PictureBox7.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox8.Image = My.Resources.lamp_2
        Me.PictureBox8.Location = New Point(260, 84)
        Me.PictureBox8.Size = New Size(24, 24)
        Me.PictureBox8.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox8.Visible = False
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New Point(292, 87)
        Me.CheckBox3.Text = "Линия 3"
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New Point(380, 87)
        Me.CheckBox9.Text = "Таймер"
        Me.PictureBox9.Image = My.Resources.lamp_1
        Me.PictureBox9.Location = New Point(260, 120)
        Me.PictureBox9.Size = New Size(24, 24)
        Me.PictureBox9.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox10.Image = My.Resources.lamp_2
        Me.PictureBox10.Location = New Point(260, 120)
        Me.PictureBox10.Size = New Size(24, 24)
        Me.PictureBox10.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox10.Visible = False
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New Point(292, 123)
        Me.CheckBox4.Text = "Линия 4"
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New Point(380, 123)
        Me.CheckBox10.Text = "Таймер"
        Me.PictureBox11.Image = My.Resources.lamp_1
        Me.PictureBox11.Location = New Point(260, 156)
        Me.PictureBox11.Size = New Size(24, 24)
        Me.PictureBox11.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox12.Image = My.Resources.lamp_2
        Me.PictureBox12.Location = New Point(260, 156)
        Me.PictureBox12.Size = New Size(24, 24)
        Me.PictureBox12.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox12.Visible = False
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New Point(292, 159)
        Me.CheckBox5.Text = "Диммер"
        Me.Button5.Location = New Point(12, 160)
        Me.Button5.Size = New Size(110, 23)
        Me.Button5.Text = "Открыть лог"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(12, 15)
        Me.Label7.Text = "Значение 1"
        Me.NumericUpDown1.DecimalPlaces = 2
        Me.NumericUpDown1.Increment = 0.01D
        Me.NumericUpDown1.Location = New Point(120, 12)
        Me.NumericUpDown1.Size = New Size(80, 20)
        Me.NumericUpDown1.Maximum = 655.35D
        Me.Label8.AutoSize = True
        Me.Label8.Location = New Point(12, 43)
        Me.Label8.Text = "Значение 2"
        Me.NumericUpDown2.DecimalPlaces = 2
        Me.NumericUpDown2.Increment = 0.01D
        Me.NumericUpDown2.Location = New Point(120, 40)
        Me.NumericUpDown2.Size = New Size(80, 20)
        Me.NumericUpDown2.Maximum = 655.35D
        Me.Label9.AutoSize = True
        Me.Label9.Location = New Point(12, 71)
        Me.Label9.Text = "Значение 3"
        Me.NumericUpDown3.DecimalPlaces = 1
        Me.NumericUpDown3.Increment = 0.1D
        Me.NumericUpDown3.Location = New Point(120, 68)
        Me.NumericUpDown3.Size = New Size(80, 20)
        Me.NumericUpDown3.Maximum = 6553.5D
        Me.Label10.AutoSize = True
        Me.Label10.Location = New Point(12, 99)
        Me.Label10.Text = "Значение 4"
        Me.NumericUpDown4.DecimalPlaces = 1
        Me.NumericUpDown4.Increment = 0.1D
        Me.NumericUpDown4.Location = New Point(120, 96)
        Me.NumericUpDown4.Size = New Size(80, 20)
        Me.NumericUpDown4.Maximum = 6553.5D
        Me.Label11.AutoSize = True
        Me.Label11.Location = New Point(12, 127)
        Me.Label11.Text = "Диммер, мин"
        Me.NumericUpDown5.DecimalPlaces = 2
        Me.NumericUpDown5.Increment = 0.01D
        Me.NumericUpDown5.Location = New Point(120, 124)
        Me.NumericUpDown5.Size = New Size(80, 20)
        Me.NumericUpDown5.Maximum = 1092.25D
        Me.Label12.AutoSize = True
        Me.Label12.Location = New Point(230, 15)
        Me.Label12.Text = "Время 1"
        Me.DateTimePicker1.CustomFormat = "HH:mm"
        Me.DateTimePicker1.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Location = New Point(290, 12)
        Me.DateTimePicker1.Size = New Size(70, 20)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New Point(380, 15)
        Me.Label13.Text = "Время 2"
        Me.DateTimePicker2.CustomFormat = "HH:mm"
        Me.DateTimePicker2.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Location = New Point(440, 12)
        Me.DateTimePicker2.Size = New Size(70, 20)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New Point(230, 43)
        Me.Label14.Text = "Время 3"
        Me.DateTimePicker3.CustomFormat = "HH:mm"
        Me.DateTimePicker3.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker3.ShowUpDown = True
        Me.DateTimePicker3.Location = New Point(290, 40)
        Me.DateTimePicker3.Size = New Size(70, 20)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Point(380, 43)
        Me.Label15.Text = "Время 4"
        Me.DateTimePicker4.CustomFormat = "HH:mm"
        Me.DateTimePicker4.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker4.ShowUpDown = True
        Me.DateTimePicker4.Location = New Point(440, 40)
        Me.DateTimePicker4.Size = New Size(70, 20)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New Point(230, 71)
        Me.Label17.Text = "Время 5"
        Me.DateTimePicker5.CustomFormat = "HH:mm"
        Me.DateTimePicker5.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker5.ShowUpDown = True
        Me.DateTimePicker5.Location = New Point(290, 68)
        Me.DateTimePicker5.Size = New Size(70, 20)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New Point(380, 71)
        Me.Label18.Text = "Время 6"
        Me.DateTimePicker6.CustomFormat = "HH:mm"
        Me.DateTimePicker6.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker6.ShowUpDown = True
        Me.DateTimePicker6.Location = New Point(440, 68)
        Me.DateTimePicker6.Size = New Size(70, 20)
        Me.Button3.Location = New Point(12, 160)
        Me.Button3.Size = New Size(110, 23)
        Me.Button3.Text = "Записать"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Label19.AutoSize = True
        Me.Label19.Location = New Point(12, 15)
        Me.Label19.Text = "Калибровка 1"
        Me.TextBox2.Location = New Point(120, 12)
        Me.TextBox2.Size = New Size(80, 20)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Point(12, 43)
        Me.Label20.Text = "Калибровка 2"
        Me.TextBox3.Location = New Point(120, 40)
        Me.TextBox3.Size = New Size(80, 20)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New Point(12, 71)
        Me.Label22.Text = "Единица входа"
        Me.TextBox4.Location = New Point(120, 68)
        Me.TextBox4.Size = New Size(80, 20)
        Me.TextBox4.MaxLength = 2
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Location = New Point(12, 96)
        Me.CheckBox26.Text = "Пределы входа"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(12, 127)
        Me.Label3.Text = "Минимум"
        Me.NumericUpDown10.DecimalPlaces = 1
        Me.NumericUpDown10.Increment = 0.1D
        Me.NumericUpDown10.Location = New Point(120, 124)
        Me.NumericUpDown10.Size = New Size(80, 20)
        Me.NumericUpDown10.Maximum = 6553.5D
        Me.Label27.AutoSize = True
        Me.Label27.Location = New Point(12, 155)
        Me.Label27.Text = "Максимум"
        Me.NumericUpDown11.DecimalPlaces = 1
        Me.NumericUpDown11.Increment = 0.1D
        Me.NumericUpDown11.Location = New Point(120, 152)
        Me.NumericUpDown11.Size = New Size(80, 20)
        Me.NumericUpDown11.Maximum = 6553.5D
        Me.Label3.Enabled = False
        Me.Label27.Enabled = False
        Me.NumericUpDown10.Enabled = False
        Me.NumericUpDown11.Enabled = False
        Me.Label23.AutoSize = True
        Me.Label23.Location = New Point(230, 15)
        Me.Label23.Text = "Температура"
        Me.NumericUpDown6.DecimalPlaces = 1
        Me.NumericUpDown6.Increment = 0.1D
        Me.NumericUpDown6.Location = New Point(340, 12)
        Me.NumericUpDown6.Size = New Size(80, 20)
        Me.NumericUpDown6.Maximum = 6551.5D
        Me.NumericUpDown6.Minimum = -2D
        Me.Label24.AutoSize = True
        Me.Label24.Location = New Point(230, 43)
        Me.Label24.Text = "Яркость, %"
        Me.NumericUpDown7.DecimalPlaces = 2
        Me.NumericUpDown7.Increment = 0.01D
        Me.NumericUpDown7.Location = New Point(340, 40)
        Me.NumericUpDown7.Size = New Size(80, 20)
        Me.NumericUpDown7.Maximum = 100D
        Me.Label25.AutoSize = True
        Me.Label25.Location = New Point(230, 71)
        Me.Label25.Text = "Уставка 1"
        Me.NumericUpDown8.DecimalPlaces = 2
        Me.NumericUpDown8.Increment = 0.01D
        Me.NumericUpDown8.Location = New Point(340, 68)
        Me.NumericUpDown8.Size = New Size(80, 20)
        Me.NumericUpDown8.Maximum = 655.35D
        Me.Label26.AutoSize = True
        Me.Label26.Location = New Point(230, 99)
        Me.Label26.Text = "Уставка 2"
        Me.NumericUpDown9.DecimalPlaces = 2
        Me.NumericUpDown9.Increment = 0.01D
        Me.NumericUpDown9.Location = New Point(340, 96)
        Me.NumericUpDown9.Size = New Size(80, 20)
        Me.NumericUpDown9.Maximum = 655.35D
        Me.Label28.AutoSize = True
        Me.Label28.Location = New Point(230, 127)
        Me.Label28.Text = "Режим"
        Me.ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New Point(340, 124)
        Me.ComboBox2.Size = New Size(80, 21)
        Me.ComboBox2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New Point(230, 155)
        Me.CheckBox6.Text = "Флаг"
        Me.Button4.Location = New Point(12, 180)
        Me.Button4.Size = New Size(110, 23)
        Me.Button4.Text = "Записать"
        Me.Button4.UseVisualStyleBackColor = True
        Me.MenuStrip1.Location = New Point(0, 0)
        Me.MenuStrip1.Size = New Size(800, 24)
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ToolStripMenuItem1.Text = "Файл"
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New ToolStripItem() {Me.ToolStripMenuItem5})
        Me.ToolStripMenuItem5.Text = "Выход"
        Me.ToolStripMenuItem2.Text = "Справка"
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ToolStripMenuItem3.Text = "Руководство"
        Me.ToolStripMenuItem4.Text = "О программе"
        Me.ToolStrip1.Location = New Point(0, 24)
        Me.ToolStrip1.Size = New Size(800, 25)
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripComboBox1, Me.ToolStripButton10, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton7, Me.ToolStripButton6, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStripComboBox1.Size = New Size(90, 25)
        Me.ToolStripButton10.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Image = My.Resources.search
        Me.ToolStripButton10.Text = "Поиск"
        Me.ToolStripButton1.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = My.Resources.FillDown
        Me.ToolStripButton1.Text = "Загрузчик"
        Me.ToolStripButton2.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Image = My.Resources.Dial
        Me.ToolStripButton2.Text = "Набор"
        Me.ToolStripButton5.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Image = My.Resources.Dial2
        Me.ToolStripButton5.Text = "Отбой"
        Me.ToolStripButton5.Enabled = False
        Me.ToolStripButton8.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Image = My.Resources.Save
        Me.ToolStripButton8.Text = "Сохранить"
        Me.ToolStripButton9.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Image = My.Resources.OpenFolder
        Me.ToolStripButton9.Text = "Загрузить"
        Me.ToolStripButton7.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Image = My.Resources.Clock
        Me.ToolStripButton7.Text = "Термометр"
        Me.ToolStripButton6.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Image = My.Resources.Calculator
        Me.ToolStripButton6.Text = "Калькулятор"
        Me.ToolStripButton3.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Image = My.Resources.Setup1
        Me.ToolStripButton3.Text = "Настройки"
        Me.ToolStripButton4.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Image = My.Resources.Help2
        Me.ToolStripButton4.Text = "Справка"
        Me.StatusStrip1.Location = New Point(0, 398)
        Me.StatusStrip1.Size = New Size(800, 22)
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Порт закрыт"
        Me.ToolStripStatusLabel1.TextAlign = ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel2.Text = ""
        Me.TabControl1.Location = New Point(8, 56)
        Me.TabControl1.Size = New Size(784, 300)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabPage1.Controls.AddRange(New Control() {Me.Label1, Me.TextBox5, Me.Label2, Me.TextBox6, Me.Label4, Me.TextBox7, Me.Label5, Me.TextBox8, Me.Label16, Me.Label6, Me.Label21, Me.PictureBox3, Me.PictureBox4, Me.CheckBox1, Me.CheckBox7, Me.PictureBox5, Me.PictureBox6, Me.CheckBox2, Me.CheckBox8, Me.PictureBox7, Me.PictureBox8, Me.CheckBox3, Me.CheckBox9, Me.PictureBox9, Me.PictureBox10, Me.CheckBox4, Me.CheckBox10, Me.PictureBox11, Me.PictureBox12, Me.CheckBox5, Me.Button5})
        Me.TabPage1.Text = "Показания"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage2.Controls.AddRange(New Control() {Me.Label7, Me.NumericUpDown1, Me.Label8, Me.NumericUpDown2, Me.Label9, Me.NumericUpDown3, Me.Label10, Me.NumericUpDown4, Me.Label11, Me.NumericUpDown5, Me.Label12, Me.DateTimePicker1, Me.Label13, Me.DateTimePicker2, Me.Label14, Me.DateTimePicker3, Me.Label15, Me.DateTimePicker4, Me.Label17, Me.DateTimePicker5, Me.Label18, Me.DateTimePicker6, Me.Button3})
        Me.TabPage2.Text = "Таймеры"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage3.Controls.AddRange(New Control() {Me.Label19, Me.TextBox2, Me.Label20, Me.TextBox3, Me.Label22, Me.TextBox4, Me.CheckBox26, Me.Label3, Me.NumericUpDown10, Me.Label27, Me.NumericUpDown11, Me.Label23, Me.NumericUpDown6, Me.Label24, Me.NumericUpDown7, Me.Label25, Me.NumericUpDown8, Me.Label26, Me.NumericUpDown9, Me.Label28, Me.ComboBox2, Me.CheckBox6, Me.Button4})
        Me.TabPage3.Text = "Настройки"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.Button1.Location = New Point(712, 364)
        Me.Button1.Size = New Size(80, 25)
        Me.Button1.Text = "Выход"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button2.Enabled = False
        Me.Button2.Location = New Point(8, 364)
        Me.Button2.Size = New Size(150, 25)
        Me.Button2.Text = "Установить время"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Timer_clock.Enabled = True
        Me.Timer_clock.Interval = 1000
        Me.Timer_refresh.Interval = 1000
        Me.SerialPort1.ReadTimeout = 500
        '
        'Main_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 420)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main_form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aqua Control 2008"
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents PictureBox12 As PictureBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
