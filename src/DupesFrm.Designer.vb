Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker
        Me.FD = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.KM = New ComponentFactory.Krypton.Toolkit.KryptonManager
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.m_file = New System.Windows.Forms.ToolStripMenuItem
        Me.m_scan = New System.Windows.Forms.ToolStripMenuItem
        Me.m_cancel = New System.Windows.Forms.ToolStripMenuItem
        Me.t_sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.m_newSession = New System.Windows.Forms.ToolStripMenuItem
        Me.m_OpenSession = New System.Windows.Forms.ToolStripMenuItem
        Me.m_SaveSession = New System.Windows.Forms.ToolStripMenuItem
        Me.t_sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.m_export = New System.Windows.Forms.ToolStripMenuItem
        Me.t_sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.m_close = New System.Windows.Forms.ToolStripMenuItem
        Me.m_action = New System.Windows.Forms.ToolStripMenuItem
        Me.m_view = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Skin = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Black1 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Black2 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Blue1 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Blue2 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Silver1 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Silver2 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Sparkle = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Language = New System.Windows.Forms.ToolStripMenuItem
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.t_sep8 = New System.Windows.Forms.ToolStripSeparator
        Me.m_thumbnail = New System.Windows.Forms.ToolStripMenuItem
        Me.m_preview = New System.Windows.Forms.ToolStripMenuItem
        Me.t_sep9 = New System.Windows.Forms.ToolStripSeparator
        Me.m_GrpColor = New System.Windows.Forms.ToolStripMenuItem
        Me.m_grp_color1 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_grp_color2 = New System.Windows.Forms.ToolStripMenuItem
        Me.m_FileSizeFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Automatic = New System.Windows.Forms.ToolStripMenuItem
        Me.sep25 = New System.Windows.Forms.ToolStripSeparator
        Me.m_ShowInGB = New System.Windows.Forms.ToolStripMenuItem
        Me.m_ShowInMB = New System.Windows.Forms.ToolStripMenuItem
        Me.SizeSeparatorOne = New System.Windows.Forms.ToolStripSeparator
        Me.m_ShowInKB = New System.Windows.Forms.ToolStripMenuItem
        Me.SizeSeparatorTwo = New System.Windows.Forms.ToolStripSeparator
        Me.m_ShowInBytes = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.m_AlwaysOnTop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolSeparatorTen = New System.Windows.Forms.ToolStripSeparator
        Me.m_ErrorLog = New System.Windows.Forms.ToolStripMenuItem
        Me.m_help = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Register = New System.Windows.Forms.ToolStripMenuItem
        Me.m_BuyNow = New System.Windows.Forms.ToolStripMenuItem
        Me.m_UserManual = New System.Windows.Forms.ToolStripMenuItem
        Me.FaqItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolSeparatorTwelve = New System.Windows.Forms.ToolStripSeparator
        Me.m_CheckUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.m_CreateTicket = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolSeparatorThirteen = New System.Windows.Forms.ToolStripSeparator
        Me.m_AboutUs = New System.Windows.Forms.ToolStripMenuItem
        Me.m_DeActivate = New System.Windows.Forms.ToolStripMenuItem
        Me.HardwareMenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ShowHardwareIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.t_btn_Scan = New System.Windows.Forms.ToolStripButton
        Me.t_btn_cancel = New System.Windows.Forms.ToolStripButton
        Me.tool_sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.t_MarkEasy = New System.Windows.Forms.ToolStripDropDownButton
        Me.tool_sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.t_Rename = New System.Windows.Forms.ToolStripButton
        Me.t_copy = New System.Windows.Forms.ToolStripButton
        Me.t_move = New System.Windows.Forms.ToolStripButton
        Me.t_delete = New System.Windows.Forms.ToolStripButton
        Me.tool_sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.t_preview = New System.Windows.Forms.ToolStripButton
        Me.btn_tp1 = New System.Windows.Forms.ToolStripButton
        Me.btn_tp2 = New System.Windows.Forms.ToolStripButton
        Me.tool_sep4 = New System.Windows.Forms.ToolStripSeparator
        Me.t_export = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.pbar = New System.Windows.Forms.ToolStripProgressBar
        Me.lblProgress = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.ctx_Mark = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_Invert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_None = New System.Windows.Forms.ToolStripMenuItem
        Me.SeparatorOne = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_MarkAll = New System.Windows.Forms.ToolStripMenuItem
        Me.SeparatorTwo = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_MarkSelected = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_UnMarkSelected = New System.Windows.Forms.ToolStripMenuItem
        Me.SeparatorThree = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_MarkFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_MarkSubFolders = New System.Windows.Forms.ToolStripMenuItem
        Me.ListMenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_AdvMarking = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_Action = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btn_QuickMark = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_cAdvMark = New System.Windows.Forms.ToolStripMenuItem
        Me.csep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Rename = New System.Windows.Forms.ToolStripMenuItem
        Me.m_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_Move = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.csep2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_cHardLink = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.btn_OpenFile = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_OpenFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.csep4 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_FileProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.KryptonContextMenu1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenu
        Me.KryptonContextMenuItems1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
        Me.KryptonContextMenuItem1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItems2 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
        Me.KryptonContextMenuItem2 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItem3 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItem4 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItems3 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
        Me.KryptonContextMenuItem5 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItem6 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItems4 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
        Me.KryptonContextMenuItems5 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
        Me.KryptonContextMenuItems6 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
        Me.KryptonContextMenuItems7 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
        Me.KryptonContextMenuSeparator1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuSeparator
        Me.KryptonContextMenuItem7 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItem8 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.KryptonContextMenuItem9 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
        Me.Split1 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
        Me.grp_SearchOptions = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Me.btn_Search_Panel = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
        Me.tbl_LeftControls = New System.Windows.Forms.TableLayoutPanel
        Me.grp_Locations = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Me.tbl_SearchLocations = New System.Windows.Forms.TableLayoutPanel
        Me.lst_Folders = New ComponentFactory.Krypton.Toolkit.KryptonListBox
        Me.lnk_AddPath = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.lnk_Remove = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.chk_SubFolders = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.grp_SearchEngine = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Me.btn_SearchEngine = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
        Me.tbl_SearchEngine = New System.Windows.Forms.TableLayoutPanel
        Me.opt_ByteByByte = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.chk_bFileName = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.txt_bFileName = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.chk_bFileExt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_bDateTime = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.opt_CRC32 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.chk_cFileName = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.txt_cFileName = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.chk_cFileExt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_cDateTime = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_cZipArchives = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.opt_MusicDuplicates = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.chk_mTitle = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.txt_mTitle = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.chk_mArtist = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.txt_mArtist = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.chk_mAlbum = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.txt_mAlbum = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.opt_SameFileName = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.chk_sFileName = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.txt_sFileName = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
        Me.chk_sFileExt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_sFileSize = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_sDateTime = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.opt_PatternDuplicates = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.lbl_pFileName = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txt_pPatern = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.chk_pFileExt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_pFileSize = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_pDateTime = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.opt_MatchingFiles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.lst_MatchFiles = New ComponentFactory.Krypton.Toolkit.KryptonListBox
        Me.tlb_AddFiles = New System.Windows.Forms.TableLayoutPanel
        Me.lnk_AddFiles = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.lnk_RemFiles = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.grp_Filters = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Me.btn_FilterPanel = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
        Me.tbl_Filter = New System.Windows.Forms.TableLayoutPanel
        Me.lbl_FileMask = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.cmb_Mask = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.lbl_FileSize = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txt_FileSize1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.lbl_FileSize_Sep = New System.Windows.Forms.Label
        Me.txt_FileSize2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.lbl_KB = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.lbl_Date = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.cmb_DateOptions = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.lbl_From = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.cmb_DateFrom = New ComponentFactory.Krypton.Toolkit.KryptonDateTimePicker
        Me.lbl_To = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.cmb_DateTo = New ComponentFactory.Krypton.Toolkit.KryptonDateTimePicker
        Me.grp_Exclusions = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Me.btn_ExclusionPanel = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
        Me.tbl_Exclusion = New System.Windows.Forms.TableLayoutPanel
        Me.lst_Exclusions = New ComponentFactory.Krypton.Toolkit.KryptonListBox
        Me.lnk_eAddPath = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.lnk_eRemove = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.chk_SystemFiles = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_HiddenFiles = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.tbl_Btns = New System.Windows.Forms.TableLayoutPanel
        Me.btn_Search = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.btn_Cancel = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Split2 = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
        Me.ResultList = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView
        Me.grp_Preview = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
        Me.btn_ZoomIn = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
        Me.btn_ZoomOut = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
        Me.btn_Preview = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
        Me.Flow_Preview = New System.Windows.Forms.FlowLayoutPanel
        Me.SuspendLayout()
        'Timer1, Timer2
        Me.Timer1.Interval = 1000
        AddHandler Me.Timer1.Tick, AddressOf Me.Timer1_Tick
        Me.Timer2.Interval = 1000
        AddHandler Me.Timer2.Tick, AddressOf Me.Timer2_Tick
        'BackgroundWorker1, BackgroundWorker2, BackgroundWorker3
        AddHandler Me.BackgroundWorker1.DoWork, AddressOf Me.BackgroundWorker1_DoWork
        AddHandler Me.BackgroundWorker1.RunWorkerCompleted, AddressOf Me.BackgroundWorker1_RunWorkerCompleted
        AddHandler Me.BackgroundWorker2.DoWork, AddressOf Me.BackgroundWorker2_DoWork
        AddHandler Me.BackgroundWorker2.RunWorkerCompleted, AddressOf Me.BackgroundWorker2_RunWorkerCompleted
        Me.BackgroundWorker3.WorkerSupportsCancellation = True
        AddHandler Me.BackgroundWorker3.DoWork, AddressOf Me.BackgroundWorker3_DoWork
        AddHandler Me.BackgroundWorker3.RunWorkerCompleted, AddressOf Me.BackgroundWorker3_RunWorkerCompleted
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_file, Me.m_action, Me.m_view, Me.m_help})
        'm_file
        Me.m_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_scan, Me.m_cancel, Me.t_sep1, Me.m_newSession, Me.m_OpenSession, Me.m_SaveSession, Me.t_sep2, Me.m_export, Me.t_sep3, Me.m_close})
        Me.m_file.Text = "&File"
        Me.m_scan.Text = "&Scan"
        AddHandler Me.m_scan.Click, AddressOf Me.m_scan_Click
        Me.m_cancel.Enabled = False
        Me.m_cancel.Text = "&Cancel Scan"
        AddHandler Me.m_cancel.Click, AddressOf Me.m_cancel_Click
        Me.m_newSession.Text = "&New Session"
        AddHandler Me.m_newSession.Click, AddressOf Me.m_newSession_Click
        Me.m_OpenSession.Text = "&Open Session..."
        AddHandler Me.m_OpenSession.Click, AddressOf Me.m_OpenSession_Click
        Me.m_SaveSession.Text = "S&ave Session..."
        AddHandler Me.m_SaveSession.Click, AddressOf Me.m_SaveSession_Click
        Me.m_export.Text = "&Export..."
        AddHandler Me.m_export.Click, AddressOf Me.m_export_Click
        Me.m_close.Text = "E&xit"
        'm_action
        Me.m_action.Text = "&Action"
        'm_view
        Me.m_view.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_Skin, Me.m_Language, Me.t_sep8, Me.m_thumbnail, Me.m_preview, Me.t_sep9, Me.m_GrpColor, Me.m_FileSizeFormat, Me.ViewMenuSeparator, Me.m_AlwaysOnTop, Me.ToolSeparatorTen, Me.m_ErrorLog})
        Me.m_view.Text = "&View"
        Me.m_Skin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_Black1, Me.m_Black2, Me.m_Blue1, Me.m_Blue2, Me.m_Silver1, Me.m_Silver2, Me.m_Sparkle})
        Me.m_Skin.Text = "&Skin"
        Me.m_Black1.Text = "Black (2007)"
        AddHandler Me.m_Black1.Click, AddressOf Me.m_Black1_Click
        Me.m_Black2.Text = "Black (2010)"
        AddHandler Me.m_Black2.Click, AddressOf Me.m_Black2_Click
        Me.m_Blue1.Text = "Blue (2007)"
        AddHandler Me.m_Blue1.Click, AddressOf Me.m_Blue1_Click
        Me.m_Blue2.Text = "Blue (2010)"
        AddHandler Me.m_Blue2.Click, AddressOf Me.m_Blue2_Click
        Me.m_Silver1.Text = "Silver (2007)"
        AddHandler Me.m_Silver1.Click, AddressOf Me.m_Silver1_Click
        Me.m_Silver2.Text = "Silver (2010)"
        AddHandler Me.m_Silver2.Click, AddressOf Me.m_Silver2_Click
        Me.m_Sparkle.Text = "Sparkle Blue"
        AddHandler Me.m_Sparkle.Click, AddressOf Me.m_Sparkle_Click
        Me.m_Language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem})
        Me.m_Language.Text = "&Language"
        Me.EnglishToolStripMenuItem.Text = "English"
        Me.m_thumbnail.CheckOnClick = True
        Me.m_thumbnail.Text = "&Thumbnails"
        AddHandler Me.m_thumbnail.Click, AddressOf Me.m_Thumb_Click
        Me.m_preview.Text = "&Preview"
        Me.m_GrpColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_grp_color1, Me.m_grp_color2})
        Me.m_GrpColor.Text = "&Group Colours"
        Me.m_grp_color1.Text = "Group Colour 1..."
        AddHandler Me.m_grp_color1.Click, AddressOf Me.m_grp_color1_Click
        Me.m_grp_color2.Text = "Group Colour 2..."
        AddHandler Me.m_grp_color2.Click, AddressOf Me.m_grp_color2_Click
        Me.m_FileSizeFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_Automatic, Me.sep25, Me.m_ShowInGB, Me.m_ShowInMB, Me.SizeSeparatorOne, Me.m_ShowInKB, Me.SizeSeparatorTwo, Me.m_ShowInBytes})
        Me.m_FileSizeFormat.Text = "File &Size Format"
        Me.m_Automatic.Text = "Automatic"
        AddHandler Me.m_Automatic.Click, AddressOf Me.m_Automatic_Click
        Me.m_ShowInGB.Text = "GB"
        AddHandler Me.m_ShowInGB.Click, AddressOf Me.m_ShowInGB_Click
        Me.m_ShowInMB.Text = "MB"
        AddHandler Me.m_ShowInMB.Click, AddressOf Me.m_ShowInMB_Click
        Me.m_ShowInKB.Text = "KB"
        AddHandler Me.m_ShowInKB.Click, AddressOf Me.m_ShowInKB_Click
        Me.m_ShowInBytes.Text = "Bytes"
        AddHandler Me.m_ShowInBytes.Click, AddressOf Me.m_ShowInBytes_Click
        Me.m_AlwaysOnTop.Text = "Always on &Top"
        AddHandler Me.m_AlwaysOnTop.Click, AddressOf Me.m_AlwaysOnTop_Click
        Me.m_ErrorLog.Text = "&Error Log"
        AddHandler Me.m_ErrorLog.Click, AddressOf Me.m_ErrorLog_Click_1
        'm_help
        Me.m_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_Register, Me.m_BuyNow, Me.m_UserManual, Me.FaqItem, Me.ToolSeparatorTwelve, Me.m_CheckUpdate, Me.m_CreateTicket, Me.ToolSeparatorThirteen, Me.m_AboutUs, Me.m_DeActivate, Me.HardwareMenuSeparator, Me.ShowHardwareIDToolStripMenuItem})
        Me.m_help.Text = "&Help"
        Me.m_Register.Text = "&Register"
        AddHandler Me.m_Register.Click, AddressOf Me.m_Register_Click
        Me.m_BuyNow.Text = "&Buy Now"
        AddHandler Me.m_BuyNow.Click, AddressOf Me.m_BuyNow_Click
        Me.m_UserManual.Text = "&User Manual"
        AddHandler Me.m_UserManual.Click, AddressOf Me.m_UserManual_Click
        Me.FaqItem.Text = "&FAQ"
        Me.m_CheckUpdate.Text = "&Check for Updates"
        AddHandler Me.m_CheckUpdate.Click, AddressOf Me.m_CheckUpdate_Click
        Me.m_CreateTicket.Text = "Create Support &Ticket"
        AddHandler Me.m_CreateTicket.Click, AddressOf Me.m_CreateTicket_Click
        Me.m_AboutUs.Text = "&About"
        AddHandler Me.m_AboutUs.Click, AddressOf Me.m_AboutUs_Click
        Me.m_DeActivate.Text = "&Deactivate Licence"
        AddHandler Me.m_DeActivate.Click, AddressOf Me.m_DeActivate_Click
        Me.ShowHardwareIDToolStripMenuItem.Text = "Show &Hardware ID"
        AddHandler Me.ShowHardwareIDToolStripMenuItem.Click, AddressOf Me.ShowHardwareIDToolStripMenuItem_Click
        'ToolStrip1
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.t_btn_Scan, Me.t_btn_cancel, Me.tool_sep1, Me.t_MarkEasy, Me.tool_sep2, Me.t_Rename, Me.t_copy, Me.t_move, Me.t_delete, Me.tool_sep3, Me.t_preview, Me.btn_tp1, Me.btn_tp2, Me.tool_sep4, Me.t_export})
        Me.t_btn_Scan.Text = "Scan"
        AddHandler Me.t_btn_Scan.Click, AddressOf Me.t_btn_Scan_Click
        Me.t_btn_cancel.Enabled = False
        Me.t_btn_cancel.Text = "Cancel"
        AddHandler Me.t_btn_cancel.Click, AddressOf Me.t_btn_cancel_Click
        Me.t_MarkEasy.DropDown = Me.ctx_Mark
        Me.t_MarkEasy.Text = "Mark"
        Me.t_Rename.Text = "Rename"
        AddHandler Me.t_Rename.Click, AddressOf Me.t_Rename_Click
        Me.t_copy.Text = "Copy"
        AddHandler Me.t_copy.Click, AddressOf Me.t_copy_Click
        Me.t_move.Text = "Move"
        AddHandler Me.t_move.Click, AddressOf Me.t_move_Click
        Me.t_delete.Text = "Delete"
        AddHandler Me.t_delete.Click, AddressOf Me.t_delete_Click
        Me.t_preview.Text = "Preview"
        AddHandler Me.t_preview.Click, AddressOf Me.t_preview_Click
        Me.btn_tp1.CheckOnClick = True
        Me.btn_tp1.Text = "Preview Below"
        AddHandler Me.btn_tp1.Click, AddressOf Me.btn_tp1_Click
        Me.btn_tp2.Text = "Preview Beside"
        AddHandler Me.btn_tp2.Click, AddressOf Me.btn_tp2_Click
        Me.t_export.Text = "Export"
        AddHandler Me.t_export.Click, AddressOf Me.t_export_Click
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pbar, Me.lblProgress, Me.lblStatus, Me.lblTime})
        'ctx_Mark
        Me.ctx_Mark.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Invert, Me.mnu_None, Me.SeparatorOne, Me.mnu_MarkAll, Me.SeparatorTwo, Me.mnu_MarkSelected, Me.mnu_UnMarkSelected, Me.SeparatorThree, Me.mnu_MarkFolder, Me.mnu_MarkSubFolders, Me.ListMenuSeparator, Me.mnu_AdvMarking})
        Me.mnu_Invert.Text = "Invert Marking"
        AddHandler Me.mnu_Invert.Click, AddressOf Me.btn_tInvertMarking_Click
        Me.mnu_None.Text = "Unmark All"
        AddHandler Me.mnu_None.Click, AddressOf Me.btn_tNone_Click
        Me.mnu_MarkAll.Text = "Mark All Duplicates"
        AddHandler Me.mnu_MarkAll.Click, AddressOf Me.btn_tMarkAll_Click
        Me.mnu_MarkSelected.Text = "Mark Selected"
        AddHandler Me.mnu_MarkSelected.Click, AddressOf Me.btn_tMarkSel_Click
        Me.mnu_UnMarkSelected.Text = "Unmark Selected"
        AddHandler Me.mnu_UnMarkSelected.Click, AddressOf Me.btn_tUnMarkSel_Click
        Me.mnu_MarkFolder.Text = "Mark Folder"
        AddHandler Me.mnu_MarkFolder.Click, AddressOf Me.btn_tMarkFolders_Click
        Me.mnu_MarkSubFolders.Text = "Mark Folder and Subfolders"
        AddHandler Me.mnu_MarkSubFolders.Click, AddressOf Me.btn_tMarkSubFolders_Click
        Me.mnu_AdvMarking.Text = "Advanced Marking"
        AddHandler Me.mnu_AdvMarking.Click, AddressOf Me.mnu_AdvMarking_Click
        AddHandler Me.mnu_AdvMarking.DropDownOpening, AddressOf Me.mnu_AdvMarking_DropDownOpening
        'ctx_Action
        Me.ctx_Action.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_QuickMark, Me.btn_cAdvMark, Me.csep1, Me.btn_Rename, Me.m_Copy, Me.btn_Move, Me.btn_Delete, Me.csep2, Me.btn_cHardLink, Me.FileMenuSeparator, Me.btn_OpenFile, Me.btn_OpenFolder, Me.csep4, Me.btn_FileProperties})
        Me.btn_QuickMark.Text = "Quick Mark"
        Me.btn_cAdvMark.Text = "Advanced Marking"
        AddHandler Me.btn_cAdvMark.Click, AddressOf Me.mnu_AdvMarking_Click
        Me.btn_Rename.Text = "Rename"
        AddHandler Me.btn_Rename.Click, AddressOf Me.btn_fileRename_Click
        Me.m_Copy.Text = "Copy"
        AddHandler Me.m_Copy.Click, AddressOf Me.btn_Copy_Click
        Me.btn_Move.Text = "Move"
        AddHandler Me.btn_Move.Click, AddressOf Me.btn_Move_Click
        Me.btn_Delete.Text = "Delete"
        AddHandler Me.btn_Delete.Click, AddressOf Me.btn_Delete_Click
        Me.btn_cHardLink.Text = "Create Hard Link"
        Me.btn_OpenFile.Text = "Open File"
        Me.btn_OpenFolder.Text = "Open Folder"
        Me.btn_FileProperties.Text = "Properties"
        'KryptonContextMenu1
        Me.KryptonContextMenu1.Items.Add(Me.KryptonContextMenuItems1)
        Me.KryptonContextMenuItems1.Items.Add(Me.KryptonContextMenuItem1)
        Me.KryptonContextMenuItems1.Items.Add(Me.KryptonContextMenuSeparator1)
        Me.KryptonContextMenuItems1.Items.Add(Me.KryptonContextMenuItem4)
        Me.KryptonContextMenuItem1.Text = "By Date"
        Me.KryptonContextMenuItem1.Items.Add(Me.KryptonContextMenuItems2)
        Me.KryptonContextMenuItems2.Items.Add(Me.KryptonContextMenuItem2)
        Me.KryptonContextMenuItems2.Items.Add(Me.KryptonContextMenuItem3)
        Me.KryptonContextMenuItem2.Text = "Mark All Newer Files"
        AddHandler Me.KryptonContextMenuItem2.Click, AddressOf Me.mnu_MarkAllNewerFiles_Click
        Me.KryptonContextMenuItem3.Text = "Mark All Older Files"
        AddHandler Me.KryptonContextMenuItem3.Click, AddressOf Me.mnu_MarkAllOlderFiles_Click
        Me.KryptonContextMenuItem4.Text = "By Size"
        Me.KryptonContextMenuItem4.Items.Add(Me.KryptonContextMenuItems3)
        Me.KryptonContextMenuItems3.Items.Add(Me.KryptonContextMenuItem5)
        Me.KryptonContextMenuItems3.Items.Add(Me.KryptonContextMenuItem6)
        Me.KryptonContextMenuItem5.Text = "Mark All Bigger Files"
        AddHandler Me.KryptonContextMenuItem5.Click, AddressOf Me.mnu_MarkAllBiggerFiles_Click
        Me.KryptonContextMenuItem6.Text = "Mark All Smaller Files"
        AddHandler Me.KryptonContextMenuItem6.Click, AddressOf Me.mnu_MarkAllSmallerFiles_Click
        'Split1
        Me.Split1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Split1.Size = New System.Drawing.Size(1050, 650)
        Me.Split1.SplitterDistance = 275
        Me.Split1.Panel1.Controls.Add(Me.grp_SearchOptions)
        Me.Split1.Panel2.Controls.Add(Me.Split2)
        'grp_SearchOptions
        Me.grp_SearchOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grp_SearchOptions.ValuesPrimary.Heading = "Search Options"
        Me.btn_Search_Panel.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowLeft
        Me.grp_SearchOptions.ButtonSpecs.Add(Me.btn_Search_Panel)
        Me.grp_SearchOptions.Panel.Controls.Add(Me.tbl_LeftControls)
        AddHandler Me.grp_SearchOptions.CollapsedChanged, AddressOf Me.grp_SearchOptions_CollapsedChanged
        'tbl_LeftControls
        Me.tbl_LeftControls.AutoScroll = True
        Me.tbl_LeftControls.ColumnCount = 1
        Me.tbl_LeftControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl_LeftControls.Controls.Add(Me.grp_Locations, 0, 0)
        Me.tbl_LeftControls.Controls.Add(Me.grp_SearchEngine, 0, 1)
        Me.tbl_LeftControls.Controls.Add(Me.grp_Filters, 0, 2)
        Me.tbl_LeftControls.Controls.Add(Me.grp_Exclusions, 0, 3)
        Me.tbl_LeftControls.Controls.Add(Me.tbl_Btns, 0, 4)
        Me.tbl_LeftControls.Dock = System.Windows.Forms.DockStyle.Fill
        'grp_Locations
        Me.grp_Locations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grp_Locations.Height = 160
        Me.grp_Locations.ValuesPrimary.Heading = "Search Locations"
        Me.grp_Locations.Panel.Controls.Add(Me.tbl_SearchLocations)
        'tbl_SearchLocations
        Me.tbl_SearchLocations.ColumnCount = 2
        Me.tbl_SearchLocations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl_SearchLocations.Controls.Add(Me.lst_Folders, 0, 0)
        Me.tbl_SearchLocations.SetColumnSpan(Me.lst_Folders, 2)
        Me.tbl_SearchLocations.Controls.Add(Me.lnk_AddPath, 0, 1)
        Me.tbl_SearchLocations.Controls.Add(Me.lnk_Remove, 1, 1)
        Me.tbl_SearchLocations.Controls.Add(Me.chk_SubFolders, 0, 2)
        Me.tbl_SearchLocations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Folders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lnk_AddPath.Text = "Add Folder"
        AddHandler Me.lnk_AddPath.LinkClicked, AddressOf Me.lnk_AddPath_LinkClicked
        Me.lnk_Remove.Text = "Remove"
        AddHandler Me.lnk_Remove.LinkClicked, AddressOf Me.lnk_Remove_LinkClicked
        Me.chk_SubFolders.Text = "Include Subfolders"
        'grp_SearchEngine
        Me.grp_SearchEngine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grp_SearchEngine.Height = 250
        Me.grp_SearchEngine.ValuesPrimary.Heading = "Search Engine"
        Me.btn_SearchEngine.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.grp_SearchEngine.ButtonSpecs.Add(Me.btn_SearchEngine)
        Me.grp_SearchEngine.Panel.Controls.Add(Me.tbl_SearchEngine)
        'tbl_SearchEngine
        Me.tbl_SearchEngine.AutoScroll = True
        Me.tbl_SearchEngine.ColumnCount = 2
        Me.tbl_SearchEngine.Controls.Add(Me.opt_ByteByByte, 0, 0)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_bFileName, 0, 1)
        Me.tbl_SearchEngine.Controls.Add(Me.txt_bFileName, 1, 1)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_bFileExt, 0, 2)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_bDateTime, 0, 3)
        Me.tbl_SearchEngine.Controls.Add(Me.opt_CRC32, 0, 4)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_cFileName, 0, 5)
        Me.tbl_SearchEngine.Controls.Add(Me.txt_cFileName, 1, 5)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_cFileExt, 0, 6)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_cDateTime, 0, 7)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_cZipArchives, 0, 8)
        Me.tbl_SearchEngine.Controls.Add(Me.opt_MusicDuplicates, 0, 9)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_mTitle, 0, 10)
        Me.tbl_SearchEngine.Controls.Add(Me.txt_mTitle, 1, 10)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_mArtist, 0, 11)
        Me.tbl_SearchEngine.Controls.Add(Me.txt_mArtist, 1, 11)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_mAlbum, 0, 12)
        Me.tbl_SearchEngine.Controls.Add(Me.txt_mAlbum, 1, 12)
        Me.tbl_SearchEngine.Controls.Add(Me.opt_SameFileName, 0, 13)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_sFileName, 0, 14)
        Me.tbl_SearchEngine.Controls.Add(Me.txt_sFileName, 1, 14)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_sFileExt, 0, 15)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_sFileSize, 0, 16)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_sDateTime, 0, 17)
        Me.tbl_SearchEngine.Controls.Add(Me.opt_PatternDuplicates, 0, 18)
        Me.tbl_SearchEngine.Controls.Add(Me.lbl_pFileName, 0, 19)
        Me.tbl_SearchEngine.Controls.Add(Me.txt_pPatern, 1, 19)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_pFileExt, 0, 20)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_pFileSize, 0, 21)
        Me.tbl_SearchEngine.Controls.Add(Me.chk_pDateTime, 0, 22)
        Me.tbl_SearchEngine.Controls.Add(Me.opt_MatchingFiles, 0, 23)
        Me.tbl_SearchEngine.Controls.Add(Me.lst_MatchFiles, 0, 24)
        Me.tbl_SearchEngine.SetColumnSpan(Me.lst_MatchFiles, 2)
        Me.tbl_SearchEngine.Controls.Add(Me.tlb_AddFiles, 0, 25)
        Me.tbl_SearchEngine.SetColumnSpan(Me.tlb_AddFiles, 2)
        Me.tbl_SearchEngine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.opt_ByteByByte.Text = "Byte by Byte"
        Me.chk_bFileName.Text = "File Name (%)"
        AddHandler Me.chk_bFileName.CheckedChanged, AddressOf Me.chk_bFileName_CheckedChanged
        Me.txt_bFileName.Enabled = False
        Me.chk_bFileExt.Text = "File Extension"
        Me.chk_bDateTime.Text = "Date and Time"
        Me.opt_CRC32.Text = "CRC32 Checksum"
        Me.chk_cFileName.Text = "File Name (%)"
        AddHandler Me.chk_cFileName.CheckedChanged, AddressOf Me.chk_cFileName_CheckedChanged
        Me.txt_cFileName.Enabled = False
        Me.chk_cFileExt.Text = "File Extension"
        Me.chk_cDateTime.Text = "Date and Time"
        Me.chk_cZipArchives.Text = "Zip Archives"
        Me.opt_MusicDuplicates.Text = "Music Tags"
        Me.chk_mTitle.Text = "Title (%)"
        AddHandler Me.chk_mTitle.CheckedChanged, AddressOf Me.chk_mTitle_CheckedChanged
        Me.txt_mTitle.Enabled = False
        Me.chk_mArtist.Text = "Artist (%)"
        AddHandler Me.chk_mArtist.CheckedChanged, AddressOf Me.chk_mArtist_CheckedChanged
        Me.txt_mArtist.Enabled = False
        Me.chk_mAlbum.Text = "Album (%)"
        AddHandler Me.chk_mAlbum.CheckedChanged, AddressOf Me.chk_mAlbum_CheckedChanged
        Me.txt_mAlbum.Enabled = False
        Me.opt_SameFileName.Text = "Similar File Names"
        Me.chk_sFileName.Text = "File Name (%)"
        AddHandler Me.chk_sFileName.CheckedChanged, AddressOf Me.chk_sFileName_CheckedChanged
        Me.txt_sFileName.Enabled = False
        Me.chk_sFileExt.Text = "File Extension"
        Me.chk_sFileSize.Text = "File Size"
        Me.chk_sDateTime.Text = "Date and Time"
        Me.opt_PatternDuplicates.Text = "Name Pattern"
        Me.lbl_pFileName.Text = "Pattern:"
        Me.chk_pFileExt.Text = "File Extension"
        Me.chk_pFileSize.Text = "File Size"
        Me.chk_pDateTime.Text = "Date and Time"
        Me.opt_MatchingFiles.Text = "Matching Files"
        Me.lst_MatchFiles.Dock = System.Windows.Forms.DockStyle.Fill
        'tlb_AddFiles
        Me.tlb_AddFiles.AutoSize = True
        Me.tlb_AddFiles.ColumnCount = 2
        Me.tlb_AddFiles.Controls.Add(Me.lnk_AddFiles, 0, 0)
        Me.tlb_AddFiles.Controls.Add(Me.lnk_RemFiles, 1, 0)
        Me.lnk_AddFiles.Text = "Add Files"
        Me.lnk_RemFiles.Text = "Remove"
        'grp_Filters
        Me.grp_Filters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grp_Filters.Height = 180
        Me.grp_Filters.ValuesPrimary.Heading = "Filters"
        Me.btn_FilterPanel.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.grp_Filters.ButtonSpecs.Add(Me.btn_FilterPanel)
        Me.grp_Filters.Panel.Controls.Add(Me.tbl_Filter)
        'tbl_Filter
        Me.tbl_Filter.ColumnCount = 5
        Me.tbl_Filter.Controls.Add(Me.lbl_FileMask, 0, 0)
        Me.tbl_Filter.Controls.Add(Me.cmb_Mask, 1, 0)
        Me.tbl_Filter.SetColumnSpan(Me.cmb_Mask, 4)
        Me.tbl_Filter.Controls.Add(Me.lbl_FileSize, 0, 1)
        Me.tbl_Filter.Controls.Add(Me.txt_FileSize1, 1, 1)
        Me.tbl_Filter.Controls.Add(Me.lbl_FileSize_Sep, 2, 1)
        Me.tbl_Filter.Controls.Add(Me.txt_FileSize2, 3, 1)
        Me.tbl_Filter.Controls.Add(Me.lbl_KB, 4, 1)
        Me.tbl_Filter.Controls.Add(Me.lbl_Date, 0, 2)
        Me.tbl_Filter.Controls.Add(Me.cmb_DateOptions, 1, 2)
        Me.tbl_Filter.SetColumnSpan(Me.cmb_DateOptions, 4)
        Me.tbl_Filter.Controls.Add(Me.lbl_From, 0, 3)
        Me.tbl_Filter.Controls.Add(Me.cmb_DateFrom, 1, 3)
        Me.tbl_Filter.SetColumnSpan(Me.cmb_DateFrom, 4)
        Me.tbl_Filter.Controls.Add(Me.lbl_To, 0, 4)
        Me.tbl_Filter.Controls.Add(Me.cmb_DateTo, 1, 4)
        Me.tbl_Filter.SetColumnSpan(Me.cmb_DateTo, 4)
        Me.tbl_Filter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_FileMask.Text = "File Mask:"
        Me.cmb_Mask.Items.AddRange(New Object() {"*.*", "*.jpg", "*.png", "*.mp3", "*.avi", "*.doc", "*.pdf", "*.txt"})
        Me.lbl_FileSize.Text = "Size:"
        Me.txt_FileSize1.Width = 60
        Me.lbl_FileSize_Sep.AutoSize = True
        Me.lbl_FileSize_Sep.Text = "-"
        Me.txt_FileSize2.Width = 60
        Me.lbl_KB.Text = "KB"
        Me.lbl_Date.Text = "Date:"
        Me.cmb_DateOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DateOptions.Items.AddRange(New Object() {"Any Date", "Modified Between", "Created Between"})
        AddHandler Me.cmb_DateOptions.SelectedIndexChanged, AddressOf Me.cmb_Date_SelectedIndexChanged
        Me.cmb_DateOptions.SelectedIndex = 0
        Me.lbl_From.Text = "From:"
        Me.cmb_DateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.lbl_To.Text = "To:"
        Me.cmb_DateTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.cmb_DateTo.ShowCheckBox = True
        'grp_Exclusions
        Me.grp_Exclusions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grp_Exclusions.Height = 160
        Me.grp_Exclusions.ValuesPrimary.Heading = "Exclusions"
        Me.btn_ExclusionPanel.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowUp
        Me.grp_Exclusions.ButtonSpecs.Add(Me.btn_ExclusionPanel)
        Me.grp_Exclusions.Panel.Controls.Add(Me.tbl_Exclusion)
        'tbl_Exclusion
        Me.tbl_Exclusion.ColumnCount = 2
        Me.tbl_Exclusion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl_Exclusion.Controls.Add(Me.lst_Exclusions, 0, 0)
        Me.tbl_Exclusion.SetColumnSpan(Me.lst_Exclusions, 2)
        Me.tbl_Exclusion.Controls.Add(Me.lnk_eAddPath, 0, 1)
        Me.tbl_Exclusion.Controls.Add(Me.lnk_eRemove, 1, 1)
        Me.tbl_Exclusion.Controls.Add(Me.chk_SystemFiles, 0, 2)
        Me.tbl_Exclusion.Controls.Add(Me.chk_HiddenFiles, 1, 2)
        Me.tbl_Exclusion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Exclusions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lnk_eAddPath.Text = "Add Folder"
        AddHandler Me.lnk_eAddPath.LinkClicked, AddressOf Me.lnk_eAddPath_LinkClicked
        Me.lnk_eRemove.Text = "Remove"
        AddHandler Me.lnk_eRemove.LinkClicked, AddressOf Me.lnk_eRemove_LinkClicked
        Me.chk_SystemFiles.Text = "System Files"
        Me.chk_HiddenFiles.Text = "Hidden Files"
        'tbl_Btns
        Me.tbl_Btns.AutoSize = True
        Me.tbl_Btns.ColumnCount = 2
        Me.tbl_Btns.Controls.Add(Me.btn_Search, 0, 0)
        Me.tbl_Btns.Controls.Add(Me.btn_Cancel, 1, 0)
        Me.btn_Search.Text = "Search"
        AddHandler Me.btn_Search.Click, AddressOf Me.btn_Search_Click
        Me.btn_Cancel.Enabled = False
        Me.btn_Cancel.Text = "Cancel"
        AddHandler Me.btn_Cancel.Click, AddressOf Me.btn_Cancel_Click
        'Split2
        Me.Split2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split2.Panel1.Controls.Add(Me.ResultList)
        Me.Split2.Panel2.Controls.Add(Me.grp_Preview)
        'ResultList
        Me.ResultList.AllowUserToAddRows = False
        Me.ResultList.AllowUserToDeleteRows = False
        Me.ResultList.ContextMenuStrip = Me.ctx_Action
        Me.ResultList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultList.ReadOnly = True
        Me.ResultList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultList.AutoGenerateColumns = False
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewCheckBoxColumn With {.Name = "Check", .DataPropertyName = "Marked", .HeaderText = "", .Width = 30, .TrueValue = 1, .FalseValue = 0})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "LinkIndex", .DataPropertyName = "Dt", .Visible = False})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColGrouping_strFile", .DataPropertyName = "Name", .HeaderText = "File Name", .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "FullName", .DataPropertyName = "FullName", .HeaderText = "File Path"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ColFullPath", .DataPropertyName = "Folder", .HeaderText = "Folder"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Size", .DataPropertyName = "Size", .HeaderText = "Size"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Ext", .DataPropertyName = "Ext", .HeaderText = "Type"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Group", .DataPropertyName = "Grp", .HeaderText = "Group"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Modified", .DataPropertyName = "Modified", .HeaderText = "Modified"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Similarity", .DataPropertyName = "Similarity", .HeaderText = "Similarity"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "CRC", .DataPropertyName = "CRC", .HeaderText = "CRC"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "compare_totalbytes", .DataPropertyName = "InternalSize", .HeaderText = "Bytes"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "TAG_TITLE", .DataPropertyName = "FullDetails", .HeaderText = "Title"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "TAG_ARTIST", .DataPropertyName = "Artist", .HeaderText = "Artist"})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Compare_path", .DataPropertyName = "Folder", .Visible = False})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "del", .DataPropertyName = "Marked", .Visible = False})
        Me.ResultList.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Compare_Data", .Visible = False})
        AddHandler Me.ResultList.ColumnHeaderMouseClick, AddressOf Me.ResultList_ColumnHeaderMouseClick
        AddHandler Me.ResultList.RowEnter, AddressOf Me.ResultList_RowEnter
        AddHandler Me.ResultList.CellMouseUp, AddressOf Me.ResultList_CellMouseUp
        AddHandler Me.ResultList.KeyUp, AddressOf Me.ResultList_KeyUp
        AddHandler Me.ResultList.CellMouseDoubleClick, AddressOf Me.ResultList_CellMouseDoubleClick
        AddHandler Me.ResultList.DataError, AddressOf Me.ResultList_DataError
        AddHandler Me.ResultList.Sorted, AddressOf Me.ResultList_Sorted
        AddHandler Me.ResultList.CellFormatting, AddressOf Me.ResultList_CellFormatting
        AddHandler Me.opt_ByteByByte.CheckedChanged, AddressOf Me.SetSearchLayout
        AddHandler Me.opt_CRC32.CheckedChanged, AddressOf Me.SetSearchLayout
        AddHandler Me.opt_MusicDuplicates.CheckedChanged, AddressOf Me.SetSearchLayout
        AddHandler Me.opt_SameFileName.CheckedChanged, AddressOf Me.SetSearchLayout
        AddHandler Me.opt_PatternDuplicates.CheckedChanged, AddressOf Me.SetSearchLayout
        'grp_Preview
        Me.grp_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grp_Preview.ValuesPrimary.Heading = "Preview"
        Me.btn_ZoomIn.Text = "+"
        Me.btn_ZoomOut.Text = "-"
        Me.btn_Preview.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowRight
        Me.grp_Preview.ButtonSpecs.Add(Me.btn_ZoomIn)
        Me.grp_Preview.ButtonSpecs.Add(Me.btn_ZoomOut)
        Me.grp_Preview.ButtonSpecs.Add(Me.btn_Preview)
        Me.grp_Preview.Panel.Controls.Add(Me.Flow_Preview)
        AddHandler Me.grp_Preview.CollapsedChanged, AddressOf Me.grp_Preview_CollapsedChanged
        Me.Flow_Preview.AutoScroll = True
        Me.Flow_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        'DupesFrm
        Me.AllowDrop = True
        Me.ClientSize = New System.Drawing.Size(1050, 700)
        Me.Controls.Add(Me.Split1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "Duplicate Files"
        AddHandler Me.Load, AddressOf Me.MainFrm_Load
        AddHandler Me.FormClosing, AddressOf Me.MainFrm_FormClosing
        AddHandler Me.DragEnter, AddressOf Me.MainFrm_DragEnter
        AddHandler Me.DragDrop, AddressOf Me.MainFrm_DragDrop1
        AddHandler Me.KeyDown, AddressOf Me.MainFrm_KeyDown
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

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
