<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportFrm))
        Me.opt_markedFiles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.opt_allFiles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.opt_selFiles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txt_sep = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pbar = New System.Windows.Forms.ProgressBar()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.opt_del = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.opt_xml = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.opt_html = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.txt_path = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.btn_Browse = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPanel2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.btn_export = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btn_cancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chk_open = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'opt_markedFiles
        '
        Me.opt_markedFiles.Location = New System.Drawing.Point(20, 32)
        Me.opt_markedFiles.Margin = New System.Windows.Forms.Padding(20, 3, 3, 0)
        Me.opt_markedFiles.Name = "opt_markedFiles"
        Me.opt_markedFiles.Size = New System.Drawing.Size(94, 20)
        Me.opt_markedFiles.TabIndex = 19
        Me.opt_markedFiles.Values.Text = "Marked Files"
        '
        'opt_allFiles
        '
        Me.opt_allFiles.Checked = True
        Me.opt_allFiles.Location = New System.Drawing.Point(20, 9)
        Me.opt_allFiles.Margin = New System.Windows.Forms.Padding(20, 15, 3, 0)
        Me.opt_allFiles.Name = "opt_allFiles"
        Me.opt_allFiles.Size = New System.Drawing.Size(66, 20)
        Me.opt_allFiles.TabIndex = 18
        Me.opt_allFiles.Values.Text = "All Files"
        '
        'opt_selFiles
        '
        Me.opt_selFiles.Location = New System.Drawing.Point(20, 55)
        Me.opt_selFiles.Margin = New System.Windows.Forms.Padding(20, 3, 3, 5)
        Me.opt_selFiles.Name = "opt_selFiles"
        Me.opt_selFiles.Size = New System.Drawing.Size(98, 20)
        Me.opt_selFiles.TabIndex = 21
        Me.opt_selFiles.Values.Text = "Selected Files"
        '
        'txt_sep
        '
        Me.txt_sep.Location = New System.Drawing.Point(122, 3)
        Me.txt_sep.Margin = New System.Windows.Forms.Padding(100, 3, 3, 3)
        Me.txt_sep.Name = "txt_sep"
        Me.txt_sep.Size = New System.Drawing.Size(55, 20)
        Me.txt_sep.TabIndex = 30
        Me.txt_sep.Text = ","
        '
        'pbar
        '
        Me.pbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbar.Location = New System.Drawing.Point(210, 304)
        Me.pbar.Margin = New System.Windows.Forms.Padding(20, 3, 10, 0)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(385, 20)
        Me.pbar.TabIndex = 29
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonLabel1.Location = New System.Drawing.Point(205, 204)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 0)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(397, 20)
        Me.KryptonLabel1.TabIndex = 27
        Me.KryptonLabel1.Values.Text = "Where do you want to save the file?"
        '
        'opt_del
        '
        Me.opt_del.Dock = System.Windows.Forms.DockStyle.Fill
        Me.opt_del.Location = New System.Drawing.Point(210, 152)
        Me.opt_del.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.opt_del.Name = "opt_del"
        Me.opt_del.Size = New System.Drawing.Size(392, 20)
        Me.opt_del.TabIndex = 24
        Me.opt_del.Values.Text = "Delimited Text File *.csv (Seperated with your custom seperater)"
        '
        'opt_xml
        '
        Me.opt_xml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.opt_xml.Location = New System.Drawing.Point(210, 129)
        Me.opt_xml.Margin = New System.Windows.Forms.Padding(20, 3, 3, 0)
        Me.opt_xml.Name = "opt_xml"
        Me.opt_xml.Size = New System.Drawing.Size(392, 20)
        Me.opt_xml.TabIndex = 23
        Me.opt_xml.Values.Text = "XML File *.xml (Flexible and Readable)"
        '
        'opt_html
        '
        Me.opt_html.Checked = True
        Me.opt_html.Dock = System.Windows.Forms.DockStyle.Fill
        Me.opt_html.Location = New System.Drawing.Point(210, 106)
        Me.opt_html.Margin = New System.Windows.Forms.Padding(20, 3, 3, 0)
        Me.opt_html.Name = "opt_html"
        Me.opt_html.Size = New System.Drawing.Size(392, 20)
        Me.opt_html.TabIndex = 22
        Me.opt_html.Values.Text = "Web File *.html (Preview in Web Browser)"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanel1.SetRowSpan(Me.PictureBox1, 12)
        Me.PictureBox1.Size = New System.Drawing.Size(190, 359)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "Save Export File"
        '
        'txt_path
        '
        Me.txt_path.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.btn_Browse})
        Me.txt_path.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_path.Location = New System.Drawing.Point(210, 224)
        Me.txt_path.Margin = New System.Windows.Forms.Padding(20, 0, 10, 3)
        Me.txt_path.Name = "txt_path"
        Me.txt_path.Size = New System.Drawing.Size(385, 26)
        Me.txt_path.TabIndex = 35
        Me.txt_path.WordWrap = False
        '
        'btn_Browse
        '
        Me.btn_Browse.ExtraText = ""
        Me.btn_Browse.Type = CType(15, ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle)
        Me.btn_Browse.UniqueName = "35EC42FA21B341547537E4DDCF89CF5F"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonLabel3, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonLabel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.opt_html, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.opt_xml, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.opt_del, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_path, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pbar, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonPanel2, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_open, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonLabel1, 1, 6)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(605, 413)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.opt_selFiles)
        Me.Panel2.Controls.Add(Me.opt_markedFiles)
        Me.Panel2.Controls.Add(Me.opt_allFiles)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(190, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(415, 80)
        Me.Panel2.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txt_sep)
        Me.Panel1.Controls.Add(Me.KryptonLabel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(190, 175)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 26)
        Me.Panel1.TabIndex = 4
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(52, 3)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(16, 5, 3, 0)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(70, 20)
        Me.KryptonLabel4.TabIndex = 37
        Me.KryptonLabel4.Values.Text = "How do you want to save the file?"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonLabel3.Location = New System.Drawing.Point(206, 281)
        Me.KryptonLabel3.Margin = New System.Windows.Forms.Padding(16, 5, 3, 0)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(396, 20)
        Me.KryptonLabel3.TabIndex = 36
        Me.KryptonLabel3.Values.Text = "Please Wait while loading files to export"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonLabel2.Location = New System.Drawing.Point(193, 83)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(409, 20)
        Me.KryptonLabel2.TabIndex = 22
        Me.KryptonLabel2.Values.Text = "Which Files do you want to export?"
        '
        'KryptonPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.KryptonPanel2, 2)
        Me.KryptonPanel2.Controls.Add(Me.btn_export)
        Me.KryptonPanel2.Controls.Add(Me.btn_cancel)
        Me.KryptonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel2.Location = New System.Drawing.Point(0, 359)
        Me.KryptonPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonPanel2.Name = "KryptonPanel2"
        Me.KryptonPanel2.Size = New System.Drawing.Size(605, 54)
        Me.KryptonPanel2.TabIndex = 20
        '
        'btn_export
        '
        Me.btn_export.Location = New System.Drawing.Point(379, 16)
        Me.btn_export.Name = "btn_export"
        Me.btn_export.Size = New System.Drawing.Size(125, 25)
        Me.btn_export.TabIndex = 16
        Me.btn_export.Values.Text = "Export"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(510, 16)
        Me.btn_cancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(85, 25)
        Me.btn_cancel.TabIndex = 15
        Me.btn_cancel.Values.Text = "Cancel"
        '
        'chk_open
        '
        Me.chk_open.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_open.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chk_open.Location = New System.Drawing.Point(210, 253)
        Me.chk_open.Margin = New System.Windows.Forms.Padding(20, 0, 3, 3)
        Me.chk_open.Name = "chk_open"
        Me.chk_open.Size = New System.Drawing.Size(392, 20)
        Me.chk_open.TabIndex = 25
        Me.chk_open.Text = "Open"
        Me.chk_open.Values.Text = "Open"
        '
        'ExportFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(605, 413)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportFrm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Files"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents opt_markedFiles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_allFiles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_del As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_xml As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_html As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents opt_selFiles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents txt_sep As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txt_path As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents btn_Browse As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chk_open As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonPanel2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents btn_export As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btn_cancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
