''' <summary>
''' Fills the About window's title, labels and description from the assembly information that
''' My.Application.Info exposes, each time the window loads, adding Russian wording before the title
''' and the version; the OK button only closes the window.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "О программе " & My.Application.Info.Title
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = "Версия " & My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
