<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dial
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Порт модема"
        Me.ComboBox1.Location = New System.Drawing.Point(110, 12)
        Me.ComboBox1.Size = New System.Drawing.Size(120, 21)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Text = "Номер телефона"
        Me.TextBox1.Location = New System.Drawing.Point(110, 39)
        Me.TextBox1.Size = New System.Drawing.Size(120, 20)
        Me.Button1.Location = New System.Drawing.Point(74, 70)
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Text = "Набрать"
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(155, 70)
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.Text = "Отмена"
        Me.AcceptButton = Me.Button1
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(245, 105)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ComboBox1, Me.Label2, Me.TextBox1, Me.Button1, Me.Button2})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Dial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Набор номера"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
