Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm
#Region " Windows Form Designer generated code "

    Friend WithEvents tbl_SearchLocations As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents lnk_AddPath As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel


    Friend WithEvents lnk_Remove As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents chk_SubFolders As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents Split2 As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents grp_Preview As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents btn_ZoomIn As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents btn_ZoomOut As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents btn_Preview As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents ctx_Mark As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_Invert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_None As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_MarkAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_MarkSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_UnMarkSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_MarkFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_MarkSubFolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt_FileSize2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txt_FileSize1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lbl_KB As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SizeSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SizeSeparatorTwo As System.Windows.Forms.ToolStripSeparator
#End Region

End Class
