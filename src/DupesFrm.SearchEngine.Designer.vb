Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents btn_SearchEngine As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents tbl_SearchEngine As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txt_sFileName As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents txt_mAlbum As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents txt_mArtist As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents txt_mTitle As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents txt_cFileName As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents txt_bFileName As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents chk_cZipArchives As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_pDateTime As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents opt_ByteByByte As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents chk_cFileExt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_mAlbum As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_mTitle As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_mArtist As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_cFileName As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_cDateTime As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_sFileName As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_sFileExt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_sDateTime As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_sFileSize As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_bDateTime As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents opt_CRC32 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_MusicDuplicates As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_SameFileName As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
