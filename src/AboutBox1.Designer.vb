<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelProductName = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelCopyright = New System.Windows.Forms.Label
        Me.TextBoxDescription = New System.Windows.Forms.TextBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.LabelProductName.Location = New System.Drawing.Point(12, 12)
        Me.LabelProductName.Size = New System.Drawing.Size(296, 17)
        Me.LabelVersion.Location = New System.Drawing.Point(12, 35)
        Me.LabelVersion.Size = New System.Drawing.Size(296, 17)
        Me.LabelCopyright.Location = New System.Drawing.Point(12, 58)
        Me.LabelCopyright.Size = New System.Drawing.Size(296, 17)
        Me.TextBoxDescription.Location = New System.Drawing.Point(12, 81)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.Size = New System.Drawing.Size(296, 60)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(233, 150)
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.Text = "OK"
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(320, 185)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelProductName, Me.LabelVersion, Me.LabelCopyright, Me.TextBoxDescription, Me.OKButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
