''' <summary>
''' Form that closes when its try button is clicked or by itself on the tenth timer tick, while its
''' buy button passes the click on to m_BuyNow on the default DupesFrm instance.
''' </summary>
Public Class NagFrm

    Private Sub btn_Try_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_try.Click

        Me.Close()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Static keeps the count across ticks, so each tick adds one and the button shows the
        ' running total.
        Static x As Integer

        x += 1
        btn_try.Text = "Try Now (please wait" & x & " seconds)"

        If x < 10 Then
            Exit Sub
        End If

        ' Disabling the timer first stops any further ticks from firing after the form closes.
        Me.Timer1.Enabled = False
        Me.Close()

    End Sub

    Private Sub btn_Buy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BuyNow.Click
        ' PerformClick runs m_BuyNow's own Click handling, so the purchase behavior stays on that
        ' form.
        My.Forms.DupesFrm.m_BuyNow.PerformClick()
    End Sub

    Private Sub NagFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.lblVersion.Text = "Version: " & My.Application.Info.Version.ToString
    End Sub

End Class
