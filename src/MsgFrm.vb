''' <summary>
''' Form whose buy button, when captioned "Buy Now!", clicks DupesFrm.m_BuyNow instead of closing.
''' </summary>
Public Class MsgFrm
    Private Sub btn_Buy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Buy.Click
        If btn_Buy.Text = "Buy Now!" Then
            DupesFrm.m_BuyNow.PerformClick()
            ' Returning here leaves this form open.
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

    End Sub

End Class
