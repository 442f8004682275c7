<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeleteFrm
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.chk_SaveLog = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.KryptonPanel2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.btn_Cancel = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.btn_Start = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.KryptonWrapLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.chk_SendTo = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_RemoveEmpty = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.chk_Respond = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox
        Me.lblProgress = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.pbar = New System.Windows.Forms.ProgressBar
        Me.txt_Log = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.ButtonSpecAny1 = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chk_SaveLog, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonPanel2, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_SendTo, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_RemoveEmpty, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Respond, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgress, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pbar, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_Log, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(539, 293)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'chk_SaveLog
        '
        Me.chk_SaveLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_SaveLog.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_SaveLog.Location = New System.Drawing.Point(10, 134)
        Me.chk_SaveLog.Margin = New System.Windows.Forms.Padding(10, 3, 0, 0)
        Me.chk_SaveLog.Name = "chk_SaveLog"
        Me.chk_SaveLog.Size = New System.Drawing.Size(529, 20)
        Me.chk_SaveLog.TabIndex = 20
        Me.chk_SaveLog.Text = "Save log to folder:"
        Me.chk_SaveLog.Values.Text = "Save log to folder:"
        '
        'KryptonPanel2
        '
        Me.KryptonPanel2.Controls.Add(Me.btn_Cancel)
        Me.KryptonPanel2.Controls.Add(Me.btn_Start)
        Me.KryptonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel2.Location = New System.Drawing.Point(0, 248)
        Me.KryptonPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonPanel2.Name = "KryptonPanel2"
        Me.KryptonPanel2.Size = New System.Drawing.Size(539, 50)
        Me.KryptonPanel2.TabIndex = 19
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(443, 14)
        Me.btn_Cancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(85, 25)
        Me.btn_Cancel.TabIndex = 15
        Me.btn_Cancel.Values.Text = "Cancel"
        '
        'btn_Start
        '
        Me.btn_Start.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Start.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Start.Location = New System.Drawing.Point(317, 14)
        Me.btn_Start.Name = "btn_Start"
        Me.btn_Start.Size = New System.Drawing.Size(120, 25)
        Me.btn_Start.TabIndex = 16
        Me.btn_Start.Values.Text = "Start"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Crimson
        Me.Panel1.Controls.Add(Me.KryptonWrapLabel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5, 10, 0, 5)
        Me.Panel1.Size = New System.Drawing.Size(539, 50)
        Me.Panel1.TabIndex = 2
        '
        'KryptonWrapLabel1
        '
        Me.KryptonWrapLabel1.AutoEllipsis = True
        Me.KryptonWrapLabel1.AutoSize = False
        Me.KryptonWrapLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonWrapLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonWrapLabel1.ForeColor = System.Drawing.Color.White
        Me.KryptonWrapLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonWrapLabel1.Location = New System.Drawing.Point(5, 10)
        Me.KryptonWrapLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonWrapLabel1.Name = "KryptonWrapLabel1"
        Me.KryptonWrapLabel1.Size = New System.Drawing.Size(534, 35)
        Me.KryptonWrapLabel1.StateNormal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonWrapLabel1.StateNormal.TextColor = System.Drawing.Color.White
        Me.KryptonWrapLabel1.Text = "The files you marked will now be removed. Choose how they should be removed and press Start."
        '
        'chk_SendTo
        '
        Me.chk_SendTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_SendTo.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_SendTo.Location = New System.Drawing.Point(10, 65)
        Me.chk_SendTo.Margin = New System.Windows.Forms.Padding(10, 15, 0, 0)
        Me.chk_SendTo.Name = "chk_SendTo"
        Me.chk_SendTo.Size = New System.Drawing.Size(529, 20)
        Me.chk_SendTo.TabIndex = 6
        Me.chk_SendTo.Text = "Send to Recycle Bin instead of just deleting"
        Me.chk_SendTo.Values.Text = "Send to Recycle Bin instead of just deleting"
        '
        'chk_RemoveEmpty
        '
        Me.chk_RemoveEmpty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_RemoveEmpty.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_RemoveEmpty.Location = New System.Drawing.Point(10, 88)
        Me.chk_RemoveEmpty.Margin = New System.Windows.Forms.Padding(10, 3, 0, 0)
        Me.chk_RemoveEmpty.Name = "chk_RemoveEmpty"
        Me.chk_RemoveEmpty.Size = New System.Drawing.Size(529, 20)
        Me.chk_RemoveEmpty.TabIndex = 7
        Me.chk_RemoveEmpty.Text = "Remove empty folders after deleting"
        Me.chk_RemoveEmpty.Values.Text = "Remove empty folders after deleting"
        '
        'chk_Respond
        '
        Me.chk_Respond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_Respond.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_Respond.Location = New System.Drawing.Point(10, 111)
        Me.chk_Respond.Margin = New System.Windows.Forms.Padding(10, 3, 0, 0)
        Me.chk_Respond.Name = "chk_Respond"
        Me.chk_Respond.Size = New System.Drawing.Size(529, 20)
        Me.chk_Respond.TabIndex = 8
        Me.chk_Respond.Text = "Respond with yes (Yes to All)"
        Me.chk_Respond.Values.Text = "Respond with yes (Yes to All)"
        '
        'lblProgress
        '
        Me.lblProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProgress.Location = New System.Drawing.Point(8, 190)
        Me.lblProgress.Margin = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(531, 20)
        Me.lblProgress.TabIndex = 18
        Me.lblProgress.Values.Text = "Currently: empty.txt"
        '
        'pbar
        '
        Me.pbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbar.Location = New System.Drawing.Point(10, 213)
        Me.pbar.Margin = New System.Windows.Forms.Padding(10, 3, 10, 15)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(519, 20)
        Me.pbar.TabIndex = 17
        '
        'txt_Log
        '
        Me.txt_Log.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.ButtonSpecAny1})
        Me.txt_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Log.Location = New System.Drawing.Point(10, 159)
        Me.txt_Log.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.txt_Log.Name = "txt_Log"
        Me.txt_Log.Size = New System.Drawing.Size(519, 26)
        Me.txt_Log.TabIndex = 22
        Me.txt_Log.WordWrap = False
        '
        'ButtonSpecAny1
        '
        Me.ButtonSpecAny1.ExtraText = "Browse"
        Me.ButtonSpecAny1.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.FormRestore
        Me.ButtonSpecAny1.UniqueName = "ABFAB8F26E28469B28469B28469B2846"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'BackgroundWorker1
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'DeleteFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(539, 293)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeleteFrm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Deleting"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Start As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btn_Cancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblProgress As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chk_Respond As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_RemoveEmpty As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk_SendTo As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonWrapLabel1 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents KryptonPanel2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents chk_SaveLog As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txt_Log As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ButtonSpecAny1 As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Private WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
