Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents m_close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_action As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_view As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Skin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Black1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Black2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Blue1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Blue2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Silver1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Silver2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Sparkle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Language As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents t_sep8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_thumbnail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_preview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents t_sep9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_GrpColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_grp_color1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_grp_color2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_FileSizeFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Automatic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep25 As System.Windows.Forms.ToolStripSeparator

End Class
