<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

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
        Me.KryptonCheckBox1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonCheckBox2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonCheckBox3 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonCheckBox4 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonCheckBox5 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonCheckBox6 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txt = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.SuspendLayout()
        '
        'KryptonCheckBox1
        '
        Me.KryptonCheckBox1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KryptonCheckBox1.Location = New System.Drawing.Point(12, 12)
        Me.KryptonCheckBox1.Name = "KryptonCheckBox1"
        Me.KryptonCheckBox1.Size = New System.Drawing.Size(47, 20)
        Me.KryptonCheckBox1.TabIndex = 0
        Me.KryptonCheckBox1.Text = "MB"
        Me.KryptonCheckBox1.Values.Text = "MB"
        '
        'KryptonCheckBox2
        '
        Me.KryptonCheckBox2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KryptonCheckBox2.Location = New System.Drawing.Point(12, 38)
        Me.KryptonCheckBox2.Name = "KryptonCheckBox2"
        Me.KryptonCheckBox2.Size = New System.Drawing.Size(50, 20)
        Me.KryptonCheckBox2.TabIndex = 1
        Me.KryptonCheckBox2.Text = "KryptonCheckBox2"
        Me.KryptonCheckBox2.Values.Text = "Irish TV3 (100520)"
        '
        'KryptonCheckBox3
        '
        Me.KryptonCheckBox3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KryptonCheckBox3.Location = New System.Drawing.Point(12, 64)
        Me.KryptonCheckBox3.Name = "KryptonCheckBox3"
        Me.KryptonCheckBox3.Size = New System.Drawing.Size(50, 20)
        Me.KryptonCheckBox3.TabIndex = 2
        Me.KryptonCheckBox3.Text = "IDE"
        Me.KryptonCheckBox3.Values.Text = "IDE"
        '
        'KryptonCheckBox4
        '
        Me.KryptonCheckBox4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KryptonCheckBox4.Location = New System.Drawing.Point(12, 90)
        Me.KryptonCheckBox4.Name = "KryptonCheckBox4"
        Me.KryptonCheckBox4.Size = New System.Drawing.Size(86, 20)
        Me.KryptonCheckBox4.TabIndex = 3
        Me.KryptonCheckBox4.Text = "Motherboard"
        Me.KryptonCheckBox4.Values.Text = "Motherboard"
        '
        'KryptonCheckBox5
        '
        Me.KryptonCheckBox5.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KryptonCheckBox5.Location = New System.Drawing.Point(12, 116)
        Me.KryptonCheckBox5.Name = "KryptonCheckBox5"
        Me.KryptonCheckBox5.Size = New System.Drawing.Size(46, 20)
        Me.KryptonCheckBox5.TabIndex = 4
        Me.KryptonCheckBox5.Text = "MAC"
        Me.KryptonCheckBox5.Values.Text = "MAC"
        '
        'KryptonCheckBox6
        '
        Me.KryptonCheckBox6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.KryptonCheckBox6.Location = New System.Drawing.Point(12, 142)
        Me.KryptonCheckBox6.Name = "KryptonCheckBox6"
        Me.KryptonCheckBox6.Size = New System.Drawing.Size(39, 20)
        Me.KryptonCheckBox6.TabIndex = 5
        Me.KryptonCheckBox6.Text = "NICs"
        Me.KryptonCheckBox6.Values.Text = "NICs"
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(165, 12)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(261, 20)
        Me.txt.TabIndex = 6
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 187)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.KryptonCheckBox6)
        Me.Controls.Add(Me.KryptonCheckBox5)
        Me.Controls.Add(Me.KryptonCheckBox4)
        Me.Controls.Add(Me.KryptonCheckBox3)
        Me.Controls.Add(Me.KryptonCheckBox2)
        Me.Controls.Add(Me.KryptonCheckBox1)
        Me.Name = "Form2"
        Me.Text = "Hardware"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KryptonCheckBox1 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonCheckBox2 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonCheckBox3 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonCheckBox4 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonCheckBox5 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonCheckBox6 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txt As ComponentFactory.Krypton.Toolkit.KryptonTextBox
End Class
