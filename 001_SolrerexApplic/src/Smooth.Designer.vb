<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Smooth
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_avg_width = New System.Windows.Forms.Label()
        Me.lbl_avg_smooth = New System.Windows.Forms.Label()
        Me.HSc_Smooth_AVG = New System.Windows.Forms.HScrollBar()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.VScB_BIN_Fact = New System.Windows.Forms.VScrollBar()
        Me.lbl_BIN_rgt = New System.Windows.Forms.Label()
        Me.lbl_BIN_mid = New System.Windows.Forms.Label()
        Me.lbl_BIN_lft = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_BIN_deg = New System.Windows.Forms.Label()
        Me.HSc_Smooth_BIN = New System.Windows.Forms.HScrollBar()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_data_right = New System.Windows.Forms.Label()
        Me.HScB_SG_PtsR = New System.Windows.Forms.HScrollBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_data_left = New System.Windows.Forms.Label()
        Me.HScB_SG_PtsL = New System.Windows.Forms.HScrollBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmB_Order = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(167, 178)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Ok.Location = New System.Drawing.Point(3, 3)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(67, 23)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "OK"
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(76, 3)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(67, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(5, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(311, 171)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lbl_avg_width)
        Me.TabPage1.Controls.Add(Me.lbl_avg_smooth)
        Me.TabPage1.Controls.Add(Me.HSc_Smooth_AVG)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(303, 145)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Adjacent-Averaging"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Degree of Smoothing"
        '
        'lbl_avg_width
        '
        Me.lbl_avg_width.AutoSize = True
        Me.lbl_avg_width.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_avg_width.Location = New System.Drawing.Point(146, 90)
        Me.lbl_avg_width.Name = "lbl_avg_width"
        Me.lbl_avg_width.Size = New System.Drawing.Size(15, 16)
        Me.lbl_avg_width.TabIndex = 6
        Me.lbl_avg_width.Text = "5"
        '
        'lbl_avg_smooth
        '
        Me.lbl_avg_smooth.AutoSize = True
        Me.lbl_avg_smooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_avg_smooth.Location = New System.Drawing.Point(23, 90)
        Me.lbl_avg_smooth.Name = "lbl_avg_smooth"
        Me.lbl_avg_smooth.Size = New System.Drawing.Size(117, 16)
        Me.lbl_avg_smooth.TabIndex = 5
        Me.lbl_avg_smooth.Text = "Filter-Width (2n+1):"
        '
        'HSc_Smooth_AVG
        '
        Me.HSc_Smooth_AVG.Location = New System.Drawing.Point(26, 44)
        Me.HSc_Smooth_AVG.Maximum = 109
        Me.HSc_Smooth_AVG.Minimum = 1
        Me.HSc_Smooth_AVG.Name = "HSc_Smooth_AVG"
        Me.HSc_Smooth_AVG.Size = New System.Drawing.Size(244, 20)
        Me.HSc_Smooth_AVG.TabIndex = 4
        Me.HSc_Smooth_AVG.Value = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(303, 145)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Weighted-Averaging"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VScB_BIN_Fact)
        Me.GroupBox3.Controls.Add(Me.lbl_BIN_rgt)
        Me.GroupBox3.Controls.Add(Me.lbl_BIN_mid)
        Me.GroupBox3.Controls.Add(Me.lbl_BIN_lft)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 72)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(290, 66)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Weighting Factors"
        '
        'VScB_BIN_Fact
        '
        Me.VScB_BIN_Fact.LargeChange = 1
        Me.VScB_BIN_Fact.Location = New System.Drawing.Point(254, 28)
        Me.VScB_BIN_Fact.Maximum = 10
        Me.VScB_BIN_Fact.Minimum = 3
        Me.VScB_BIN_Fact.Name = "VScB_BIN_Fact"
        Me.VScB_BIN_Fact.Size = New System.Drawing.Size(16, 28)
        Me.VScB_BIN_Fact.TabIndex = 24
        Me.VScB_BIN_Fact.Value = 4
        '
        'lbl_BIN_rgt
        '
        Me.lbl_BIN_rgt.AutoSize = True
        Me.lbl_BIN_rgt.Location = New System.Drawing.Point(188, 43)
        Me.lbl_BIN_rgt.Name = "lbl_BIN_rgt"
        Me.lbl_BIN_rgt.Size = New System.Drawing.Size(24, 13)
        Me.lbl_BIN_rgt.TabIndex = 23
        Me.lbl_BIN_rgt.Text = "1/4"
        '
        'lbl_BIN_mid
        '
        Me.lbl_BIN_mid.AutoSize = True
        Me.lbl_BIN_mid.Location = New System.Drawing.Point(109, 43)
        Me.lbl_BIN_mid.Name = "lbl_BIN_mid"
        Me.lbl_BIN_mid.Size = New System.Drawing.Size(24, 13)
        Me.lbl_BIN_mid.TabIndex = 22
        Me.lbl_BIN_mid.Text = "1/2"
        '
        'lbl_BIN_lft
        '
        Me.lbl_BIN_lft.AutoSize = True
        Me.lbl_BIN_lft.Location = New System.Drawing.Point(24, 43)
        Me.lbl_BIN_lft.Name = "lbl_BIN_lft"
        Me.lbl_BIN_lft.Size = New System.Drawing.Size(24, 13)
        Me.lbl_BIN_lft.TabIndex = 21
        Me.lbl_BIN_lft.Text = "1/4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(175, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "data(i+1)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(103, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "data(i)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "data(i-1)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl_BIN_deg)
        Me.GroupBox2.Controls.Add(Me.HSc_Smooth_BIN)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 60)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Degree of Smoothing"
        '
        'lbl_BIN_deg
        '
        Me.lbl_BIN_deg.AutoSize = True
        Me.lbl_BIN_deg.Location = New System.Drawing.Point(254, 28)
        Me.lbl_BIN_deg.Name = "lbl_BIN_deg"
        Me.lbl_BIN_deg.Size = New System.Drawing.Size(19, 13)
        Me.lbl_BIN_deg.TabIndex = 10
        Me.lbl_BIN_deg.Text = "2"
        '
        'HSc_Smooth_BIN
        '
        Me.HSc_Smooth_BIN.Location = New System.Drawing.Point(14, 25)
        Me.HSc_Smooth_BIN.Maximum = 109
        Me.HSc_Smooth_BIN.Minimum = 1
        Me.HSc_Smooth_BIN.Name = "HSc_Smooth_BIN"
        Me.HSc_Smooth_BIN.Size = New System.Drawing.Size(227, 20)
        Me.HSc_Smooth_BIN.TabIndex = 6
        Me.HSc_Smooth_BIN.Value = 2
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.CmB_Order)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(303, 145)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = " Savitzky-Golay"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_data_right)
        Me.GroupBox1.Controls.Add(Me.HScB_SG_PtsR)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lbl_data_left)
        Me.GroupBox1.Controls.Add(Me.HScB_SG_PtsL)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 78)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filter Width/Window"
        '
        'lbl_data_right
        '
        Me.lbl_data_right.AutoSize = True
        Me.lbl_data_right.Location = New System.Drawing.Point(260, 53)
        Me.lbl_data_right.Name = "lbl_data_right"
        Me.lbl_data_right.Size = New System.Drawing.Size(13, 13)
        Me.lbl_data_right.TabIndex = 12
        Me.lbl_data_right.Text = "4"
        '
        'HScB_SG_PtsR
        '
        Me.HScB_SG_PtsR.Location = New System.Drawing.Point(105, 49)
        Me.HScB_SG_PtsR.Maximum = 73
        Me.HScB_SG_PtsR.Name = "HScB_SG_PtsR"
        Me.HScB_SG_PtsR.Size = New System.Drawing.Size(143, 20)
        Me.HScB_SG_PtsR.TabIndex = 11
        Me.HScB_SG_PtsR.Value = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Data points right:"
        '
        'lbl_data_left
        '
        Me.lbl_data_left.AutoSize = True
        Me.lbl_data_left.Location = New System.Drawing.Point(260, 25)
        Me.lbl_data_left.Name = "lbl_data_left"
        Me.lbl_data_left.Size = New System.Drawing.Size(13, 13)
        Me.lbl_data_left.TabIndex = 9
        Me.lbl_data_left.Text = "4"
        '
        'HScB_SG_PtsL
        '
        Me.HScB_SG_PtsL.Location = New System.Drawing.Point(105, 21)
        Me.HScB_SG_PtsL.Maximum = 73
        Me.HScB_SG_PtsL.Name = "HScB_SG_PtsL"
        Me.HScB_SG_PtsL.Size = New System.Drawing.Size(143, 20)
        Me.HScB_SG_PtsL.TabIndex = 8
        Me.HScB_SG_PtsL.Value = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Data points left:"
        '
        'CmB_Order
        '
        Me.CmB_Order.FormattingEnabled = True
        Me.CmB_Order.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.CmB_Order.Location = New System.Drawing.Point(124, 96)
        Me.CmB_Order.Name = "CmB_Order"
        Me.CmB_Order.Size = New System.Drawing.Size(41, 21)
        Me.CmB_Order.TabIndex = 5
        Me.CmB_Order.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Order of polynomial:"
        '
        'Smooth
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(320, 210)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Smooth"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Smoothing"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_avg_width As System.Windows.Forms.Label
    Friend WithEvents lbl_avg_smooth As System.Windows.Forms.Label
    Friend WithEvents HSc_Smooth_AVG As System.Windows.Forms.HScrollBar
    Friend WithEvents CmB_Order As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_data_right As System.Windows.Forms.Label
    Friend WithEvents HScB_SG_PtsR As System.Windows.Forms.HScrollBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_data_left As System.Windows.Forms.Label
    Friend WithEvents HScB_SG_PtsL As System.Windows.Forms.HScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents VScB_BIN_Fact As System.Windows.Forms.VScrollBar
    Friend WithEvents lbl_BIN_rgt As System.Windows.Forms.Label
    Friend WithEvents lbl_BIN_mid As System.Windows.Forms.Label
    Friend WithEvents lbl_BIN_lft As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_BIN_deg As System.Windows.Forms.Label
    Friend WithEvents HSc_Smooth_BIN As System.Windows.Forms.HScrollBar
End Class
