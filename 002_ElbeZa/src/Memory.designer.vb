<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Memory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GBx_Fram_Tst = New System.Windows.Forms.GroupBox()
        Me.cmd_read = New System.Windows.Forms.Button()
        Me.txt_Byte = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_addr_rd = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmd_write = New System.Windows.Forms.Button()
        Me.xfer_Byte = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_addr_wr = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.cmd_Test = New System.Windows.Forms.Button()
        Me.cmd_Fill = New System.Windows.Forms.Button()
        Me.GBx_Fram_Tst.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBx_Fram_Tst
        '
        Me.GBx_Fram_Tst.Controls.Add(Me.cmd_read)
        Me.GBx_Fram_Tst.Controls.Add(Me.txt_Byte)
        Me.GBx_Fram_Tst.Controls.Add(Me.Label8)
        Me.GBx_Fram_Tst.Controls.Add(Me.txt_addr_rd)
        Me.GBx_Fram_Tst.Controls.Add(Me.Label7)
        Me.GBx_Fram_Tst.Location = New System.Drawing.Point(9, 5)
        Me.GBx_Fram_Tst.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBx_Fram_Tst.Name = "GBx_Fram_Tst"
        Me.GBx_Fram_Tst.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBx_Fram_Tst.Size = New System.Drawing.Size(510, 83)
        Me.GBx_Fram_Tst.TabIndex = 3
        Me.GBx_Fram_Tst.TabStop = False
        Me.GBx_Fram_Tst.Text = "Read Test"
        '
        'cmd_read
        '
        Me.cmd_read.Location = New System.Drawing.Point(426, 32)
        Me.cmd_read.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_read.Name = "cmd_read"
        Me.cmd_read.Size = New System.Drawing.Size(75, 34)
        Me.cmd_read.TabIndex = 16
        Me.cmd_read.Text = "&Read"
        Me.cmd_read.UseVisualStyleBackColor = True
        '
        'txt_Byte
        '
        Me.txt_Byte.Location = New System.Drawing.Point(357, 35)
        Me.txt_Byte.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_Byte.MaxLength = 4
        Me.txt_Byte.Name = "txt_Byte"
        Me.txt_Byte.ReadOnly = True
        Me.txt_Byte.Size = New System.Drawing.Size(34, 26)
        Me.txt_Byte.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(218, 40)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(135, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Received Byte: 0x"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_addr_rd
        '
        Me.txt_addr_rd.BackColor = System.Drawing.SystemColors.Menu
        Me.txt_addr_rd.Location = New System.Drawing.Point(112, 35)
        Me.txt_addr_rd.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_addr_rd.MaxLength = 4
        Me.txt_addr_rd.Name = "txt_addr_rd"
        Me.txt_addr_rd.Size = New System.Drawing.Size(49, 26)
        Me.txt_addr_rd.TabIndex = 11
        Me.txt_addr_rd.Text = "0000"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(21, 40)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Address: 0x"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd_write)
        Me.GroupBox1.Controls.Add(Me.xfer_Byte)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_addr_wr)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 97)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(510, 83)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Write Test"
        '
        'cmd_write
        '
        Me.cmd_write.Location = New System.Drawing.Point(426, 34)
        Me.cmd_write.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_write.Name = "cmd_write"
        Me.cmd_write.Size = New System.Drawing.Size(75, 34)
        Me.cmd_write.TabIndex = 16
        Me.cmd_write.Text = "&Write"
        Me.cmd_write.UseVisualStyleBackColor = True
        '
        'xfer_Byte
        '
        Me.xfer_Byte.Location = New System.Drawing.Point(357, 34)
        Me.xfer_Byte.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.xfer_Byte.MaxLength = 4
        Me.xfer_Byte.Name = "xfer_Byte"
        Me.xfer_Byte.Size = New System.Drawing.Size(34, 26)
        Me.xfer_Byte.TabIndex = 15
        Me.xfer_Byte.Text = "FF"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(224, 42)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Transfer-Byte:  0x"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_addr_wr
        '
        Me.txt_addr_wr.BackColor = System.Drawing.SystemColors.Menu
        Me.txt_addr_wr.Location = New System.Drawing.Point(112, 37)
        Me.txt_addr_wr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_addr_wr.MaxLength = 4
        Me.txt_addr_wr.Name = "txt_addr_wr"
        Me.txt_addr_wr.Size = New System.Drawing.Size(49, 26)
        Me.txt_addr_wr.TabIndex = 11
        Me.txt_addr_wr.Text = "0000"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(21, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 20)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Address: 0x"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.41629!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.58371!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_Fill, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_Test, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(100, 192)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(326, 5)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(90, 35)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "&Close"
        '
        'cmd_Test
        '
        Me.cmd_Test.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_Test.Location = New System.Drawing.Point(113, 5)
        Me.cmd_Test.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_Test.Name = "cmd_Test"
        Me.cmd_Test.Size = New System.Drawing.Size(96, 35)
        Me.cmd_Test.TabIndex = 7
        Me.cmd_Test.Text = "&Test Mem"
        Me.cmd_Test.UseVisualStyleBackColor = True
        '
        'cmd_Fill
        '
        Me.cmd_Fill.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_Fill.Location = New System.Drawing.Point(221, 5)
        Me.cmd_Fill.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_Fill.Name = "cmd_Fill"
        Me.cmd_Fill.Size = New System.Drawing.Size(96, 35)
        Me.cmd_Fill.TabIndex = 6
        Me.cmd_Fill.Text = "&Fill Mem"
        Me.cmd_Fill.UseVisualStyleBackColor = True
        '
        'Memory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(526, 242)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GBx_Fram_Tst)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Memory"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memory Check"
        Me.GBx_Fram_Tst.ResumeLayout(False)
        Me.GBx_Fram_Tst.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBx_Fram_Tst As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_read As System.Windows.Forms.Button
    Friend WithEvents txt_Byte As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_addr_rd As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_write As System.Windows.Forms.Button
    Friend WithEvents xfer_Byte As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_addr_wr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cmd_Test As System.Windows.Forms.Button
    Friend WithEvents cmd_Fill As System.Windows.Forms.Button
End Class
