<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvMarkingFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Show Files in the Following Folders:")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Select Folders to Mark:", New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.chk_subfolders = New System.Windows.Forms.CheckBox
        Me.btn_ClearMarked = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.KryptonBorderEdge1 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.KryptonBorderEdge2 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.chkDateRange = New System.Windows.Forms.CheckBox
        Me.chkFileSize = New System.Windows.Forms.CheckBox
        Me.txt_FileSize2 = New System.Windows.Forms.TextBox
        Me.txt_FileSize1 = New System.Windows.Forms.TextBox
        Me.cmb_DateTo = New System.Windows.Forms.DateTimePicker
        Me.btn_Cancel = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.cmb_DateFrom = New System.Windows.Forms.DateTimePicker
        Me.btn_Mark = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.cmb_mask = New System.Windows.Forms.ComboBox
        Me.tv_folders = New System.Windows.Forms.TreeView
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.KryptonButton1)
        Me.KryptonPanel1.Controls.Add(Me.Label1)
        Me.KryptonPanel1.Controls.Add(Me.chk_subfolders)
        Me.KryptonPanel1.Controls.Add(Me.btn_ClearMarked)
        Me.KryptonPanel1.Controls.Add(Me.Label2)
        Me.KryptonPanel1.Controls.Add(Me.KryptonBorderEdge1)
        Me.KryptonPanel1.Controls.Add(Me.KryptonBorderEdge2)
        Me.KryptonPanel1.Controls.Add(Me.chkDateRange)
        Me.KryptonPanel1.Controls.Add(Me.chkFileSize)
        Me.KryptonPanel1.Controls.Add(Me.txt_FileSize2)
        Me.KryptonPanel1.Controls.Add(Me.txt_FileSize1)
        Me.KryptonPanel1.Controls.Add(Me.cmb_DateTo)
        Me.KryptonPanel1.Controls.Add(Me.btn_Cancel)
        Me.KryptonPanel1.Controls.Add(Me.cmb_DateFrom)
        Me.KryptonPanel1.Controls.Add(Me.btn_Mark)
        Me.KryptonPanel1.Controls.Add(Me.cmb_mask)
        Me.KryptonPanel1.Controls.Add(Me.tv_folders)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = CType(22, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel1.Size = New System.Drawing.Size(606, 402)
        Me.KryptonPanel1.TabIndex = 0
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Location = New System.Drawing.Point(284, 358)
        Me.KryptonButton1.Margin = New System.Windows.Forms.Padding(6, 10, 3, 3)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(116, 28)
        Me.KryptonButton1.TabIndex = 85
        Me.KryptonButton1.Text = "Go Advanced"
        Me.KryptonButton1.Values.ExtraText = ""
        Me.KryptonButton1.Values.Image = Nothing
        Me.KryptonButton1.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.KryptonButton1.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.KryptonButton1.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.KryptonButton1.Values.Text = "Go Advanced"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(169, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "Show only:"
        '
        'chk_subfolders
        '
        Me.chk_subfolders.AutoSize = True
        Me.chk_subfolders.BackColor = System.Drawing.Color.Transparent
        Me.chk_subfolders.Location = New System.Drawing.Point(10, 244)
        Me.chk_subfolders.Name = "chk_subfolders"
        Me.chk_subfolders.Size = New System.Drawing.Size(125, 17)
        Me.chk_subfolders.TabIndex = 83
        Me.chk_subfolders.Text = "Include sub folders"
        Me.chk_subfolders.UseVisualStyleBackColor = False
        '
        'btn_ClearMarked
        '
        Me.btn_ClearMarked.Location = New System.Drawing.Point(11, 358)
        Me.btn_ClearMarked.Margin = New System.Windows.Forms.Padding(6, 10, 3, 3)
        Me.btn_ClearMarked.Name = "btn_ClearMarked"
        Me.btn_ClearMarked.Size = New System.Drawing.Size(107, 28)
        Me.btn_ClearMarked.TabIndex = 82
        Me.btn_ClearMarked.Text = "Clear Marked"
        Me.btn_ClearMarked.Values.ExtraText = ""
        Me.btn_ClearMarked.Values.Image = Nothing
        Me.btn_ClearMarked.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.btn_ClearMarked.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.btn_ClearMarked.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.btn_ClearMarked.Values.Text = "Clear Marked"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Delete all"
        '
        'KryptonBorderEdge1
        '
        Me.KryptonBorderEdge1.Location = New System.Drawing.Point(-4, 273)
        Me.KryptonBorderEdge1.Name = "KryptonBorderEdge1"
        Me.KryptonBorderEdge1.Size = New System.Drawing.Size(620, 1)
        Me.KryptonBorderEdge1.TabIndex = 80
        Me.KryptonBorderEdge1.Text = "KryptonBorderEdge1"
        '
        'KryptonBorderEdge2
        '
        Me.KryptonBorderEdge2.Location = New System.Drawing.Point(-4, 340)
        Me.KryptonBorderEdge2.Name = "KryptonBorderEdge2"
        Me.KryptonBorderEdge2.Size = New System.Drawing.Size(620, 1)
        Me.KryptonBorderEdge2.TabIndex = 79
        Me.KryptonBorderEdge2.Text = "KryptonBorderEdge2"
        '
        'chkDateRange
        '
        Me.chkDateRange.AutoSize = True
        Me.chkDateRange.BackColor = System.Drawing.Color.Transparent
        Me.chkDateRange.Location = New System.Drawing.Point(233, 286)
        Me.chkDateRange.Name = "chkDateRange"
        Me.chkDateRange.Size = New System.Drawing.Size(84, 17)
        Me.chkDateRange.TabIndex = 78
        Me.chkDateRange.Text = "Date Range"
        Me.chkDateRange.UseVisualStyleBackColor = False
        '
        'chkFileSize
        '
        Me.chkFileSize.AutoSize = True
        Me.chkFileSize.BackColor = System.Drawing.Color.Transparent
        Me.chkFileSize.Location = New System.Drawing.Point(11, 286)
        Me.chkFileSize.Name = "chkFileSize"
        Me.chkFileSize.Size = New System.Drawing.Size(65, 17)
        Me.chkFileSize.TabIndex = 77
        Me.chkFileSize.Text = "File Size (KB)"
        Me.chkFileSize.UseVisualStyleBackColor = False
        '
        'txt_FileSize2
        '
        Me.txt_FileSize2.Location = New System.Drawing.Point(112, 307)
        Me.txt_FileSize2.Name = "txt_FileSize2"
        Me.txt_FileSize2.Size = New System.Drawing.Size(78, 20)
        Me.txt_FileSize2.TabIndex = 71
        '
        'txt_FileSize1
        '
        Me.txt_FileSize1.Location = New System.Drawing.Point(11, 307)
        Me.txt_FileSize1.Name = "txt_FileSize1"
        Me.txt_FileSize1.Size = New System.Drawing.Size(78, 20)
        Me.txt_FileSize1.TabIndex = 70
        '
        'cmb_DateTo
        '
        Me.cmb_DateTo.CustomFormat = ""
        Me.cmb_DateTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cmb_DateTo.Location = New System.Drawing.Point(379, 307)
        Me.cmb_DateTo.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmb_DateTo.Name = "cmb_DateTo"
        Me.cmb_DateTo.Size = New System.Drawing.Size(127, 20)
        Me.cmb_DateTo.TabIndex = 68
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(522, 358)
        Me.btn_Cancel.Margin = New System.Windows.Forms.Padding(6, 10, 3, 3)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(72, 28)
        Me.btn_Cancel.TabIndex = 74
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.Values.ExtraText = ""
        Me.btn_Cancel.Values.Image = Nothing
        Me.btn_Cancel.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.btn_Cancel.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.btn_Cancel.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.btn_Cancel.Values.Text = "Cancel"
        '
        'cmb_DateFrom
        '
        Me.cmb_DateFrom.CustomFormat = ""
        Me.cmb_DateFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cmb_DateFrom.Location = New System.Drawing.Point(233, 307)
        Me.cmb_DateFrom.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmb_DateFrom.Name = "cmb_DateFrom"
        Me.cmb_DateFrom.Size = New System.Drawing.Size(127, 20)
        Me.cmb_DateFrom.TabIndex = 69
        '
        'btn_Mark
        '
        Me.btn_Mark.Location = New System.Drawing.Point(403, 358)
        Me.btn_Mark.Margin = New System.Windows.Forms.Padding(6, 10, 3, 3)
        Me.btn_Mark.Name = "btn_Mark"
        Me.btn_Mark.Size = New System.Drawing.Size(116, 28)
        Me.btn_Mark.TabIndex = 73
        Me.btn_Mark.Text = "Mark Duplicates"
        Me.btn_Mark.Values.ExtraText = ""
        Me.btn_Mark.Values.Image = Nothing
        Me.btn_Mark.Values.ImageStates.ImageCheckedNormal = Nothing
        Me.btn_Mark.Values.ImageStates.ImageCheckedPressed = Nothing
        Me.btn_Mark.Values.ImageStates.ImageCheckedTracking = Nothing
        Me.btn_Mark.Values.Text = "Mark Duplicates"
        '
        'cmb_mask
        '
        Me.cmb_mask.FormattingEnabled = True
        Me.cmb_mask.Items.AddRange(New Object() {"*.3gp *.aa *.aac *.acm *.aif *.aifc *.aiff *.asf *.asx *.au *.avi *.bin *.dvr-ms", "*.aa *.aax *.acm *.adts *.afc *.aifc *.aiff *.alac *.amr *.au *.awb *.avr *.cda *.caf", "*.afc *.amr *.avr *.awb *.bwf *.cda *.cdr *.dew *.dss *.dvf *.aa3 *.aifc *.aiff *.aax ", "*.at3 *.au *.aud *.audio *.avi *.bin *.bit *.cdda *.cdr *.cpr *.dls *.dse *.dsm *.dss", "*.aa3 *.aif *.aifc *.aiff *.aist1 *.amf *.ans *.asf *.au *.avi *.bwf *.caf *.cda *.cdr", "*.a30 *.a52 *.aa *.aac *.aclr *.ac3 *.act *.adg *.adx *.ay *.amr *.entityami *.aob", "*.act *.adg *.adts *.adx *.agm *.aif *.aifc *.aiff *.aiffle *.aimppl *.al *.aob *.ape", "*.au *.aud *.aup *.aupreset *.asf *.asa *.ase *.awa *.awb *.ax *.bap *.bin *.bit *.bin"})
        Me.cmb_mask.Location = New System.Drawing.Point(233, 241)
        Me.cmb_mask.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmb_mask.Name = "cmb_mask"
        Me.cmb_mask.Size = New System.Drawing.Size(361, 21)
        Me.cmb_mask.TabIndex = 72
        Me.cmb_mask.Text = "*.*"
        '
        'tv_folders
        '
        Me.tv_folders.CheckBoxes = True
        Me.tv_folders.FullRowSelect = True
        Me.tv_folders.Location = New System.Drawing.Point(10, 28)
        Me.tv_folders.Name = "tv_folders"
        TreeNode1.Name = "Node1"
        TreeNode1.Text = "Show Files in the Following Folders:"
        TreeNode2.Name = "Node0"
        TreeNode2.Text = "Select Folders to Mark:"
        Me.tv_folders.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.tv_folders.Size = New System.Drawing.Size(584, 207)
        Me.tv_folders.TabIndex = 67
        '
        'AdvMarkingFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(606, 402)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdvMarkingFrm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Duplicate Searcher"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents KryptonBorderEdge1 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonBorderEdge2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents chkDateRange As System.Windows.Forms.CheckBox
    Friend WithEvents chkFileSize As System.Windows.Forms.CheckBox
    Friend WithEvents txt_FileSize2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FileSize1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb_DateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_Cancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmb_DateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_Mark As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmb_mask As System.Windows.Forms.ComboBox
    Friend WithEvents btn_ClearMarked As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chk_subfolders As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Public WithEvents tv_folders As System.Windows.Forms.TreeView
End Class
