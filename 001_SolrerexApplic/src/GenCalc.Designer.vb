<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GenCalc
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GBox_Source = New System.Windows.Forms.GroupBox()
        Me.RB_Division = New System.Windows.Forms.RadioButton()
        Me.RB_Multiply = New System.Windows.Forms.RadioButton()
        Me.RB_Subtract = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbl_File = New System.Windows.Forms.Label()
        Me.CBox_Reverse = New System.Windows.Forms.CheckBox()
        Me.But_File = New System.Windows.Forms.Button()
        Me.lbl_slope = New System.Windows.Forms.Label()
        Me.lbl_offset = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HScB_Slope = New System.Windows.Forms.HScrollBar()
        Me.HScB_Offset = New System.Windows.Forms.HScrollBar()
        Me.RB_File = New System.Windows.Forms.RadioButton()
        Me.RB_Constant = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Txt_HiBin = New System.Windows.Forms.TextBox()
        Me.Txt_LoBin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkBox_ROI = New System.Windows.Forms.CheckBox()
        Me.RB_NormMax = New System.Windows.Forms.RadioButton()
        Me.RB_NormArea = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_NormFile = New System.Windows.Forms.RadioButton()
        Me.RB_NormRaw = New System.Windows.Forms.RadioButton()
        Me.RB_NormNone = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PB_Plot = New System.Windows.Forms.PictureBox()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Preview = New System.Windows.Forms.Button()
        Me.lbl_minval = New System.Windows.Forms.Label()
        Me.lbl_maxval = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.GBox_Source.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_Plot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBox_Source
        '
        Me.GBox_Source.Controls.Add(Me.RB_Division)
        Me.GBox_Source.Controls.Add(Me.RB_Multiply)
        Me.GBox_Source.Controls.Add(Me.RB_Subtract)
        Me.GBox_Source.Location = New System.Drawing.Point(7, 7)
        Me.GBox_Source.Name = "GBox_Source"
        Me.GBox_Source.Size = New System.Drawing.Size(301, 46)
        Me.GBox_Source.TabIndex = 1
        Me.GBox_Source.TabStop = False
        Me.GBox_Source.Text = "Title"
        '
        'RB_Division
        '
        Me.RB_Division.AutoSize = True
        Me.RB_Division.Location = New System.Drawing.Point(241, 19)
        Me.RB_Division.Name = "RB_Division"
        Me.RB_Division.Size = New System.Drawing.Size(55, 17)
        Me.RB_Division.TabIndex = 2
        Me.RB_Division.TabStop = True
        Me.RB_Division.Text = "Divide"
        Me.RB_Division.UseVisualStyleBackColor = True
        '
        'RB_Multiply
        '
        Me.RB_Multiply.AutoSize = True
        Me.RB_Multiply.Location = New System.Drawing.Point(125, 19)
        Me.RB_Multiply.Name = "RB_Multiply"
        Me.RB_Multiply.Size = New System.Drawing.Size(60, 17)
        Me.RB_Multiply.TabIndex = 1
        Me.RB_Multiply.TabStop = True
        Me.RB_Multiply.Text = "Multiply"
        Me.RB_Multiply.UseVisualStyleBackColor = True
        '
        'RB_Subtract
        '
        Me.RB_Subtract.AutoSize = True
        Me.RB_Subtract.Checked = True
        Me.RB_Subtract.Location = New System.Drawing.Point(15, 19)
        Me.RB_Subtract.Name = "RB_Subtract"
        Me.RB_Subtract.Size = New System.Drawing.Size(65, 17)
        Me.RB_Subtract.TabIndex = 0
        Me.RB_Subtract.TabStop = True
        Me.RB_Subtract.Text = "Subtract"
        Me.RB_Subtract.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(11, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(297, 176)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.lbl_File)
        Me.TabPage1.Controls.Add(Me.CBox_Reverse)
        Me.TabPage1.Controls.Add(Me.But_File)
        Me.TabPage1.Controls.Add(Me.lbl_slope)
        Me.TabPage1.Controls.Add(Me.lbl_offset)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.HScB_Slope)
        Me.TabPage1.Controls.Add(Me.HScB_Offset)
        Me.TabPage1.Controls.Add(Me.RB_File)
        Me.TabPage1.Controls.Add(Me.RB_Constant)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(289, 150)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Settings"
        '
        'lbl_File
        '
        Me.lbl_File.AutoSize = True
        Me.lbl_File.Location = New System.Drawing.Point(75, 100)
        Me.lbl_File.Name = "lbl_File"
        Me.lbl_File.Size = New System.Drawing.Size(54, 13)
        Me.lbl_File.TabIndex = 10
        Me.lbl_File.Text = "File Name"
        '
        'CBox_Reverse
        '
        Me.CBox_Reverse.AutoSize = True
        Me.CBox_Reverse.Enabled = False
        Me.CBox_Reverse.Location = New System.Drawing.Point(26, 125)
        Me.CBox_Reverse.Name = "CBox_Reverse"
        Me.CBox_Reverse.Size = New System.Drawing.Size(240, 17)
        Me.CBox_Reverse.TabIndex = 9
        Me.CBox_Reverse.Text = "Reverse ('Loaded Data' Operator 'Raw Data')"
        Me.CBox_Reverse.UseVisualStyleBackColor = True
        '
        'But_File
        '
        Me.But_File.Enabled = False
        Me.But_File.Location = New System.Drawing.Point(212, 96)
        Me.But_File.Name = "But_File"
        Me.But_File.Size = New System.Drawing.Size(70, 20)
        Me.But_File.TabIndex = 8
        Me.But_File.Text = "Load &Data"
        Me.But_File.UseVisualStyleBackColor = True
        '
        'lbl_slope
        '
        Me.lbl_slope.AutoSize = True
        Me.lbl_slope.Location = New System.Drawing.Point(234, 62)
        Me.lbl_slope.Name = "lbl_slope"
        Me.lbl_slope.Size = New System.Drawing.Size(37, 13)
        Me.lbl_slope.TabIndex = 7
        Me.lbl_slope.Text = "32768"
        '
        'lbl_offset
        '
        Me.lbl_offset.AutoSize = True
        Me.lbl_offset.Location = New System.Drawing.Point(234, 32)
        Me.lbl_offset.Name = "lbl_offset"
        Me.lbl_offset.Size = New System.Drawing.Size(37, 13)
        Me.lbl_offset.TabIndex = 6
        Me.lbl_offset.Text = "32768"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Factor:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Offset:"
        '
        'HScB_Slope
        '
        Me.HScB_Slope.LargeChange = 20
        Me.HScB_Slope.Location = New System.Drawing.Point(63, 60)
        Me.HScB_Slope.Minimum = -100
        Me.HScB_Slope.Name = "HScB_Slope"
        Me.HScB_Slope.Size = New System.Drawing.Size(168, 18)
        Me.HScB_Slope.TabIndex = 3
        '
        'HScB_Offset
        '
        Me.HScB_Offset.LargeChange = 20
        Me.HScB_Offset.Location = New System.Drawing.Point(63, 30)
        Me.HScB_Offset.Minimum = -100
        Me.HScB_Offset.Name = "HScB_Offset"
        Me.HScB_Offset.Size = New System.Drawing.Size(168, 18)
        Me.HScB_Offset.TabIndex = 2
        '
        'RB_File
        '
        Me.RB_File.AutoSize = True
        Me.RB_File.Location = New System.Drawing.Point(7, 98)
        Me.RB_File.Name = "RB_File"
        Me.RB_File.Size = New System.Drawing.Size(72, 17)
        Me.RB_File.TabIndex = 1
        Me.RB_File.Text = "File/Data:"
        Me.RB_File.UseVisualStyleBackColor = True
        '
        'RB_Constant
        '
        Me.RB_Constant.AutoSize = True
        Me.RB_Constant.Checked = True
        Me.RB_Constant.Location = New System.Drawing.Point(7, 7)
        Me.RB_Constant.Name = "RB_Constant"
        Me.RB_Constant.Size = New System.Drawing.Size(100, 17)
        Me.RB_Constant.TabIndex = 0
        Me.RB_Constant.TabStop = True
        Me.RB_Constant.Text = "Constant Factor"
        Me.RB_Constant.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.RB_NormMax)
        Me.TabPage2.Controls.Add(Me.RB_NormArea)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(289, 150)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Normalize"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Txt_HiBin)
        Me.GroupBox2.Controls.Add(Me.Txt_LoBin)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ChkBox_ROI)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(276, 69)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'Txt_HiBin
        '
        Me.Txt_HiBin.Location = New System.Drawing.Point(212, 42)
        Me.Txt_HiBin.Name = "Txt_HiBin"
        Me.Txt_HiBin.Size = New System.Drawing.Size(36, 20)
        Me.Txt_HiBin.TabIndex = 8
        Me.Txt_HiBin.Text = "1234"
        '
        'Txt_LoBin
        '
        Me.Txt_LoBin.Location = New System.Drawing.Point(96, 42)
        Me.Txt_LoBin.Name = "Txt_LoBin"
        Me.Txt_LoBin.Size = New System.Drawing.Size(36, 20)
        Me.Txt_LoBin.TabIndex = 7
        Me.Txt_LoBin.Text = "1234"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(155, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "ending at"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "starting at"
        '
        'ChkBox_ROI
        '
        Me.ChkBox_ROI.AutoSize = True
        Me.ChkBox_ROI.Location = New System.Drawing.Point(14, 19)
        Me.ChkBox_ROI.Name = "ChkBox_ROI"
        Me.ChkBox_ROI.Size = New System.Drawing.Size(118, 17)
        Me.ChkBox_ROI.TabIndex = 4
        Me.ChkBox_ROI.Text = "User defined region"
        Me.ChkBox_ROI.UseVisualStyleBackColor = True
        '
        'RB_NormMax
        '
        Me.RB_NormMax.AutoSize = True
        Me.RB_NormMax.Location = New System.Drawing.Point(145, 55)
        Me.RB_NormMax.Name = "RB_NormMax"
        Me.RB_NormMax.Size = New System.Drawing.Size(133, 17)
        Me.RB_NormMax.TabIndex = 2
        Me.RB_NormMax.TabStop = True
        Me.RB_NormMax.Text = "Normalize on Maximum"
        Me.RB_NormMax.UseVisualStyleBackColor = True
        '
        'RB_NormArea
        '
        Me.RB_NormArea.AutoSize = True
        Me.RB_NormArea.Checked = True
        Me.RB_NormArea.Location = New System.Drawing.Point(17, 55)
        Me.RB_NormArea.Name = "RB_NormArea"
        Me.RB_NormArea.Size = New System.Drawing.Size(111, 17)
        Me.RB_NormArea.TabIndex = 1
        Me.RB_NormArea.TabStop = True
        Me.RB_NormArea.Text = "Normalize on Area"
        Me.RB_NormArea.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_NormFile)
        Me.GroupBox1.Controls.Add(Me.RB_NormRaw)
        Me.GroupBox1.Controls.Add(Me.RB_NormNone)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(276, 49)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RB_NormFile
        '
        Me.RB_NormFile.AutoSize = True
        Me.RB_NormFile.Location = New System.Drawing.Point(185, 17)
        Me.RB_NormFile.Name = "RB_NormFile"
        Me.RB_NormFile.Size = New System.Drawing.Size(87, 17)
        Me.RB_NormFile.TabIndex = 2
        Me.RB_NormFile.TabStop = True
        Me.RB_NormFile.Text = "Loaded Data"
        Me.RB_NormFile.UseVisualStyleBackColor = True
        '
        'RB_NormRaw
        '
        Me.RB_NormRaw.AutoSize = True
        Me.RB_NormRaw.Location = New System.Drawing.Point(89, 17)
        Me.RB_NormRaw.Name = "RB_NormRaw"
        Me.RB_NormRaw.Size = New System.Drawing.Size(73, 17)
        Me.RB_NormRaw.TabIndex = 1
        Me.RB_NormRaw.TabStop = True
        Me.RB_NormRaw.Text = "Raw Data"
        Me.RB_NormRaw.UseVisualStyleBackColor = True
        '
        'RB_NormNone
        '
        Me.RB_NormNone.AutoSize = True
        Me.RB_NormNone.Checked = True
        Me.RB_NormNone.Location = New System.Drawing.Point(11, 17)
        Me.RB_NormNone.Name = "RB_NormNone"
        Me.RB_NormNone.Size = New System.Drawing.Size(51, 17)
        Me.RB_NormNone.TabIndex = 0
        Me.RB_NormNone.TabStop = True
        Me.RB_NormNone.Text = "None"
        Me.RB_NormNone.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.ReshowDelay = 100
        '
        'PB_Plot
        '
        Me.PB_Plot.Location = New System.Drawing.Point(325, 12)
        Me.PB_Plot.Name = "PB_Plot"
        Me.PB_Plot.Size = New System.Drawing.Size(320, 259)
        Me.PB_Plot.TabIndex = 7
        Me.PB_Plot.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_Plot, "Preview of results")
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Ok.Location = New System.Drawing.Point(4, 4)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(60, 23)
        Me.Button_Ok.TabIndex = 4
        Me.Button_Ok.Text = "&Ok"
        '
        'Button_Preview
        '
        Me.Button_Preview.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Preview.Location = New System.Drawing.Point(72, 4)
        Me.Button_Preview.Name = "Button_Preview"
        Me.Button_Preview.Size = New System.Drawing.Size(60, 23)
        Me.Button_Preview.TabIndex = 6
        Me.Button_Preview.Text = "&Preview"
        Me.Button_Preview.UseVisualStyleBackColor = True
        '
        'lbl_minval
        '
        Me.lbl_minval.AutoSize = True
        Me.lbl_minval.Location = New System.Drawing.Point(341, 26)
        Me.lbl_minval.Name = "lbl_minval"
        Me.lbl_minval.Size = New System.Drawing.Size(39, 13)
        Me.lbl_minval.TabIndex = 8
        Me.lbl_minval.Text = "Label5"
        '
        'lbl_maxval
        '
        Me.lbl_maxval.AutoSize = True
        Me.lbl_maxval.Location = New System.Drawing.Point(469, 26)
        Me.lbl_maxval.Name = "lbl_maxval"
        Me.lbl_maxval.Size = New System.Drawing.Size(39, 13)
        Me.lbl_maxval.TabIndex = 9
        Me.lbl_maxval.Text = "Label6"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Cancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Preview, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(103, 244)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(205, 32)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(140, 4)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(60, 23)
        Me.Button_Cancel.TabIndex = 8
        Me.Button_Cancel.Text = "&Cancel"
        '
        'GenCalc
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(657, 285)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.lbl_maxval)
        Me.Controls.Add(Me.lbl_minval)
        Me.Controls.Add(Me.PB_Plot)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GBox_Source)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GenCalc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Basic Calculations"
        Me.TopMost = True
        Me.GBox_Source.ResumeLayout(False)
        Me.GBox_Source.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PB_Plot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBox_Source As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Division As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Multiply As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Subtract As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents RB_File As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Constant As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HScB_Slope As System.Windows.Forms.HScrollBar
    Friend WithEvents HScB_Offset As System.Windows.Forms.HScrollBar
    Friend WithEvents CBox_Reverse As System.Windows.Forms.CheckBox
    Friend WithEvents But_File As System.Windows.Forms.Button
    Friend WithEvents lbl_slope As System.Windows.Forms.Label
    Friend WithEvents lbl_offset As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBox_ROI As System.Windows.Forms.CheckBox
    Friend WithEvents RB_NormMax As System.Windows.Forms.RadioButton
    Friend WithEvents RB_NormArea As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_NormFile As System.Windows.Forms.RadioButton
    Friend WithEvents RB_NormRaw As System.Windows.Forms.RadioButton
    Friend WithEvents RB_NormNone As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_HiBin As System.Windows.Forms.TextBox
    Friend WithEvents Txt_LoBin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_File As System.Windows.Forms.Label
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Preview As System.Windows.Forms.Button
    Friend WithEvents PB_Plot As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_minval As System.Windows.Forms.Label
    Friend WithEvents lbl_maxval As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
