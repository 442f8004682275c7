' Keeps the text box txt showing a fingerprint string computed from the current states of six
' check boxes. Each box's change handler makes the same call with all six states in fixed order.
' So whichever box fires, txt is rebuilt from the full set rather than from the box that changed.
' The form keeps no state of its own; the result depends only on the boxes at the moment of the
' event.
Imports IntelliLock.Licensing

Public Class Form2

    ''' <summary>
    ''' The arguments follow box order one to six; reordering them in any handler would make that
    ''' handler produce a different string for the same ticks.
    ''' </summary>
    Private Sub KryptonCheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonCheckBox1.CheckedChanged
        txt.Text = Cryptography.LicenseManager.ComputeMd5Fingerprint(KryptonCheckBox1.Checked, KryptonCheckBox2.Checked, KryptonCheckBox3.Checked, KryptonCheckBox4.Checked, KryptonCheckBox5.Checked, KryptonCheckBox6.Checked)
    End Sub

    Private Sub KryptonCheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonCheckBox2.CheckedChanged
        txt.Text = Cryptography.LicenseManager.ComputeMd5Fingerprint(KryptonCheckBox1.Checked, KryptonCheckBox2.Checked, KryptonCheckBox3.Checked, KryptonCheckBox4.Checked, KryptonCheckBox5.Checked, KryptonCheckBox6.Checked)
    End Sub

    Private Sub KryptonCheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonCheckBox3.CheckedChanged
        txt.Text = Cryptography.LicenseManager.ComputeMd5Fingerprint(KryptonCheckBox1.Checked, KryptonCheckBox2.Checked, KryptonCheckBox3.Checked, KryptonCheckBox4.Checked, KryptonCheckBox5.Checked, KryptonCheckBox6.Checked)
    End Sub

    Private Sub KryptonCheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonCheckBox4.CheckedChanged
        txt.Text = Cryptography.LicenseManager.ComputeMd5Fingerprint(KryptonCheckBox1.Checked, KryptonCheckBox2.Checked, KryptonCheckBox3.Checked, KryptonCheckBox4.Checked, KryptonCheckBox5.Checked, KryptonCheckBox6.Checked)
    End Sub

    Private Sub KryptonCheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonCheckBox5.CheckedChanged
        txt.Text = Cryptography.LicenseManager.ComputeMd5Fingerprint(KryptonCheckBox1.Checked, KryptonCheckBox2.Checked, KryptonCheckBox3.Checked, KryptonCheckBox4.Checked, KryptonCheckBox5.Checked, KryptonCheckBox6.Checked)
    End Sub

    ''' <summary>
    ''' Last of the six identical handlers; adding a box would need its own handler and its state
    ''' added to every call.
    ''' </summary>
    Private Sub KryptonCheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonCheckBox6.CheckedChanged
        txt.Text = Cryptography.LicenseManager.ComputeMd5Fingerprint(KryptonCheckBox1.Checked, KryptonCheckBox2.Checked, KryptonCheckBox3.Checked, KryptonCheckBox4.Checked, KryptonCheckBox5.Checked, KryptonCheckBox6.Checked)
    End Sub
End Class
