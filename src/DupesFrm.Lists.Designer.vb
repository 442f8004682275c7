Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents HardwareMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowHardwareIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lst_MatchFiles As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents opt_MatchingFiles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chk_pFileSize As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents tlb_AddFiles As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lnk_RemFiles As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents lnk_AddFiles As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Private WithEvents Flow_Preview As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents m_AlwaysOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents lst_Folders As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Protected Friend WithEvents ResultList As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Private WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents FileMenuSeparator As System.Windows.Forms.ToolStripSeparator
End Class
