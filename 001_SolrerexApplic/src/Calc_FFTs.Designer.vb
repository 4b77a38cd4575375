<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calc_FFTs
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Tab_Ctrl = New System.Windows.Forms.TabControl()
        Me.Tab_Type = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RB_Unwrap = New System.Windows.Forms.RadioButton()
        Me.RB_Phase = New System.Windows.Forms.RadioButton()
        Me.RB_Power = New System.Windows.Forms.RadioButton()
        Me.RB_Amplitude = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_IFFT = New System.Windows.Forms.RadioButton()
        Me.RB_FFT = New System.Windows.Forms.RadioButton()
        Me.Tab_Options = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Txt_Range = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ChkBox_AvgPhase = New System.Windows.Forms.CheckBox()
        Me.ChkBox_Half = New System.Windows.Forms.CheckBox()
        Me.ChkBox_Norm = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RB_Blackmann = New System.Windows.Forms.RadioButton()
        Me.RB_Hanning = New System.Windows.Forms.RadioButton()
        Me.RB_Hamming = New System.Windows.Forms.RadioButton()
        Me.RB_Triangular = New System.Windows.Forms.RadioButton()
        Me.RB_Bartlett = New System.Windows.Forms.RadioButton()
        Me.RB_Flat = New System.Windows.Forms.RadioButton()
        Me.RB_Rectangular = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lbl_region = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_Wname = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Tab_Ctrl.SuspendLayout()
        Me.Tab_Type.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Tab_Options.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(131, 311)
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
        Me.Button_Ok.Text = "C&alculate"
        Me.ToolTip1.SetToolTip(Me.Button_Ok, "Start calculation")
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(76, 3)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(67, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.Button_Cancel, "Exit")
        '
        'Tab_Ctrl
        '
        Me.Tab_Ctrl.Controls.Add(Me.Tab_Type)
        Me.Tab_Ctrl.Controls.Add(Me.Tab_Options)
        Me.Tab_Ctrl.Location = New System.Drawing.Point(7, 80)
        Me.Tab_Ctrl.Name = "Tab_Ctrl"
        Me.Tab_Ctrl.SelectedIndex = 0
        Me.Tab_Ctrl.Size = New System.Drawing.Size(270, 222)
        Me.Tab_Ctrl.TabIndex = 8
        '
        'Tab_Type
        '
        Me.Tab_Type.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tab_Type.Controls.Add(Me.GroupBox2)
        Me.Tab_Type.Controls.Add(Me.GroupBox1)
        Me.Tab_Type.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Type.Name = "Tab_Type"
        Me.Tab_Type.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Type.Size = New System.Drawing.Size(262, 196)
        Me.Tab_Type.TabIndex = 0
        Me.Tab_Type.Text = "Type"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RB_Unwrap)
        Me.GroupBox2.Controls.Add(Me.RB_Phase)
        Me.GroupBox2.Controls.Add(Me.RB_Power)
        Me.GroupBox2.Controls.Add(Me.RB_Amplitude)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(247, 97)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Spectrum"
        '
        'RB_Unwrap
        '
        Me.RB_Unwrap.AutoSize = True
        Me.RB_Unwrap.Location = New System.Drawing.Point(138, 63)
        Me.RB_Unwrap.Name = "RB_Unwrap"
        Me.RB_Unwrap.Size = New System.Drawing.Size(95, 17)
        Me.RB_Unwrap.TabIndex = 3
        Me.RB_Unwrap.TabStop = True
        Me.RB_Unwrap.Text = "Unwrap Phase"
        Me.RB_Unwrap.UseVisualStyleBackColor = True
        '
        'RB_Phase
        '
        Me.RB_Phase.AutoSize = True
        Me.RB_Phase.Location = New System.Drawing.Point(10, 63)
        Me.RB_Phase.Name = "RB_Phase"
        Me.RB_Phase.Size = New System.Drawing.Size(99, 17)
        Me.RB_Phase.TabIndex = 2
        Me.RB_Phase.TabStop = True
        Me.RB_Phase.Text = "Phase (Degree)"
        Me.RB_Phase.UseVisualStyleBackColor = True
        '
        'RB_Power
        '
        Me.RB_Power.AutoSize = True
        Me.RB_Power.Location = New System.Drawing.Point(138, 20)
        Me.RB_Power.Name = "RB_Power"
        Me.RB_Power.Size = New System.Drawing.Size(103, 17)
        Me.RB_Power.TabIndex = 1
        Me.RB_Power.TabStop = True
        Me.RB_Power.Text = "Power Spectrum"
        Me.RB_Power.UseVisualStyleBackColor = True
        '
        'RB_Amplitude
        '
        Me.RB_Amplitude.AutoSize = True
        Me.RB_Amplitude.Checked = True
        Me.RB_Amplitude.Location = New System.Drawing.Point(10, 20)
        Me.RB_Amplitude.Name = "RB_Amplitude"
        Me.RB_Amplitude.Size = New System.Drawing.Size(71, 17)
        Me.RB_Amplitude.TabIndex = 0
        Me.RB_Amplitude.TabStop = True
        Me.RB_Amplitude.Text = "Amplitude"
        Me.RB_Amplitude.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_IFFT)
        Me.GroupBox1.Controls.Add(Me.RB_FFT)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(247, 63)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Operation"
        '
        'RB_IFFT
        '
        Me.RB_IFFT.AutoSize = True
        Me.RB_IFFT.Location = New System.Drawing.Point(137, 28)
        Me.RB_IFFT.Name = "RB_IFFT"
        Me.RB_IFFT.Size = New System.Drawing.Size(104, 17)
        Me.RB_IFFT.TabIndex = 1
        Me.RB_IFFT.Text = "IFFT (Backward)"
        Me.RB_IFFT.UseVisualStyleBackColor = True
        '
        'RB_FFT
        '
        Me.RB_FFT.AutoSize = True
        Me.RB_FFT.Checked = True
        Me.RB_FFT.Location = New System.Drawing.Point(11, 28)
        Me.RB_FFT.Name = "RB_FFT"
        Me.RB_FFT.Size = New System.Drawing.Size(91, 17)
        Me.RB_FFT.TabIndex = 0
        Me.RB_FFT.TabStop = True
        Me.RB_FFT.Text = "FFT (Forward)"
        Me.RB_FFT.UseVisualStyleBackColor = True
        '
        'Tab_Options
        '
        Me.Tab_Options.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tab_Options.Controls.Add(Me.GroupBox5)
        Me.Tab_Options.Controls.Add(Me.GroupBox4)
        Me.Tab_Options.Controls.Add(Me.GroupBox3)
        Me.Tab_Options.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Options.Name = "Tab_Options"
        Me.Tab_Options.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Options.Size = New System.Drawing.Size(262, 196)
        Me.Tab_Options.TabIndex = 1
        Me.Tab_Options.Text = "Options"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Txt_Range)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Location = New System.Drawing.Point(108, 131)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(147, 56)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Sampling"
        '
        'Txt_Range
        '
        Me.Txt_Range.Location = New System.Drawing.Point(56, 23)
        Me.Txt_Range.Name = "Txt_Range"
        Me.Txt_Range.Size = New System.Drawing.Size(80, 20)
        Me.Txt_Range.TabIndex = 1
        Me.Txt_Range.Text = "1,00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Range"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ChkBox_AvgPhase)
        Me.GroupBox4.Controls.Add(Me.ChkBox_Half)
        Me.GroupBox4.Controls.Add(Me.ChkBox_Norm)
        Me.GroupBox4.Location = New System.Drawing.Point(108, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(147, 119)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Output"
        '
        'ChkBox_AvgPhase
        '
        Me.ChkBox_AvgPhase.AutoSize = True
        Me.ChkBox_AvgPhase.Checked = True
        Me.ChkBox_AvgPhase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBox_AvgPhase.Location = New System.Drawing.Point(16, 85)
        Me.ChkBox_AvgPhase.Name = "ChkBox_AvgPhase"
        Me.ChkBox_AvgPhase.Size = New System.Drawing.Size(99, 17)
        Me.ChkBox_AvgPhase.TabIndex = 11
        Me.ChkBox_AvgPhase.Text = "Average Phase"
        Me.ChkBox_AvgPhase.UseVisualStyleBackColor = True
        '
        'ChkBox_Half
        '
        Me.ChkBox_Half.AutoSize = True
        Me.ChkBox_Half.Checked = True
        Me.ChkBox_Half.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBox_Half.Location = New System.Drawing.Point(16, 53)
        Me.ChkBox_Half.Name = "ChkBox_Half"
        Me.ChkBox_Half.Size = New System.Drawing.Size(93, 17)
        Me.ChkBox_Half.TabIndex = 10
        Me.ChkBox_Half.Text = "Half Spectrum"
        Me.ChkBox_Half.UseVisualStyleBackColor = True
        '
        'ChkBox_Norm
        '
        Me.ChkBox_Norm.AutoSize = True
        Me.ChkBox_Norm.Checked = True
        Me.ChkBox_Norm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBox_Norm.Location = New System.Drawing.Point(16, 21)
        Me.ChkBox_Norm.Name = "ChkBox_Norm"
        Me.ChkBox_Norm.Size = New System.Drawing.Size(121, 17)
        Me.ChkBox_Norm.TabIndex = 9
        Me.ChkBox_Norm.Text = "Normalize Amplitude"
        Me.ChkBox_Norm.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RB_Blackmann)
        Me.GroupBox3.Controls.Add(Me.RB_Hanning)
        Me.GroupBox3.Controls.Add(Me.RB_Hamming)
        Me.GroupBox3.Controls.Add(Me.RB_Triangular)
        Me.GroupBox3.Controls.Add(Me.RB_Bartlett)
        Me.GroupBox3.Controls.Add(Me.RB_Flat)
        Me.GroupBox3.Controls.Add(Me.RB_Rectangular)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 181)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Window"
        '
        'RB_Blackmann
        '
        Me.RB_Blackmann.AutoSize = True
        Me.RB_Blackmann.Location = New System.Drawing.Point(8, 156)
        Me.RB_Blackmann.Name = "RB_Blackmann"
        Me.RB_Blackmann.Size = New System.Drawing.Size(72, 17)
        Me.RB_Blackmann.TabIndex = 6
        Me.RB_Blackmann.TabStop = True
        Me.RB_Blackmann.Text = "Blackman"
        Me.RB_Blackmann.UseVisualStyleBackColor = True
        '
        'RB_Hanning
        '
        Me.RB_Hanning.AutoSize = True
        Me.RB_Hanning.Location = New System.Drawing.Point(8, 134)
        Me.RB_Hanning.Name = "RB_Hanning"
        Me.RB_Hanning.Size = New System.Drawing.Size(65, 17)
        Me.RB_Hanning.TabIndex = 5
        Me.RB_Hanning.TabStop = True
        Me.RB_Hanning.Text = "Hanning"
        Me.RB_Hanning.UseVisualStyleBackColor = True
        '
        'RB_Hamming
        '
        Me.RB_Hamming.AutoSize = True
        Me.RB_Hamming.Location = New System.Drawing.Point(8, 112)
        Me.RB_Hamming.Name = "RB_Hamming"
        Me.RB_Hamming.Size = New System.Drawing.Size(69, 17)
        Me.RB_Hamming.TabIndex = 4
        Me.RB_Hamming.TabStop = True
        Me.RB_Hamming.Text = "Hamming"
        Me.RB_Hamming.UseVisualStyleBackColor = True
        '
        'RB_Triangular
        '
        Me.RB_Triangular.AutoSize = True
        Me.RB_Triangular.Location = New System.Drawing.Point(8, 88)
        Me.RB_Triangular.Name = "RB_Triangular"
        Me.RB_Triangular.Size = New System.Drawing.Size(72, 17)
        Me.RB_Triangular.TabIndex = 3
        Me.RB_Triangular.TabStop = True
        Me.RB_Triangular.Text = "Triangular"
        Me.RB_Triangular.UseVisualStyleBackColor = True
        '
        'RB_Bartlett
        '
        Me.RB_Bartlett.AutoSize = True
        Me.RB_Bartlett.Location = New System.Drawing.Point(8, 64)
        Me.RB_Bartlett.Name = "RB_Bartlett"
        Me.RB_Bartlett.Size = New System.Drawing.Size(58, 17)
        Me.RB_Bartlett.TabIndex = 2
        Me.RB_Bartlett.TabStop = True
        Me.RB_Bartlett.Text = "Bartlett"
        Me.RB_Bartlett.UseVisualStyleBackColor = True
        '
        'RB_Flat
        '
        Me.RB_Flat.AutoSize = True
        Me.RB_Flat.Location = New System.Drawing.Point(8, 42)
        Me.RB_Flat.Name = "RB_Flat"
        Me.RB_Flat.Size = New System.Drawing.Size(78, 17)
        Me.RB_Flat.TabIndex = 1
        Me.RB_Flat.TabStop = True
        Me.RB_Flat.Text = "Flat/Welch"
        Me.RB_Flat.UseVisualStyleBackColor = True
        '
        'RB_Rectangular
        '
        Me.RB_Rectangular.AutoSize = True
        Me.RB_Rectangular.Checked = True
        Me.RB_Rectangular.Location = New System.Drawing.Point(8, 20)
        Me.RB_Rectangular.Name = "RB_Rectangular"
        Me.RB_Rectangular.Size = New System.Drawing.Size(83, 17)
        Me.RB_Rectangular.TabIndex = 0
        Me.RB_Rectangular.TabStop = True
        Me.RB_Rectangular.Text = "Rectangular"
        Me.RB_Rectangular.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lbl_region)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.lbl_Wname)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(270, 62)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Data from Window"
        '
        'lbl_region
        '
        Me.lbl_region.AutoSize = True
        Me.lbl_region.Location = New System.Drawing.Point(110, 40)
        Me.lbl_region.Name = "lbl_region"
        Me.lbl_region.Size = New System.Drawing.Size(64, 13)
        Me.lbl_region.TabIndex = 8
        Me.lbl_region.Text = "800 to 1200"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "are transformed from:"
        '
        'lbl_Wname
        '
        Me.lbl_Wname.AutoSize = True
        Me.lbl_Wname.Location = New System.Drawing.Point(6, 20)
        Me.lbl_Wname.Name = "lbl_Wname"
        Me.lbl_Wname.Size = New System.Drawing.Size(77, 13)
        Me.lbl_Wname.TabIndex = 6
        Me.lbl_Wname.Text = "Window-Name"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Calc_FFTs
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(286, 352)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Tab_Ctrl)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Calc_FFTs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Fast-Fourier Transformation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Tab_Ctrl.ResumeLayout(False)
        Me.Tab_Type.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Tab_Options.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Tab_Ctrl As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Type As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tab_Options As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Blackmann As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Hanning As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Hamming As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Triangular As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Bartlett As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Flat As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Rectangular As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_Range As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkBox_AvgPhase As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Half As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Norm As System.Windows.Forms.CheckBox
    Friend WithEvents RB_Unwrap As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Phase As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Power As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Amplitude As System.Windows.Forms.RadioButton
    Friend WithEvents RB_IFFT As System.Windows.Forms.RadioButton
    Friend WithEvents RB_FFT As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Wname As System.Windows.Forms.Label
    Friend WithEvents lbl_region As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
