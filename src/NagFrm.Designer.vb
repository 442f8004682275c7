<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NagFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NagFrm))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.KryptonWrapLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.KryptonWrapLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.KryptonWrapLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.lblVersion = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.KryptonWrapLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.btn_BuyNow = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.btn_try = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonWrapLabel5, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonWrapLabel4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonWrapLabel1, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVersion, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonWrapLabel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonLabel2, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonPanel1, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(507, 300)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'KryptonWrapLabel5
        '
        Me.KryptonWrapLabel5.AutoSize = False
        Me.KryptonWrapLabel5.Font = New System.Drawing.Font("Lucida Console", 9.0!)
        Me.KryptonWrapLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.KryptonWrapLabel5.Location = New System.Drawing.Point(120, 86)
        Me.KryptonWrapLabel5.Margin = New System.Windows.Forms.Padding(10, 10, 0, 0)
        Me.KryptonWrapLabel5.Name = "KryptonWrapLabel5"
        Me.KryptonWrapLabel5.Size = New System.Drawing.Size(380, 94)
        Me.KryptonWrapLabel5.Text = "To Activate, edit registration.DocX file in:"
        '
        'KryptonWrapLabel4
        '
        Me.KryptonWrapLabel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonWrapLabel4.Font = New System.Drawing.Font("Lucida Console", 13.5!, System.Drawing.FontStyle.Bold)
        Me.KryptonWrapLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.KryptonWrapLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldControl
        Me.KryptonWrapLabel4.Location = New System.Drawing.Point(117, 10)
        Me.KryptonWrapLabel4.Margin = New System.Windows.Forms.Padding(7, 10, 3, 5)
        Me.KryptonWrapLabel4.Name = "KryptonWrapLabel4"
        Me.KryptonWrapLabel4.Size = New System.Drawing.Size(387, 25)
        Me.KryptonWrapLabel4.Text = "High in the header and footer of each report"
        '
        'KryptonWrapLabel1
        '
        Me.KryptonWrapLabel1.AutoSize = False
        Me.KryptonWrapLabel1.Font = New System.Drawing.Font("Lucida Console", 9.0!)
        Me.KryptonWrapLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.KryptonWrapLabel1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.KryptonWrapLabel1.Location = New System.Drawing.Point(120, 206)
        Me.KryptonWrapLabel1.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.KryptonWrapLabel1.Name = "KryptonWrapLabel1"
        Me.KryptonWrapLabel1.Size = New System.Drawing.Size(387, 40)
        Me.KryptonWrapLabel1.Text = "Purchased Version -- No nags or advertisements!"
        '
        'lblVersion
        '
        Me.lblVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVersion.Font = New System.Drawing.Font("Lucida Console", 9.0!)
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(120, 40)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(384, 15)
        Me.lblVersion.Text = "Version:"
        '
        'KryptonWrapLabel2
        '
        Me.KryptonWrapLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonWrapLabel2.Font = New System.Drawing.Font("Lucida Console", 9.0!)
        Me.KryptonWrapLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.KryptonWrapLabel2.Location = New System.Drawing.Point(120, 58)
        Me.KryptonWrapLabel2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.KryptonWrapLabel2.Name = "KryptonWrapLabel2"
        Me.KryptonWrapLabel2.Size = New System.Drawing.Size(384, 15)
        Me.KryptonWrapLabel2.Text = "Thank you for purchasing. And Remember to"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel2.Location = New System.Drawing.Point(118, 180)
        Me.KryptonLabel2.Margin = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(389, 26)
        Me.KryptonLabel2.TabIndex = 6
        Me.KryptonLabel2.Values.Text = "To return to the program and try more files click the button on the right."
        '
        'KryptonPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.KryptonPanel1, 2)
        Me.KryptonPanel1.Controls.Add(Me.btn_BuyNow)
        Me.KryptonPanel1.Controls.Add(Me.btn_try)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 250)
        Me.KryptonPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.Size = New System.Drawing.Size(507, 50)
        Me.KryptonPanel1.TabIndex = 12
        '
        'btn_BuyNow
        '
        Me.btn_BuyNow.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_BuyNow.Location = New System.Drawing.Point(289, 14)
        Me.btn_BuyNow.Name = "btn_BuyNow"
        Me.btn_BuyNow.Size = New System.Drawing.Size(100, 25)
        Me.btn_BuyNow.TabIndex = 0
        Me.btn_BuyNow.TabStop = False
        Me.btn_BuyNow.Values.Text = "Payment"
        '
        'btn_try
        '
        Me.btn_try.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_try.Location = New System.Drawing.Point(395, 14)
        Me.btn_try.Name = "btn_try"
        Me.btn_try.Size = New System.Drawing.Size(100, 25)
        Me.btn_try.TabIndex = 1
        Me.btn_try.TabStop = False
        Me.btn_try.Values.Text = "Try Now"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.about
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanel1.SetRowSpan(Me.PictureBox1, 6)
        Me.PictureBox1.Size = New System.Drawing.Size(110, 250)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'NagFrm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btn_try
        Me.ClientSize = New System.Drawing.Size(507, 300)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NagFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thank You For Purchasing"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KryptonWrapLabel4 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents KryptonWrapLabel1 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents lblVersion As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents KryptonWrapLabel2 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonWrapLabel5 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents btn_try As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btn_BuyNow As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
