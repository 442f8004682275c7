' Event handlers for the form's settings reset, licence text, download page, about box, Escape-key
' scan cancel and licence notifications. Most handlers act on other controls or flags rather than
' doing work themselves. The reset calls two controls' click handlers in a fixed order, and the
' Escape handler changes the scan controls only after the user confirms.
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel.Design
Imports ComponentFactory.Krypton.Toolkit
Imports WMPLib
Imports Duplicate_Finder_2009.My.Resources
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports IntelliLock.Licensing

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region "Declarations"


    ''' <summary>
    ''' Runs whenever the form gets focus. The call inside has no arguments, so it resolves to the
    ''' inherited parameterless Refresh and not back to this two-argument overload.
    ''' </summary>
    Private Overloads Sub Refresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Me.Refresh()
    End Sub

#End Region
    Public Sub Reset_To_Default_Settings(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The button click runs before the menu item's restore, so anything the restore does is
        ' applied last.
        btn_tp1.PerformClick()
        RestoreDefaultToolStripMenuItem.PerformClick()
    End Sub


Private Sub donation_page_menu_Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The licence file is expected under Data beside the executable.
        Shell("explorer """ & System.Windows.Forms.Application.StartupPath & "\Data\License.txt", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Btn_Latest_Version_check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' If the browser launch throws, the user only hears a beep and no message is shown.
            Process.Start("http://downloads.example/")

        Catch
            Beep()
        End Try
    End Sub

    Private Sub ShowAboutForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.AboutBox.Show()
    End Sub

    Private Sub MainFrm_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Dim cancel As New DialogResult
            ' The default button is Button1, which is Yes, so pressing Enter at the prompt
            ' confirms the cancel.
            cancel = MessageBox.Show(Me, Localizer.ConfirmStopScan, _
            Localizer.Confirm_Stop_Scan, MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If (cancel = DialogResult.Yes) Then

                ' The start controls are re-enabled and the cancel controls disabled before
                ' DoCancel is set. Answering No leaves the scan and all four controls as they
                ' were.
                Me.m_scan.Enabled = True
                Me.t_btn_Scan.Enabled = True

                Me.m_cancel.Enabled = False
                Me.t_btn_cancel.Enabled = False

                ' The cancel flag is set only after the scan controls have been switched.
                DoCancel = True

            End If
        End If
    End Sub

    Private Sub License_Expired(ByVal sender As Object, ByVal e As EventArgs)

        If EvaluationMonitor.CurrentLicense.TrialRestricted Then
            'If license.TrialRestricted is True then this means that the trial period was restricted
            'by the realtime protection.

        Else

        End If

    End Sub


    Private Sub LicenseChanged(ByVal sender As Object, ByVal e As EventArgs)
        If EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.Licensed Then
        Else
        End If
    End Sub

End Class
