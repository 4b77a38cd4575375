<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Indexing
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_PSD_Curved = New System.Windows.Forms.RadioButton()
        Me.RB_PSD_NormaltoScatterRange = New System.Windows.Forms.RadioButton()
        Me.RB_PSD_NormaltoBeam = New System.Windows.Forms.RadioButton()
        Me.lbl_unit_Egy = New System.Windows.Forms.Label()
        Me.Text_Egy_Wlen = New System.Windows.Forms.TextBox()
        Me.lbl_Egy_Wlen = New System.Windows.Forms.Label()
        Me.HScB_Dist1 = New System.Windows.Forms.HScrollBar()
        Me.lbl_PSD1_Dist = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.HScB_ChWdth1 = New System.Windows.Forms.HScrollBar()
        Me.lbl_PSD1_ChWdth = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HScB_Offset1 = New System.Windows.Forms.HScrollBar()
        Me.lbl_PSD1_Offset = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComBox_Lattice = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComBox_Order = New System.Windows.Forms.ComboBox()
        Me.lbl_ref_marker = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbl_DSpacing = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicBox_PSD_Alignment = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PicBox_PSD_Alignment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_PSD_Curved)
        Me.GroupBox1.Controls.Add(Me.RB_PSD_NormaltoScatterRange)
        Me.GroupBox1.Controls.Add(Me.RB_PSD_NormaltoBeam)
        Me.GroupBox1.Controls.Add(Me.lbl_unit_Egy)
        Me.GroupBox1.Controls.Add(Me.Text_Egy_Wlen)
        Me.GroupBox1.Controls.Add(Me.lbl_Egy_Wlen)
        Me.GroupBox1.Controls.Add(Me.HScB_Dist1)
        Me.GroupBox1.Controls.Add(Me.lbl_PSD1_Dist)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.HScB_ChWdth1)
        Me.GroupBox1.Controls.Add(Me.lbl_PSD1_ChWdth)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.HScB_Offset1)
        Me.GroupBox1.Controls.Add(Me.lbl_PSD1_Offset)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(327, 173)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Instrument Parameters"
        '
        'RB_PSD_Curved
        '
        Me.RB_PSD_Curved.AutoSize = True
        Me.RB_PSD_Curved.Location = New System.Drawing.Point(232, 24)
        Me.RB_PSD_Curved.Name = "RB_PSD_Curved"
        Me.RB_PSD_Curved.Size = New System.Drawing.Size(84, 17)
        Me.RB_PSD_Curved.TabIndex = 26
        Me.RB_PSD_Curved.TabStop = True
        Me.RB_PSD_Curved.Text = "Curved PSD"
        Me.ToolTip1.SetToolTip(Me.RB_PSD_Curved, "All scattered x-rays are perpendicular to the registration plane")
        Me.RB_PSD_Curved.UseVisualStyleBackColor = True
        '
        'RB_PSD_NormaltoScatterRange
        '
        Me.RB_PSD_NormaltoScatterRange.AutoSize = True
        Me.RB_PSD_NormaltoScatterRange.Location = New System.Drawing.Point(124, 24)
        Me.RB_PSD_NormaltoScatterRange.Name = "RB_PSD_NormaltoScatterRange"
        Me.RB_PSD_NormaltoScatterRange.Size = New System.Drawing.Size(96, 17)
        Me.RB_PSD_NormaltoScatterRange.TabIndex = 25
        Me.RB_PSD_NormaltoScatterRange.TabStop = True
        Me.RB_PSD_NormaltoScatterRange.Text = "PSD_|_ Range"
        Me.ToolTip1.SetToolTip(Me.RB_PSD_NormaltoScatterRange, "Detector perpendicular to symmetry of scattered x-rays ")
        Me.RB_PSD_NormaltoScatterRange.UseVisualStyleBackColor = True
        '
        'RB_PSD_NormaltoBeam
        '
        Me.RB_PSD_NormaltoBeam.AutoSize = True
        Me.RB_PSD_NormaltoBeam.Checked = True
        Me.RB_PSD_NormaltoBeam.Location = New System.Drawing.Point(15, 24)
        Me.RB_PSD_NormaltoBeam.Name = "RB_PSD_NormaltoBeam"
        Me.RB_PSD_NormaltoBeam.Size = New System.Drawing.Size(94, 17)
        Me.RB_PSD_NormaltoBeam.TabIndex = 24
        Me.RB_PSD_NormaltoBeam.TabStop = True
        Me.RB_PSD_NormaltoBeam.Text = "PSD _|_ Beam"
        Me.ToolTip1.SetToolTip(Me.RB_PSD_NormaltoBeam, "Detector perpendicular to primary beam")
        Me.RB_PSD_NormaltoBeam.UseVisualStyleBackColor = True
        '
        'lbl_unit_Egy
        '
        Me.lbl_unit_Egy.AutoSize = True
        Me.lbl_unit_Egy.Location = New System.Drawing.Point(155, 149)
        Me.lbl_unit_Egy.Name = "lbl_unit_Egy"
        Me.lbl_unit_Egy.Size = New System.Drawing.Size(21, 13)
        Me.lbl_unit_Egy.TabIndex = 23
        Me.lbl_unit_Egy.Text = "nm"
        '
        'Text_Egy_Wlen
        '
        Me.Text_Egy_Wlen.Location = New System.Drawing.Point(83, 146)
        Me.Text_Egy_Wlen.Name = "Text_Egy_Wlen"
        Me.Text_Egy_Wlen.Size = New System.Drawing.Size(60, 20)
        Me.Text_Egy_Wlen.TabIndex = 22
        Me.Text_Egy_Wlen.Text = "0.1541800"
        '
        'lbl_Egy_Wlen
        '
        Me.lbl_Egy_Wlen.AutoSize = True
        Me.lbl_Egy_Wlen.Location = New System.Drawing.Point(12, 149)
        Me.lbl_Egy_Wlen.Name = "lbl_Egy_Wlen"
        Me.lbl_Egy_Wlen.Size = New System.Drawing.Size(65, 13)
        Me.lbl_Egy_Wlen.TabIndex = 21
        Me.lbl_Egy_Wlen.Text = "Wavelength"
        '
        'HScB_Dist1
        '
        Me.HScB_Dist1.LargeChange = 100
        Me.HScB_Dist1.Location = New System.Drawing.Point(232, 119)
        Me.HScB_Dist1.Maximum = 10099
        Me.HScB_Dist1.Minimum = 1000
        Me.HScB_Dist1.Name = "HScB_Dist1"
        Me.HScB_Dist1.Size = New System.Drawing.Size(90, 13)
        Me.HScB_Dist1.TabIndex = 20
        Me.HScB_Dist1.Value = 2800
        '
        'lbl_PSD1_Dist
        '
        Me.lbl_PSD1_Dist.AutoSize = True
        Me.lbl_PSD1_Dist.Location = New System.Drawing.Point(155, 119)
        Me.lbl_PSD1_Dist.Name = "lbl_PSD1_Dist"
        Me.lbl_PSD1_Dist.Size = New System.Drawing.Size(53, 13)
        Me.lbl_PSD1_Dist.TabIndex = 19
        Me.lbl_PSD1_Dist.Text = "280,0 mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Sample-to-detector distance:"
        '
        'HScB_ChWdth1
        '
        Me.HScB_ChWdth1.LargeChange = 100
        Me.HScB_ChWdth1.Location = New System.Drawing.Point(232, 89)
        Me.HScB_ChWdth1.Maximum = 90099
        Me.HScB_ChWdth1.Minimum = 1000
        Me.HScB_ChWdth1.Name = "HScB_ChWdth1"
        Me.HScB_ChWdth1.Size = New System.Drawing.Size(90, 13)
        Me.HScB_ChWdth1.TabIndex = 17
        Me.HScB_ChWdth1.Value = 5200
        '
        'lbl_PSD1_ChWdth
        '
        Me.lbl_PSD1_ChWdth.AutoSize = True
        Me.lbl_PSD1_ChWdth.Location = New System.Drawing.Point(155, 89)
        Me.lbl_PSD1_ChWdth.Name = "lbl_PSD1_ChWdth"
        Me.lbl_PSD1_ChWdth.Size = New System.Drawing.Size(51, 13)
        Me.lbl_PSD1_ChWdth.TabIndex = 16
        Me.lbl_PSD1_ChWdth.Text = "52,00 um"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Channel-width @1024 bins:"
        '
        'HScB_Offset1
        '
        Me.HScB_Offset1.LargeChange = 100
        Me.HScB_Offset1.Location = New System.Drawing.Point(232, 59)
        Me.HScB_Offset1.Maximum = 9099
        Me.HScB_Offset1.Name = "HScB_Offset1"
        Me.HScB_Offset1.Size = New System.Drawing.Size(90, 13)
        Me.HScB_Offset1.TabIndex = 14
        Me.HScB_Offset1.Value = 3100
        '
        'lbl_PSD1_Offset
        '
        Me.lbl_PSD1_Offset.AutoSize = True
        Me.lbl_PSD1_Offset.Location = New System.Drawing.Point(162, 59)
        Me.lbl_PSD1_Offset.Name = "lbl_PSD1_Offset"
        Me.lbl_PSD1_Offset.Size = New System.Drawing.Size(55, 13)
        Me.lbl_PSD1_Offset.TabIndex = 10
        Me.lbl_PSD1_Offset.Text = "3,100 deg"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Angular offset to primary beam:"
        Me.ToolTip1.SetToolTip(Me.Label5, "Angular offest of brimary beam to detector center")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ComBox_Lattice)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComBox_Order)
        Me.GroupBox2.Controls.Add(Me.lbl_ref_marker)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 191)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(327, 78)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Refrence"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(286, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "lattice"
        '
        'ComBox_Lattice
        '
        Me.ComBox_Lattice.FormattingEnabled = True
        Me.ComBox_Lattice.Location = New System.Drawing.Point(129, 45)
        Me.ComBox_Lattice.Name = "ComBox_Lattice"
        Me.ComBox_Lattice.Size = New System.Drawing.Size(151, 21)
        Me.ComBox_Lattice.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(56, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Order reflex of"
        '
        'ComBox_Order
        '
        Me.ComBox_Order.FormattingEnabled = True
        Me.ComBox_Order.Items.AddRange(New Object() {"1st", "2nd", "3rd", "4th", "5th", "6th", "7th", "8th"})
        Me.ComBox_Order.Location = New System.Drawing.Point(15, 45)
        Me.ComBox_Order.Name = "ComBox_Order"
        Me.ComBox_Order.Size = New System.Drawing.Size(40, 21)
        Me.ComBox_Order.TabIndex = 1
        '
        'lbl_ref_marker
        '
        Me.lbl_ref_marker.AutoSize = True
        Me.lbl_ref_marker.Location = New System.Drawing.Point(12, 20)
        Me.lbl_ref_marker.Name = "lbl_ref_marker"
        Me.lbl_ref_marker.Size = New System.Drawing.Size(202, 13)
        Me.lbl_ref_marker.TabIndex = 0
        Me.lbl_ref_marker.Text = "Marker at channel-no. xxxx references to:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_DSpacing)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(7, 275)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(327, 51)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Smeared Repeat-Distance"
        '
        'lbl_DSpacing
        '
        Me.lbl_DSpacing.AutoSize = True
        Me.lbl_DSpacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DSpacing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_DSpacing.Location = New System.Drawing.Point(200, 25)
        Me.lbl_DSpacing.Name = "lbl_DSpacing"
        Me.lbl_DSpacing.Size = New System.Drawing.Size(41, 18)
        Me.lbl_DSpacing.TabIndex = 1
        Me.lbl_DSpacing.Text = "none"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(186, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Calculated Lattice-Spacing:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(178, 332)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(156, 32)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Button_Ok
        '
        Me.Button_Ok.Location = New System.Drawing.Point(3, 3)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(70, 23)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "&Apply"
        Me.ToolTip1.SetToolTip(Me.Button_Ok, "Calculating the Repeat-Distance of different lattice types according to Bragg's l" & _
        "aw")
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(81, 3)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(70, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Cl&ose"
        Me.ToolTip1.SetToolTip(Me.Button_Cancel, "Close dialog box")
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'PicBox_PSD_Alignment
        '
        Me.PicBox_PSD_Alignment.Location = New System.Drawing.Point(0, 0)
        Me.PicBox_PSD_Alignment.Name = "PicBox_PSD_Alignment"
        Me.PicBox_PSD_Alignment.Size = New System.Drawing.Size(100, 50)
        Me.PicBox_PSD_Alignment.TabIndex = 0
        Me.PicBox_PSD_Alignment.TabStop = False
        '
        'Indexing
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(342, 373)
        Me.Controls.Add(Me.PicBox_PSD_Alignment)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Indexing"
        Me.Text = "Repeat Distance"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PicBox_PSD_Alignment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_PSD1_Offset As System.Windows.Forms.Label
    Friend WithEvents HScB_Offset1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_PSD1_ChWdth As System.Windows.Forms.Label
    Friend WithEvents HScB_ChWdth1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_PSD1_Dist As System.Windows.Forms.Label
    Friend WithEvents HScB_Dist1 As System.Windows.Forms.HScrollBar
    Friend WithEvents lbl_Egy_Wlen As System.Windows.Forms.Label
    Friend WithEvents Text_Egy_Wlen As System.Windows.Forms.TextBox
    Friend WithEvents lbl_unit_Egy As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComBox_Lattice As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComBox_Order As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ref_marker As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_DSpacing As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RB_PSD_Curved As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD_NormaltoScatterRange As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD_NormaltoBeam As System.Windows.Forms.RadioButton
    Friend WithEvents PicBox_PSD_Alignment As System.Windows.Forms.PictureBox
End Class
