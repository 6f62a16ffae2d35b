Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The texts come from the assembly attributes set in App.vbproj.
        Me.Text = "About " & My.Application.Info.Title
        Me.LabelProductName.Text = My.Application.Info.Title
        Me.LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        Me.Close()

    End Sub

End Class
