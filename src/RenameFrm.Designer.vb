Imports System.ComponentModel
Imports System.Windows.Forms
Imports System
Imports ComponentFactory
Imports ComponentFactory.Krypton
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RenameFrm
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
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.btn_start = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.btn_Cancel = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.lblProgress = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.pbar = New System.Windows.Forms.ProgressBar
        Me.lbl_Sample = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.txt_PostFix = New ComponentFactory.Krypton.Toolkit.KryptonRichTextBox
        Me.txt_PreFix = New ComponentFactory.Krypton.Toolkit.KryptonRichTextBox
        Me.opt_2 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.opt_1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.KryptonWrapLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.btn_start)
        Me.KryptonPanel1.Controls.Add(Me.btn_Cancel)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 257)
        Me.KryptonPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.Size = New System.Drawing.Size(480, 51)
        Me.KryptonPanel1.TabIndex = 0
        '
        'btn_start
        '
        Me.btn_start.Location = New System.Drawing.Point(259, 15)
        Me.btn_start.Name = "btn_start"
        Me.btn_start.Size = New System.Drawing.Size(120, 25)
        Me.btn_start.TabIndex = 2
        Me.btn_start.Values.Text = "Start"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(385, 15)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(85, 25)
        Me.btn_Cancel.TabIndex = 3
        Me.btn_Cancel.Values.Text = "Cancel"
        '
        'lblProgress
        '
        Me.lblProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProgress.Location = New System.Drawing.Point(7, 199)
        Me.lblProgress.Margin = New System.Windows.Forms.Padding(7, 3, 3, 0)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(470, 20)
        Me.lblProgress.TabIndex = 18
        Me.lblProgress.Values.Text = "KryptonLabel4"
        '
        'pbar
        '
        Me.pbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbar.Location = New System.Drawing.Point(10, 222)
        Me.pbar.Margin = New System.Windows.Forms.Padding(10, 3, 10, 15)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(460, 20)
        Me.pbar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbar.TabIndex = 17
        '
        'lbl_Sample
        '
        Me.lbl_Sample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_Sample.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.lbl_Sample.Location = New System.Drawing.Point(6, 167)
        Me.lbl_Sample.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.lbl_Sample.Name = "lbl_Sample"
        Me.lbl_Sample.Size = New System.Drawing.Size(471, 26)
        Me.lbl_Sample.TabIndex = 9
        Me.lbl_Sample.Values.Text = "KryptonLabel5"
        '
        'txt_PostFix
        '
        Me.txt_PostFix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_PostFix.Location = New System.Drawing.Point(10, 139)
        Me.txt_PostFix.Margin = New System.Windows.Forms.Padding(10, 0, 10, 3)
        Me.txt_PostFix.Name = "txt_PostFix"
        Me.txt_PostFix.Size = New System.Drawing.Size(460, 22)
        Me.txt_PostFix.TabIndex = 1
        Me.txt_PostFix.Text = ""
        '
        'txt_PreFix
        '
        Me.txt_PreFix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_PreFix.Location = New System.Drawing.Point(10, 88)
        Me.txt_PreFix.Margin = New System.Windows.Forms.Padding(10, 0, 10, 3)
        Me.txt_PreFix.Name = "txt_PreFix"
        Me.txt_PreFix.Size = New System.Drawing.Size(460, 22)
        Me.txt_PreFix.TabIndex = 0
        Me.txt_PreFix.Text = ""
        '
        'opt_2
        '
        Me.opt_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.opt_2.Location = New System.Drawing.Point(10, 116)
        Me.opt_2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.opt_2.Name = "opt_2"
        Me.opt_2.Size = New System.Drawing.Size(467, 20)
        Me.opt_2.TabIndex = 5
        Me.opt_2.Values.Text = "Sequence"
        '
        'opt_1
        '
        Me.opt_1.Checked = True
        Me.opt_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.opt_1.Location = New System.Drawing.Point(10, 65)
        Me.opt_1.Margin = New System.Windows.Forms.Padding(10, 15, 3, 3)
        Me.opt_1.Name = "opt_1"
        Me.opt_1.Size = New System.Drawing.Size(467, 20)
        Me.opt_1.TabIndex = 4
        Me.opt_1.Values.Text = "Fixed"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(128, 128, 255)
        Me.Panel2.Controls.Add(Me.KryptonWrapLabel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(480, 50)
        Me.Panel2.TabIndex = 22
        '
        'KryptonWrapLabel1
        '
        Me.KryptonWrapLabel1.AutoSize = False
        Me.KryptonWrapLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonWrapLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonWrapLabel1.ForeColor = System.Drawing.Color.White
        Me.KryptonWrapLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.KryptonWrapLabel1.Location = New System.Drawing.Point(10, 10)
        Me.KryptonWrapLabel1.Name = "KryptonWrapLabel1"
        Me.KryptonWrapLabel1.Size = New System.Drawing.Size(460, 30)
        Me.KryptonWrapLabel1.StateNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KryptonWrapLabel1.StateNormal.TextColor = System.Drawing.Color.White
        Me.KryptonWrapLabel1.Text = "Add at the :"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonPanel1, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgress, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pbar, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.opt_1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_PreFix, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.opt_2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_PostFix, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Sample, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(480, 308)
        Me.TableLayoutPanel1.TabIndex = 23
        '
        'RenameFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(480, 308)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RenameFrm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rename"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents opt_2 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_1 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents txt_PreFix As ComponentFactory.Krypton.Toolkit.KryptonRichTextBox
    Friend WithEvents txt_PostFix As ComponentFactory.Krypton.Toolkit.KryptonRichTextBox
    Friend WithEvents lbl_Sample As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblProgress As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents btn_Cancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btn_start As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents KryptonWrapLabel1 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Private WithEvents pbar As System.Windows.Forms.ProgressBar
End Class
