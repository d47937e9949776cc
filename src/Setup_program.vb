''' <summary>
''' Editor of aqua.cfg. Each control stands for one line of the file; line 0 is kept as it is.
''' </summary>
Public Class Setup_program

    Private Sub Setup_program_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing or short aqua.cfg leaves the remaining controls at their defaults, as in Main_form_Load.
        On Error Resume Next
        ComboBox1.Items.Clear()
        ComboBox1.Items.AddRange(ports)
        file_name = Directory_name & "\aqua.cfg"
        a_set = System.IO.File.ReadAllLines(file_name)
        CheckBox1.Checked = (a_set(1) = "1")
        ComboBox1.Text = a_set(2)
        CheckBox2.Checked = (a_set(3) = "1")
        CheckBox3.Checked = (a_set(4) = "1")
        NumericUpDown8.Value = Val(a_set(5))
        CheckBox4.Checked = (a_set(6) = "1")
        NumericUpDown1.Value = Val(a_set(7))
        CheckBox5.Checked = (a_set(8) = "0")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If a_set Is Nothing Then a_set = New String() {"Aqua Control 2008"}
        If a_set.Length < 9 Then ReDim Preserve a_set(8)
        a_set(1) = IIf(CheckBox1.Checked, "1", "0")
        a_set(2) = ComboBox1.Text
        a_set(3) = IIf(CheckBox2.Checked, "1", "0")
        a_set(4) = IIf(CheckBox3.Checked, "1", "0")
        a_set(5) = NumericUpDown8.Value
        a_set(6) = IIf(CheckBox4.Checked, "1", "0")
        a_set(7) = NumericUpDown1.Value
        a_set(8) = IIf(CheckBox5.Checked, "0", "1")
        file_name = Directory_name & "\aqua.cfg"
        System.IO.File.WriteAllLines(file_name, a_set)
        ' The same settings Main_form_Load takes from the file at start.
        Main_form.Timer_refresh.Interval = Val(a_set(5)) * 1000
        Main_form.Log_timer.Interval = Val(a_set(7)) * 60000
        Main_form.Log_timer.Enabled = (a_set(6) = "1")
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
