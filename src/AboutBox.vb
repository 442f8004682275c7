Partial Class AboutBox
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm


    Private Sub AboutBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = "Version: " & My.Application.Info.Version.ToString
    End Sub

End Class
