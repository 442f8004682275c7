' Handles the duplicate-finder window's menu and toolbar clicks: group color pickers, file-size
' display mode, help and licensing links, and the file-operation dialogs. Toolbar buttons mostly
' forward to their menu counterparts through PerformClick, so each action's logic lives in one
' handler. The size-mode handlers share the FileSizeFormat field and leave exactly one of the five
' size menu items checked before refreshing ResultList. The rename, copy, move and delete buttons
' share one license-check pattern and then open a modal dialog owned by this form, disposing it
' once it closes.
Imports IntelliLock.Licensing
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    ''' <summary>
    ''' Picks the first group color; the chosen color becomes both the button's swatch image and its
    ''' back color. Comparing against Nothing tests for the default Color value. Cancelling the
    ''' dialog falls to the Else branch and shows a localized message.
    ''' </summary>
    Private Sub m_grp_color1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ColorDialog1.ShowDialog() = DialogResult.OK AndAlso (ColorDialog1.Color <> Nothing) Then
            m_grp_color1.Image = CreateBoxImg(ColorDialog1.Color, 0)

            m_grp_color1.BackColor = ColorDialog1.Color
        Else
            MsgBox(Dictionary("Duplicates_L87"), MsgBoxStyle.OkOnly, dictionary("Duplicates_L38"))
        End If
    End Sub

    ''' <summary>
    ''' Same flow as m_grp_color1_Click, for the second group color button. Both handlers share
    ''' ColorDialog1, so the dialog opens on whichever color was picked last.
    ''' </summary>
    Private Sub m_grp_color2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ColorDialog1.ShowDialog() = DialogResult.OK AndAlso (ColorDialog1.Color <> Nothing) Then
            m_grp_color2.Image = CreateBoxImg(ColorDialog1.Color, 0)

            m_grp_color2.BackColor = ColorDialog1.Color
        Else

            MsgBox(Dictionary("Duplicates_L87"), MsgBoxStyle.OkOnly, dictionary("Duplicates_L38"))
        End If
    End Sub

    ''' <summary>
    ''' Size-mode handlers encode the mode in FileSizeFormat: 1 automatic, 2 GB, 3 MB, 4 KB, 5
    ''' bytes. Each clears the other four menu checks and redraws ResultList after the mode changes.
    ''' </summary>
    Private Sub m_Automatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_ShowInKB.Checked = False
        m_ShowInGB.Checked = False
        m_ShowInMB.Checked = False
        m_ShowInBytes.Checked = False
        m_Automatic.Checked = True
        m_FileSizeFormat.Text = dictionary("ButtonText_AutomaticSize")
        FileSizeFormat = 1
        ResultList.Refresh()
        ' Unlike the GB, MB and bytes handlers, this one also updates the m_FileSizeFormat caption
        ' and re-sorts ascending on column index 5, the sixth column.
        ResultList.Sort(ResultList.Columns(5), System.ComponentModel.ListSortDirection.Ascending)

    End Sub
    Private Sub m_ShowInGB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_Automatic.Checked = False
        m_ShowInGB.Checked = True
        m_ShowInMB.Checked = False
        m_ShowInKB.Checked = False
        m_ShowInBytes.Checked = False
        FileSizeFormat = 2
        ResultList.Refresh()

    End Sub
    Private Sub m_ShowInMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_Automatic.Checked = False
        m_ShowInGB.Checked = False
        m_ShowInMB.Checked = True
        m_ShowInKB.Checked = False
        m_ShowInBytes.Checked = False
        FileSizeFormat = 3
        ResultList.Refresh()

    End Sub
    Private Sub m_ShowInKB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_ShowInKB.Checked = True
        m_ShowInGB.Checked = False
        m_ShowInMB.Checked = False
        m_ShowInBytes.Checked = False
        m_Automatic.Checked = False
        m_FileSizeFormat.Text = dictionary("ButtonText_ShowInKB")
        FileSizeFormat = 4
        ResultList.Refresh()
        ' Same caption update and column-5 ascending re-sort as the automatic mode.
        ResultList.Sort(ResultList.Columns(5), System.ComponentModel.ListSortDirection.Ascending)

    End Sub
    Private Sub m_ShowInBytes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_Automatic.Checked = False
        m_ShowInGB.Checked = False
        m_ShowInMB.Checked = False
        m_ShowInKB.Checked = False
        m_ShowInBytes.Checked = True
        FileSizeFormat = 5
        ResultList.Refresh()

    End Sub
    Private Sub m_ErrorLog_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ErrorLog.ShowDialog()
    End Sub
    Private Sub m_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Registering reuses the buy-now handler rather than repeating its link logic.
        m_BuyNow.PerformClick()
    End Sub
    Private Sub m_BuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The button's current caption decides the target: when it equals one decrypted string,
        ' one decrypted address is launched; otherwise a different decrypted string goes to
        ' Process.Start.
        If m_BuyNow.Text = Licensing.ModuleLoader.DecryptString(10092) Then

            Dim webAddress As String = Licensing.ModuleLoader.DecryptString(10258)
            ' Process.Start passes the string to the shell, which opens it with the associated
            ' default program.
            Process.Start(webAddress)
        Else

            Process.Start(Licensing.ModuleLoader.DecryptString(10158))
        End If
    End Sub

    ''' <summary>
    ''' The only handler here wired with a Handles clause, bound to FaqItem.Click.
    ''' </summary>
    Private Sub m_faq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FaqItem.Click
        Dim webAddress As String = Licensing.ModuleLoader.DecryptString(10356)
        Process.Start(webAddress)

    End Sub

    Private Sub m_UserManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The manual is expected beside the executable; the concatenation supplies the backslash
        ' separator.
        Dim Path As String = Application.StartupPath + "\Duplicate Finder User Manual.pdf"
        Try

            System.Diagnostics.Process.Start(Path)
        Catch ex As Exception
            ' Any launch failure, such as a missing file or no program associated with PDF, is
            ' caught and reported with the full path so the user can locate it.
            MsgBox("Sorry Unable to open User Manual/ HelpFile at " & vbNewLine & Path, MsgBoxStyle.OkOnly, "Error")
            Application.DoEvents()
        End Try
    End Sub
    Private Sub m_CheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim webAddress As String = Licensing.ModuleLoader.DecryptString(10532)
        Process.Start(webAddress)
    End Sub

    Private Sub m_CreateTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim webAddress As String = Licensing.ModuleLoader.DecryptString(10654)
        Process.Start(webAddress)
    End Sub

    Private Sub m_AboutUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox.ShowDialog()

    End Sub
    Private Sub m_DeActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        De_Activate_Frm.ShowDialog()

    End Sub
    Private Sub t_btn_Scan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Toolbar scan and cancel forward to the menu items so both entry points run identical
        ' code.
        m_scan.PerformClick()
    End Sub
    Private Sub t_btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_cancel.PerformClick()
    End Sub
    Private Sub t_Rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' License gate shared by the four file-operation buttons: a trial-restricted license shows
        ' one message unless still in evaluation mode, and any other license shows another unless
        ' fully Licensed. In each branch the dialog below is opened afterwards.
        If EvaluationMonitor.CurrentLicense.TrialRestricted Then
            If Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.EvaluationMode) Then
                NewMsgBox(Licensing.ModuleLoader.DecryptString(10712), 0)
            End If
        ElseIf Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.Licensed) Then
            NewMsgBox(Licensing.ModuleLoader.DecryptString(10726), 0)
        End If
        ' A new dialog is created per click, shown modally with this form as owner, and disposed
        ' once ShowDialog returns.
        Dim Rename_Frm As New RenameFrm
        Rename_Frm.ShowDialog(Me)
        Rename_Frm.Dispose()

    End Sub
    Private Sub t_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If EvaluationMonitor.CurrentLicense.TrialRestricted Then
            If Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.EvaluationMode) Then
                NewMsgBox(Licensing.ModuleLoader.DecryptString(10740), 0)
            End If
        ElseIf Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.Licensed) Then
            NewMsgBox(Licensing.ModuleLoader.DecryptString(10754), 0)
        End If

        Dim Copy_Frm As New FileCopyFrm
        ' Copy and move both use FileCopyFrm; only the Tag string set before showing differs
        ' between the two handlers.
        Copy_Frm.Tag = Licensing.ModuleLoader.DecryptString(10768)
        Copy_Frm.ShowDialog(Me)
        Copy_Frm.Dispose()
    End Sub
    Private Sub t_move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If EvaluationMonitor.CurrentLicense.TrialRestricted Then
            If Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.EvaluationMode) Then
                NewMsgBox(Licensing.ModuleLoader.DecryptString(10780), 0)
            End If
        ElseIf Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.Licensed) Then
            NewMsgBox(Licensing.ModuleLoader.DecryptString(10794), 0)
        End If

        Dim Move_Frm As New FileCopyFrm
        Move_Frm.Tag = Licensing.ModuleLoader.DecryptString(10808)
        Move_Frm.ShowDialog(Me)
        Move_Frm.Dispose()
    End Sub
    Private Sub t_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If EvaluationMonitor.CurrentLicense.TrialRestricted Then
            If Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.EvaluationMode) Then
                NewMsgBox(Licensing.ModuleLoader.DecryptString(10820), 0)
            End If
        ElseIf Not (EvaluationMonitor.CurrentLicense.LicenseStatus = IntelliLock.Licensing.LicenseStatus.Licensed) Then
            NewMsgBox(Licensing.ModuleLoader.DecryptString(10834), 0)
        End If

        Dim Delete_Frm As New DeleteFrm
        Delete_Frm.ShowDialog(Me)
        Delete_Frm.Dispose()
    End Sub
    Private Sub t_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The toolbar preview button forwards to btn_Preview so its click logic stays in one
        ' place.
        btn_Preview.PerformClick()
    End Sub

    Private Sub btn_tp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Toggles the preview pane layout: checked stacks the panels with a horizontal splitter
        ' and the header on top, unchecked places them side by side with the header on the left.
        ' btn_tp2 is set to the opposite state so the two buttons act as a pair.
        If btn_tp1.Checked Then
            ' The preview button's arrow reflects both orientation and whether Panel2 is
            ' collapsed: collapsed gives Up when stacked or Left when side by side, expanded gives
            ' Down or Right.
            If Split2.Panel2Collapsed Then
                btn_Preview.Type = PaletteButtonSpecStyle.ArrowUp
            Else
                btn_Preview.Type = PaletteButtonSpecStyle.ArrowDown
            End If
            btn_tp2.Checked = False
            Split2.Orientation = Orientation.Horizontal
            grp_Preview.HeaderPositionPrimary = VisualOrientation.Top
        Else
            If Split2.Panel2Collapsed Then
                btn_Preview.Type = PaletteButtonSpecStyle.ArrowLeft
            Else
                btn_Preview.Type = PaletteButtonSpecStyle.ArrowRight
            End If
            btn_tp2.Checked = True
            Split2.Orientation = Orientation.Vertical
            grp_Preview.HeaderPositionPrimary = VisualOrientation.Left
        End If

    End Sub
End Class
