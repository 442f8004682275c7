' Deactivates the product license and shows the returned text in TextBox1, or reactivates it from
' text entered in TextBox2. The two button handlers share no state.
Imports IntelliLock.Licensing

Public Class De_Activate_Frm

    Private Sub btn_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_start.Click
        ' The deactivation result is kept in TextBox1 so the user can see it.
        TextBox1.Text = License_DeActivator.DeactivateLicense(True, True, False, False, False, True)
        MsgBox("Product License was de-activated successfully", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub KryptonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton1.Click
        ' The TextBox2 entry is passed to the reactivation call, and its result is shown in the
        ' message.
        MsgBox("The license has been reactivated successfully: " + CStr(License_DeActivator.ReactivateLicense(CStr(TextBox2.Text))), MsgBoxStyle.OkOnly)

    End Sub
End Class
