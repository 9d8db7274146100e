Public Class About

    Public Strings() As String

    Public Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hiding rather than closing lets the main window's About menu call Show on this form
        ' again.
        Me.Hide()
    End Sub

End Class
