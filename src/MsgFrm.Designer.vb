<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsgFrm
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
        Me.btn_OK = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.btn_Buy = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.lbl_Msg = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.btn_OK)
        Me.KryptonPanel1.Controls.Add(Me.btn_Buy)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 87)
        Me.KryptonPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.Size = New System.Drawing.Size(443, 50)
        Me.KryptonPanel1.TabIndex = 13
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(328, 14)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(100, 25)
        Me.btn_OK.TabIndex = 16
        Me.btn_OK.Values.Text = "OK"
        '
        'btn_Buy
        '
        Me.btn_Buy.Location = New System.Drawing.Point(222, 14)
        Me.btn_Buy.Name = "btn_Buy"
        Me.btn_Buy.Size = New System.Drawing.Size(100, 25)
        Me.btn_Buy.TabIndex = 14
        Me.btn_Buy.Values.Text = "Buy Now!"
        '
        'lbl_Msg
        '
        Me.lbl_Msg.AutoSize = False
        Me.lbl_Msg.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_Msg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.lbl_Msg.Location = New System.Drawing.Point(50, 5)
        Me.lbl_Msg.Name = "lbl_Msg"
        Me.lbl_Msg.Size = New System.Drawing.Size(381, 78)
        Me.lbl_Msg.Text = "Label1"
        Me.lbl_Msg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.alert2
        Me.PictureBox1.Location = New System.Drawing.Point(12, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'MsgFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btn_OK
        Me.ClientSize = New System.Drawing.Size(443, 137)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lbl_Msg)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MsgFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alert!"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents btn_OK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btn_Buy As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lbl_Msg As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
