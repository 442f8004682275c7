<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileCopyFrm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileCopyFrm))
        Me.chk_RespondWithYes = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk_RemoveEmpty = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk_CopyStructure = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chk_OpenFile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lbl_Move = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblProgress = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pbar = New System.Windows.Forms.ProgressBar()
        Me.fd = New System.Windows.Forms.FolderBrowserDialog()
        Me.txt_path = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ButtonSpecAny1 = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.chk_SaveLog = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txt_log = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.ButtonSpecAny2 = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.KryptonWrapLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel()
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.btn_Cancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btn_Start = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk_RespondWithYes
        '
        Me.chk_RespondWithYes.Checked = True
        Me.chk_RespondWithYes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_RespondWithYes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_RespondWithYes.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_RespondWithYes.Location = New System.Drawing.Point(10, 65)
        Me.chk_RespondWithYes.Margin = New System.Windows.Forms.Padding(10, 15, 3, 0)
        Me.chk_RespondWithYes.Name = "chk_RespondWithYes"
        Me.chk_RespondWithYes.Size = New System.Drawing.Size(470, 20)
        Me.chk_RespondWithYes.TabIndex = 0
        Me.chk_RespondWithYes.Text = "If Destination file exists , then overwrite"
        Me.chk_RespondWithYes.Values.Text = "If Destination file exists , then overwrite"
        '
        'chk_RemoveEmpty
        '
        Me.chk_RemoveEmpty.Checked = True
        Me.chk_RemoveEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_RemoveEmpty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_RemoveEmpty.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_RemoveEmpty.Location = New System.Drawing.Point(10, 88)
        Me.chk_RemoveEmpty.Margin = New System.Windows.Forms.Padding(10, 3, 0, 0)
        Me.chk_RemoveEmpty.Name = "chk_RemoveEmpty"
        Me.chk_RemoveEmpty.Size = New System.Drawing.Size(473, 20)
        Me.chk_RemoveEmpty.TabIndex = 3
        Me.chk_RemoveEmpty.Text = "Remove duplicate entries from database if moving/copying successful"
        Me.chk_RemoveEmpty.Values.Text = "Remove duplicate entries from database if moving/copying successful"
        '
        'chk_CopyStructure
        '
        Me.chk_CopyStructure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_CopyStructure.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_CopyStructure.Location = New System.Drawing.Point(10, 134)
        Me.chk_CopyStructure.Margin = New System.Windows.Forms.Padding(10, 3, 0, 0)
        Me.chk_CopyStructure.Name = "chk_CopyStructure"
        Me.chk_CopyStructure.Size = New System.Drawing.Size(473, 20)
        Me.chk_CopyStructure.TabIndex = 4
        Me.chk_CopyStructure.Text = "Copy directory structure of file to destination "
        Me.chk_CopyStructure.Values.Text = "Copy directory structure of file to destination "
        '
        'chk_OpenFile
        '
        Me.chk_OpenFile.Checked = True
        Me.chk_OpenFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_OpenFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_OpenFile.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_OpenFile.Location = New System.Drawing.Point(10, 111)
        Me.chk_OpenFile.Margin = New System.Windows.Forms.Padding(10, 3, 0, 0)
        Me.chk_OpenFile.Name = "chk_OpenFile"
        Me.chk_OpenFile.Size = New System.Drawing.Size(473, 20)
        Me.chk_OpenFile.TabIndex = 5
        Me.chk_OpenFile.Text = "Open file after copying/moving"
        Me.chk_OpenFile.Values.Text = "Open file after copying/moving"
        '
        'lbl_Move
        '
        Me.lbl_Move.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_Move.Location = New System.Drawing.Point(6, 214)
        Me.lbl_Move.Margin = New System.Windows.Forms.Padding(6, 3, 0, 0)
        Me.lbl_Move.Name = "lbl_Move"
        Me.lbl_Move.Size = New System.Drawing.Size(477, 20)
        Me.lbl_Move.TabIndex = 10
        Me.lbl_Move.Values.Text = "lbl_Move"
        '
        'lblProgress
        '
        Me.lblProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProgress.Location = New System.Drawing.Point(8, 269)
        Me.lblProgress.Margin = New System.Windows.Forms.Padding(8, 3, 3, 0)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(472, 20)
        Me.lblProgress.TabIndex = 20
        Me.lblProgress.Values.Text = "Ready"
        '
        'pbar
        '
        Me.pbar.Location = New System.Drawing.Point(10, 292)
        Me.pbar.Margin = New System.Windows.Forms.Padding(10, 3, 10, 15)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(463, 20)
        Me.pbar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbar.TabIndex = 19
        '
        'fd
        '
        Me.fd.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.fd.ShowNewFolderButton = False
        '
        'txt_path
        '
        Me.txt_path.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.ButtonSpecAny1})
        Me.txt_path.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_path.Location = New System.Drawing.Point(10, 237)
        Me.txt_path.Margin = New System.Windows.Forms.Padding(10, 3, 10, 3)
        Me.txt_path.Name = "txt_path"
        Me.txt_path.Size = New System.Drawing.Size(463, 26)
        Me.txt_path.TabIndex = 23
        Me.txt_path.WordWrap = False
        '
        'ButtonSpecAny1
        '
        Me.ButtonSpecAny1.ExtraText = ""
        Me.ButtonSpecAny1.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormClose
        Me.ButtonSpecAny1.UniqueName = "5bd29bfe95fc44d38b89e69838d95211"
        '
        'chk_SaveLog
        '
        Me.chk_SaveLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_SaveLog.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_SaveLog.Location = New System.Drawing.Point(10, 157)
        Me.chk_SaveLog.Margin = New System.Windows.Forms.Padding(10, 3, 0, 0)
        Me.chk_SaveLog.Name = "chk_SaveLog"
        Me.chk_SaveLog.Size = New System.Drawing.Size(473, 20)
        Me.chk_SaveLog.TabIndex = 24
        Me.chk_SaveLog.Text = "Save Log:"
        Me.chk_SaveLog.Values.Text = "Save Log:"
        '
        'txt_log
        '
        Me.txt_log.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.ButtonSpecAny2})
        Me.txt_log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_log.Location = New System.Drawing.Point(10, 182)
        Me.txt_log.Margin = New System.Windows.Forms.Padding(10, 5, 10, 3)
        Me.txt_log.Name = "txt_log"
        Me.txt_log.Size = New System.Drawing.Size(463, 26)
        Me.txt_log.TabIndex = 25
        Me.txt_log.WordWrap = False
        '
        'ButtonSpecAny2
        '
        Me.ButtonSpecAny2.ExtraText = ""
        Me.ButtonSpecAny2.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormClose
        Me.ButtonSpecAny2.UniqueName = "latest.jpgb"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonPanel1, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_RespondWithYes, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgress, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.pbar, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_RemoveEmpty, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_SaveLog, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_path, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Move, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_log, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_CopyStructure, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_OpenFile, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(483, 377)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Green
        Me.Panel2.Controls.Add(Me.KryptonWrapLabel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(483, 50)
        Me.Panel2.TabIndex = 3
        '
        'KryptonWrapLabel1
        '
        Me.KryptonWrapLabel1.AutoSize = False
        Me.KryptonWrapLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonWrapLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonWrapLabel1.ForeColor = System.Drawing.Color.White
        Me.KryptonWrapLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonWrapLabel1.Location = New System.Drawing.Point(10, 10)
        Me.KryptonWrapLabel1.Name = "KryptonWrapLabel1"
        Me.KryptonWrapLabel1.Size = New System.Drawing.Size(463, 30)
        Me.KryptonWrapLabel1.StateNormal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonWrapLabel1.StateNormal.TextColor = System.Drawing.Color.White
        Me.KryptonWrapLabel1.Text = resources.GetString("KryptonWrapLabel1.Values.Text")
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.btn_Cancel)
        Me.KryptonPanel1.Controls.Add(Me.btn_Start)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 327)
        Me.KryptonPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.Size = New System.Drawing.Size(483, 50)
        Me.KryptonPanel1.TabIndex = 13
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(388, 14)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(85, 25)
        Me.btn_Cancel.TabIndex = 15
        Me.btn_Cancel.Values.Text = "Close"
        '
        'btn_Start
        '
        Me.btn_Start.Location = New System.Drawing.Point(262, 14)
        Me.btn_Start.Name = "btn_Start"
        Me.btn_Start.Size = New System.Drawing.Size(120, 25)
        Me.btn_Start.TabIndex = 16
        Me.btn_Start.Values.Text = "Start "
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'FileCopyFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(483, 377)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FileCopyFrm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy Files"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk_RespondWithYes As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_RemoveEmpty As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_CopyStructure As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_OpenFile As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lbl_Move As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents fd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblProgress As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Public WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents txt_path As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ButtonSpecAny1 As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents txt_log As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ButtonSpecAny2 As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents chk_SaveLog As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents KryptonWrapLabel1 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents btn_Cancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btn_Start As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
