Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents t_MarkEasy As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tool_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents t_Rename As System.Windows.Forms.ToolStripButton
    Friend WithEvents t_copy As System.Windows.Forms.ToolStripButton
    Friend WithEvents t_move As System.Windows.Forms.ToolStripButton
    Friend WithEvents t_delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents t_preview As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_tp1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_tp2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool_sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents t_export As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents m_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_scan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents t_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_newSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_SaveSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_OpenSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents t_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents t_sep3 As System.Windows.Forms.ToolStripSeparator
End Class
