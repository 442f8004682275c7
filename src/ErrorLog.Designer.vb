<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorLog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        AddHandler KryptonButton2.Click, AddressOf KryptonButton2_Click
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.cmdOK = New ComponentFactory.Krypton.Toolkit.KryptonButton
        Me.err_lst = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView
        Me.cError = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cFileName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cErrLog = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KryptonButton2 = New ComponentFactory.Krypton.Toolkit.KryptonButton
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.err_lst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = CType(22, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel1.Size = New System.Drawing.Size(654, 350)
        Me.KryptonPanel1.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 332.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonButton1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdOK, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.err_lst, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.KryptonButton2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(654, 350)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.KryptonButton1.Location = New System.Drawing.Point(350, 315)
        Me.KryptonButton1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(141, 25)
        Me.KryptonButton1.TabIndex = 1
        Me.KryptonButton1.Values.Text = "Send all errors to support team"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(497, 314)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(3, 5, 5, 5)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(141, 25)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Values.Text = "Close"
        '
        'err_lst
        '
        Me.err_lst.AllowUserToAddRows = False
        Me.err_lst.AllowUserToDeleteRows = False
        Me.err_lst.AllowUserToResizeRows = False
        Me.err_lst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cError, Me.cFileName, Me.cDesc, Me.cErrLog})
        Me.TableLayoutPanel1.SetColumnSpan(Me.err_lst, 3)
        Me.err_lst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.err_lst.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.err_lst.Location = New System.Drawing.Point(5, 5)
        Me.err_lst.Margin = New System.Windows.Forms.Padding(5)
        Me.err_lst.MultiSelect = False
        Me.err_lst.Name = "err_lst"
        Me.err_lst.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.err_lst.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.err_lst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.err_lst.Size = New System.Drawing.Size(644, 294)
        Me.err_lst.StandardTab = True
        Me.err_lst.TabIndex = 3
        '
        'cError
        '
        Me.cError.HeaderText = "Error"
        Me.cError.Name = "cError"
        Me.cError.Width = 80
        '
        'cFileName
        '
        Me.cFileName.HeaderText = "Task"
        Me.cFileName.Name = "cFileName"
        Me.cFileName.Width = 300
        '
        'cDesc
        '
        Me.cDesc.HeaderText = "Description"
        Me.cDesc.Name = "cDesc"
        Me.cDesc.Width = 400
        '
        'cErrLog
        '
        Me.cErrLog.HeaderText = "Information (do not save as txt, or in the clipboard)"
        Me.cErrLog.Name = "cErrLog"
        Me.cErrLog.Visible = False
        '
        'KryptonButton2
        '
        Me.KryptonButton2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.KryptonButton2.Location = New System.Drawing.Point(10, 315)
        Me.KryptonButton2.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me.KryptonButton2.Name = "KryptonButton2"
        Me.KryptonButton2.Size = New System.Drawing.Size(180, 25)
        Me.KryptonButton2.TabIndex = 4
        Me.KryptonButton2.Values.Text = "More details about errors"
        '
        'ErrorLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(654, 350)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.Name = "ErrorLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Error Log"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.err_lst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents err_lst As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents cError As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cErrLog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KryptonButton2 As ComponentFactory.Krypton.Toolkit.KryptonButton

End Class
