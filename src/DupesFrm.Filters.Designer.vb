Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents opt_PatternDuplicates As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chk_bFileExt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_bFileName As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_pFileExt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lbl_pFileName As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txt_pPatern As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents tbl_Btns As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Cancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btn_Search As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents grp_Filters As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents btn_FilterPanel As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents tbl_Filter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmb_DateTo As ComponentFactory.Krypton.Toolkit.KryptonDateTimePicker
    Friend WithEvents lbl_FileSize As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lbl_FileMask As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lbl_To As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lbl_Date As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lbl_FileSize_Sep As System.Windows.Forms.Label
    Friend WithEvents cmb_Mask As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents cmb_DateOptions As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lbl_From As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmb_DateFrom As ComponentFactory.Krypton.Toolkit.KryptonDateTimePicker
    Friend WithEvents grp_Exclusions As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents btn_ExclusionPanel As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents tbl_Exclusion As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chk_HiddenFiles As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lst_Exclusions As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents lnk_eAddPath As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents lnk_eRemove As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents chk_SystemFiles As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents grp_Locations As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
End Class
