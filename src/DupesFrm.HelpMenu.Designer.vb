Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents m_ShowInGB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ShowInMB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ShowInKB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_ShowInBytes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSeparatorTen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_ErrorLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_Register As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_BuyNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_UserManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FaqItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSeparatorTwelve As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_CheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_CreateTicket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSeparatorThirteen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_AboutUs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_DeActivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Split1 As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents grp_SearchOptions As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents btn_Search_Panel As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents tbl_LeftControls As System.Windows.Forms.TableLayoutPanel
    Private WithEvents grp_SearchEngine As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
End Class
