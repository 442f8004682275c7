Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pbar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ctx_Action As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btn_QuickMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_cAdvMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Rename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Move As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_cHardLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_OpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_FileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents KM As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents t_btn_Scan As System.Windows.Forms.ToolStripButton
    Friend WithEvents t_btn_cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_sep1 As System.Windows.Forms.ToolStripSeparator
End Class
