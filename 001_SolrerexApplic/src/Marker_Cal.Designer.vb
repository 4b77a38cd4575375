<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Marker_Cal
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
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.TabCtrl_PSD = New System.Windows.Forms.TabControl()
        Me.TB_Ctrl_PSD1 = New System.Windows.Forms.TabPage()
        Me.lbl_PSD1_Dist = New System.Windows.Forms.Label()
        Me.HScB_Dist1 = New System.Windows.Forms.HScrollBar()
        Me.lbl_PSD1_ChWdth = New System.Windows.Forms.Label()
        Me.HScB_ChWdth1 = New System.Windows.Forms.HScrollBar()
        Me.HScB_Offset1 = New System.Windows.Forms.HScrollBar()
        Me.lbl_PSD1_Offset = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_Ctrl_PSD2 = New System.Windows.Forms.TabPage()
        Me.lbl_PSD2_Dist = New System.Windows.Forms.Label()
        Me.lbl_PSD2_ChWdth = New System.Windows.Forms.Label()
        Me.lbl_PSD2_Offset = New System.Windows.Forms.Label()
        Me.HScB_Dist2 = New System.Windows.Forms.HScrollBar()
        Me.HScB_ChWdth2 = New System.Windows.Forms.HScrollBar()
        Me.HScB_Offset2 = New System.Windows.Forms.HScrollBar()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GB_Type = New System.Windows.Forms.GroupBox()
        Me.RB_Energy = New System.Windows.Forms.RadioButton()
        Me.RB_Wavelen = New System.Windows.Forms.RadioButton()
        Me.RB_Angle2 = New System.Windows.Forms.RadioButton()
        Me.RB_Angle1 = New System.Windows.Forms.RadioButton()
        Me.RB_Size = New System.Windows.Forms.RadioButton()
        Me.RB_Vector2 = New System.Windows.Forms.RadioButton()
        Me.RB_Vector1 = New System.Windows.Forms.RadioButton()
        Me.RB_Channel = New System.Windows.Forms.RadioButton()
        Me.GB_Para = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text_RefPos = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_unit_Egy = New System.Windows.Forms.Label()
        Me.Text_Egy_Wlen = New System.Windows.Forms.TextBox()
        Me.lbl_Egy_Wlen = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RB_PSD_NormaltoBeam = New System.Windows.Forms.RadioButton()
        Me.RB_PSD_NormaltoScatterRange = New System.Windows.Forms.RadioButton()
        Me.RB_PSD_Curved = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabCtrl_PSD.SuspendLayout()
        Me.TB_Ctrl_PSD1.SuspendLayout()
        Me.TB_Ctrl_PSD2.SuspendLayout()
        Me.GB_Type.SuspendLayout()
        Me.GB_Para.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.98039!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.01961!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Apply, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(98, 354)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(227, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.CausesValidation = False
        Me.Button_Ok.Location = New System.Drawing.Point(4, 3)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(67, 23)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.Button_Ok, "Calculating the Repeat-Distance of different lattice types according to Bragg's l" & _
        "aw")
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.CausesValidation = False
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(153, 3)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(67, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.Button_Cancel, "Close Diakog Box without changes")
        '
        'Button_Apply
        '
        Me.Button_Apply.Location = New System.Drawing.Point(78, 3)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(66, 23)
        Me.Button_Apply.TabIndex = 2
        Me.Button_Apply.Text = "&Apply"
        Me.ToolTip1.SetToolTip(Me.Button_Apply, "Apply current settings")
        Me.Button_Apply.UseVisualStyleBackColor = True
        '
        'TabCtrl_PSD
        '
        Me.TabCtrl_PSD.Controls.Add(Me.TB_Ctrl_PSD1)
        Me.TabCtrl_PSD.Controls.Add(Me.TB_Ctrl_PSD2)
        Me.TabCtrl_PSD.Location = New System.Drawing.Point(6, 48)
        Me.TabCtrl_PSD.Name = "TabCtrl_PSD"
        Me.TabCtrl_PSD.SelectedIndex = 0
        Me.TabCtrl_PSD.Size = New System.Drawing.Size(314, 130)
        Me.TabCtrl_PSD.TabIndex = 2
        '
        'TB_Ctrl_PSD1
        '
        Me.TB_Ctrl_PSD1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB_Ctrl_PSD1.Controls.Add(Me.lbl_PSD1_Dist)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.HScB_Dist1)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.lbl_PSD1_ChWdth)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.HScB_ChWdth1)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.HScB_Offset1)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.lbl_PSD1_Offset)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.Label7)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.Label6)
        Me.TB_Ctrl_PSD1.Controls.Add(Me.Label5)
        Me.TB_Ctrl_PSD1.Location = New System.Drawing.Point(4, 22)
        Me.TB_Ctrl_PSD1.Name = "TB_Ctrl_PSD1"
        Me.TB_Ctrl_PSD1.Padding = New System.Windows.Forms.Padding(3)
        Me.TB_Ctrl_PSD1.Size = New System.Drawing.Size(306, 104)
        Me.TB_Ctrl_PSD1.TabIndex = 0
        Me.TB_Ctrl_PSD1.Text = "Detector 1"
        '
        'lbl_PSD1_Dist
        '
        Me.lbl_PSD1_Dist.AutoSize = True
        Me.lbl_PSD1_Dist.Location = New System.Drawing.Point(160, 75)
        Me.lbl_PSD1_Dist.Name = "lbl_PSD1_Dist"
        Me.lbl_PSD1_Dist.Size = New System.Drawing.Size(53, 13)
        Me.lbl_PSD1_Dist.TabIndex = 17
        Me.lbl_PSD1_Dist.Text = "280,0 mm"
        '
        'HScB_Dist1
        '
        Me.HScB_Dist1.LargeChange = 100
        Me.HScB_Dist1.Location = New System.Drawing.Point(228, 75)
        Me.HScB_Dist1.Maximum = 10099
        Me.HScB_Dist1.Minimum = 1000
        Me.HScB_Dist1.Name = "HScB_Dist1"
        Me.HScB_Dist1.Size = New System.Drawing.Size(68, 13)
        Me.HScB_Dist1.TabIndex = 16
        Me.HScB_Dist1.Value = 2800
        '
        'lbl_PSD1_ChWdth
        '
        Me.lbl_PSD1_ChWdth.AutoSize = True
        Me.lbl_PSD1_ChWdth.Location = New System.Drawing.Point(160, 45)
        Me.lbl_PSD1_ChWdth.Name = "lbl_PSD1_ChWdth"
        Me.lbl_PSD1_ChWdth.Size = New System.Drawing.Size(51, 13)
        Me.lbl_PSD1_ChWdth.TabIndex = 15
        Me.lbl_PSD1_ChWdth.Text = "52,00 um"
        '
        'HScB_ChWdth1
        '
        Me.HScB_ChWdth1.LargeChange = 100
        Me.HScB_ChWdth1.Location = New System.Drawing.Point(228, 45)
        Me.HScB_ChWdth1.Maximum = 90099
        Me.HScB_ChWdth1.Minimum = 1000
        Me.HScB_ChWdth1.Name = "HScB_ChWdth1"
        Me.HScB_ChWdth1.Size = New System.Drawing.Size(68, 13)
        Me.HScB_ChWdth1.TabIndex = 14
        Me.HScB_ChWdth1.Value = 5200
        '
        'HScB_Offset1
        '
        Me.HScB_Offset1.Enabled = False
        Me.HScB_Offset1.LargeChange = 100
        Me.HScB_Offset1.Location = New System.Drawing.Point(228, 15)
        Me.HScB_Offset1.Maximum = 9099
        Me.HScB_Offset1.Name = "HScB_Offset1"
        Me.HScB_Offset1.Size = New System.Drawing.Size(68, 13)
        Me.HScB_Offset1.TabIndex = 13
        Me.HScB_Offset1.Value = 3100
        '
        'lbl_PSD1_Offset
        '
        Me.lbl_PSD1_Offset.AutoSize = True
        Me.lbl_PSD1_Offset.Location = New System.Drawing.Point(160, 15)
        Me.lbl_PSD1_Offset.Name = "lbl_PSD1_Offset"
        Me.lbl_PSD1_Offset.Size = New System.Drawing.Size(55, 13)
        Me.lbl_PSD1_Offset.TabIndex = 9
        Me.lbl_PSD1_Offset.Text = "3,100 deg"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Sample-to-detector distance:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Channel-width @1024 bins:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Angular offset to primary beam:"
        '
        'TB_Ctrl_PSD2
        '
        Me.TB_Ctrl_PSD2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB_Ctrl_PSD2.Controls.Add(Me.lbl_PSD2_Dist)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.lbl_PSD2_ChWdth)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.lbl_PSD2_Offset)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.HScB_Dist2)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.HScB_ChWdth2)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.HScB_Offset2)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.Label13)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.Label12)
        Me.TB_Ctrl_PSD2.Controls.Add(Me.Label11)
        Me.TB_Ctrl_PSD2.Location = New System.Drawing.Point(4, 22)
        Me.TB_Ctrl_PSD2.Name = "TB_Ctrl_PSD2"
        Me.TB_Ctrl_PSD2.Padding = New System.Windows.Forms.Padding(3)
        Me.TB_Ctrl_PSD2.Size = New System.Drawing.Size(306, 104)
        Me.TB_Ctrl_PSD2.TabIndex = 1
        Me.TB_Ctrl_PSD2.Text = "Detector 2"
        '
        'lbl_PSD2_Dist
        '
        Me.lbl_PSD2_Dist.AutoSize = True
        Me.lbl_PSD2_Dist.Location = New System.Drawing.Point(160, 75)
        Me.lbl_PSD2_Dist.Name = "lbl_PSD2_Dist"
        Me.lbl_PSD2_Dist.Size = New System.Drawing.Size(53, 13)
        Me.lbl_PSD2_Dist.TabIndex = 15
        Me.lbl_PSD2_Dist.Text = "290,0 mm"
        '
        'lbl_PSD2_ChWdth
        '
        Me.lbl_PSD2_ChWdth.AutoSize = True
        Me.lbl_PSD2_ChWdth.Location = New System.Drawing.Point(160, 45)
        Me.lbl_PSD2_ChWdth.Name = "lbl_PSD2_ChWdth"
        Me.lbl_PSD2_ChWdth.Size = New System.Drawing.Size(51, 13)
        Me.lbl_PSD2_ChWdth.TabIndex = 14
        Me.lbl_PSD2_ChWdth.Text = "54,00 µm"
        '
        'lbl_PSD2_Offset
        '
        Me.lbl_PSD2_Offset.AutoSize = True
        Me.lbl_PSD2_Offset.Location = New System.Drawing.Point(160, 15)
        Me.lbl_PSD2_Offset.Name = "lbl_PSD2_Offset"
        Me.lbl_PSD2_Offset.Size = New System.Drawing.Size(61, 13)
        Me.lbl_PSD2_Offset.TabIndex = 13
        Me.lbl_PSD2_Offset.Text = "28,000 deg"
        '
        'HScB_Dist2
        '
        Me.HScB_Dist2.LargeChange = 100
        Me.HScB_Dist2.Location = New System.Drawing.Point(228, 75)
        Me.HScB_Dist2.Maximum = 10099
        Me.HScB_Dist2.Minimum = 1000
        Me.HScB_Dist2.Name = "HScB_Dist2"
        Me.HScB_Dist2.Size = New System.Drawing.Size(68, 13)
        Me.HScB_Dist2.TabIndex = 12
        Me.HScB_Dist2.Value = 2900
        '
        'HScB_ChWdth2
        '
        Me.HScB_ChWdth2.LargeChange = 100
        Me.HScB_ChWdth2.Location = New System.Drawing.Point(228, 45)
        Me.HScB_ChWdth2.Maximum = 90099
        Me.HScB_ChWdth2.Minimum = 1000
        Me.HScB_ChWdth2.Name = "HScB_ChWdth2"
        Me.HScB_ChWdth2.Size = New System.Drawing.Size(68, 13)
        Me.HScB_ChWdth2.TabIndex = 11
        Me.HScB_ChWdth2.Value = 5400
        '
        'HScB_Offset2
        '
        Me.HScB_Offset2.LargeChange = 1000
        Me.HScB_Offset2.Location = New System.Drawing.Point(228, 15)
        Me.HScB_Offset2.Maximum = 60999
        Me.HScB_Offset2.Minimum = 10000
        Me.HScB_Offset2.Name = "HScB_Offset2"
        Me.HScB_Offset2.Size = New System.Drawing.Size(68, 13)
        Me.HScB_Offset2.TabIndex = 10
        Me.HScB_Offset2.Value = 28000
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(142, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Sample-to-detector distance:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(137, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Channel-width @1024 bins:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Angular offset to primary beam:"
        '
        'GB_Type
        '
        Me.GB_Type.Controls.Add(Me.RB_Energy)
        Me.GB_Type.Controls.Add(Me.RB_Wavelen)
        Me.GB_Type.Controls.Add(Me.RB_Angle2)
        Me.GB_Type.Controls.Add(Me.RB_Angle1)
        Me.GB_Type.Controls.Add(Me.RB_Size)
        Me.GB_Type.Controls.Add(Me.RB_Vector2)
        Me.GB_Type.Controls.Add(Me.RB_Vector1)
        Me.GB_Type.Controls.Add(Me.RB_Channel)
        Me.GB_Type.Location = New System.Drawing.Point(5, 12)
        Me.GB_Type.Name = "GB_Type"
        Me.GB_Type.Size = New System.Drawing.Size(320, 105)
        Me.GB_Type.TabIndex = 3
        Me.GB_Type.TabStop = False
        Me.GB_Type.Text = "Show Marker Position in"
        Me.ToolTip1.SetToolTip(Me.GB_Type, "Calibrate Marker/Cursor")
        '
        'RB_Energy
        '
        Me.RB_Energy.AutoSize = True
        Me.RB_Energy.Location = New System.Drawing.Point(16, 80)
        Me.RB_Energy.Name = "RB_Energy"
        Me.RB_Energy.Size = New System.Drawing.Size(86, 17)
        Me.RB_Energy.TabIndex = 8
        Me.RB_Energy.TabStop = True
        Me.RB_Energy.Text = "&Energy [keV]"
        Me.ToolTip1.SetToolTip(Me.RB_Energy, "Displaying x-axis values in energy units [keV]")
        Me.RB_Energy.UseVisualStyleBackColor = True
        '
        'RB_Wavelen
        '
        Me.RB_Wavelen.AutoSize = True
        Me.RB_Wavelen.Location = New System.Drawing.Point(200, 80)
        Me.RB_Wavelen.Name = "RB_Wavelen"
        Me.RB_Wavelen.Size = New System.Drawing.Size(106, 17)
        Me.RB_Wavelen.TabIndex = 7
        Me.RB_Wavelen.TabStop = True
        Me.RB_Wavelen.Text = "&Wavelength [nm]"
        Me.ToolTip1.SetToolTip(Me.RB_Wavelen, "Displaying x-axis values in wavelength units [nm]")
        Me.RB_Wavelen.UseVisualStyleBackColor = True
        '
        'RB_Angle2
        '
        Me.RB_Angle2.AutoSize = True
        Me.RB_Angle2.Location = New System.Drawing.Point(230, 50)
        Me.RB_Angle2.Name = "RB_Angle2"
        Me.RB_Angle2.Size = New System.Drawing.Size(71, 17)
        Me.RB_Angle2.TabIndex = 6
        Me.RB_Angle2.Text = "2Ø [&mrad]"
        Me.ToolTip1.SetToolTip(Me.RB_Angle2, "Displaying x-axis values in scattering angles ´[milli-radians]")
        Me.RB_Angle2.UseVisualStyleBackColor = True
        '
        'RB_Angle1
        '
        Me.RB_Angle1.AutoSize = True
        Me.RB_Angle1.Location = New System.Drawing.Point(119, 50)
        Me.RB_Angle1.Name = "RB_Angle1"
        Me.RB_Angle1.Size = New System.Drawing.Size(66, 17)
        Me.RB_Angle1.TabIndex = 5
        Me.RB_Angle1.Text = "2Ø [d&eg]"
        Me.ToolTip1.SetToolTip(Me.RB_Angle1, "Displaying x-axis values in scattering angles [deg]")
        Me.RB_Angle1.UseVisualStyleBackColor = True
        '
        'RB_Size
        '
        Me.RB_Size.AutoSize = True
        Me.RB_Size.Location = New System.Drawing.Point(16, 50)
        Me.RB_Size.Name = "RB_Size"
        Me.RB_Size.Size = New System.Drawing.Size(56, 17)
        Me.RB_Size.TabIndex = 4
        Me.RB_Size.Text = "&D [nm]"
        Me.ToolTip1.SetToolTip(Me.RB_Size, "Displaying x-axis values in Bragg-values (=1/s)")
        Me.RB_Size.UseVisualStyleBackColor = True
        '
        'RB_Vector2
        '
        Me.RB_Vector2.AutoSize = True
        Me.RB_Vector2.Location = New System.Drawing.Point(230, 19)
        Me.RB_Vector2.Name = "RB_Vector2"
        Me.RB_Vector2.Size = New System.Drawing.Size(65, 17)
        Me.RB_Vector2.TabIndex = 3
        Me.RB_Vector2.Text = "&h [1/nm]"
        Me.ToolTip1.SetToolTip(Me.RB_Vector2, "Displaying x-axis values in the length of the scattering vector multiplied by 2*P" & _
        "i")
        Me.RB_Vector2.UseVisualStyleBackColor = True
        '
        'RB_Vector1
        '
        Me.RB_Vector1.AutoSize = True
        Me.RB_Vector1.Location = New System.Drawing.Point(119, 19)
        Me.RB_Vector1.Name = "RB_Vector1"
        Me.RB_Vector1.Size = New System.Drawing.Size(64, 17)
        Me.RB_Vector1.TabIndex = 2
        Me.RB_Vector1.Text = "&s [1/nm]"
        Me.ToolTip1.SetToolTip(Me.RB_Vector1, "Displaying x-axis values in the length of the scattering vector")
        Me.RB_Vector1.UseVisualStyleBackColor = True
        '
        'RB_Channel
        '
        Me.RB_Channel.AutoSize = True
        Me.RB_Channel.Location = New System.Drawing.Point(16, 20)
        Me.RB_Channel.Name = "RB_Channel"
        Me.RB_Channel.Size = New System.Drawing.Size(64, 17)
        Me.RB_Channel.TabIndex = 1
        Me.RB_Channel.Text = "&Channel"
        Me.ToolTip1.SetToolTip(Me.RB_Channel, "Displaying x-axis values in detector-channels")
        Me.RB_Channel.UseVisualStyleBackColor = True
        '
        'GB_Para
        '
        Me.GB_Para.Controls.Add(Me.Label4)
        Me.GB_Para.Controls.Add(Me.Text_RefPos)
        Me.GB_Para.Controls.Add(Me.Label3)
        Me.GB_Para.Controls.Add(Me.lbl_unit_Egy)
        Me.GB_Para.Controls.Add(Me.Text_Egy_Wlen)
        Me.GB_Para.Controls.Add(Me.lbl_Egy_Wlen)
        Me.GB_Para.Location = New System.Drawing.Point(5, 120)
        Me.GB_Para.Name = "GB_Para"
        Me.GB_Para.Size = New System.Drawing.Size(320, 41)
        Me.GB_Para.TabIndex = 4
        Me.GB_Para.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(276, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "#"
        Me.ToolTip1.SetToolTip(Me.Label4, "Units: Detector-Bins")
        '
        'Text_RefPos
        '
        Me.Text_RefPos.Location = New System.Drawing.Point(243, 13)
        Me.Text_RefPos.Name = "Text_RefPos"
        Me.Text_RefPos.Size = New System.Drawing.Size(32, 20)
        Me.Text_RefPos.TabIndex = 4
        Me.Text_RefPos.Text = "4096"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(186, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Ref.-Point"
        Me.ToolTip1.SetToolTip(Me.Label3, "Reference point in digital channels for Main-Energy-Photopeak")
        '
        'lbl_unit_Egy
        '
        Me.lbl_unit_Egy.AutoSize = True
        Me.lbl_unit_Egy.Location = New System.Drawing.Point(138, 16)
        Me.lbl_unit_Egy.Name = "lbl_unit_Egy"
        Me.lbl_unit_Egy.Size = New System.Drawing.Size(21, 13)
        Me.lbl_unit_Egy.TabIndex = 2
        Me.lbl_unit_Egy.Text = "nm"
        '
        'Text_Egy_Wlen
        '
        Me.Text_Egy_Wlen.Location = New System.Drawing.Point(76, 13)
        Me.Text_Egy_Wlen.Name = "Text_Egy_Wlen"
        Me.Text_Egy_Wlen.Size = New System.Drawing.Size(60, 20)
        Me.Text_Egy_Wlen.TabIndex = 1
        Me.Text_Egy_Wlen.Text = "0.1541800"
        '
        'lbl_Egy_Wlen
        '
        Me.lbl_Egy_Wlen.AutoSize = True
        Me.lbl_Egy_Wlen.Location = New System.Drawing.Point(6, 16)
        Me.lbl_Egy_Wlen.Name = "lbl_Egy_Wlen"
        Me.lbl_Egy_Wlen.Size = New System.Drawing.Size(65, 13)
        Me.lbl_Egy_Wlen.TabIndex = 0
        Me.lbl_Egy_Wlen.Text = "Wavelength"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'RB_PSD_NormaltoBeam
        '
        Me.RB_PSD_NormaltoBeam.AutoSize = True
        Me.RB_PSD_NormaltoBeam.Location = New System.Drawing.Point(7, 19)
        Me.RB_PSD_NormaltoBeam.Name = "RB_PSD_NormaltoBeam"
        Me.RB_PSD_NormaltoBeam.Size = New System.Drawing.Size(94, 17)
        Me.RB_PSD_NormaltoBeam.TabIndex = 3
        Me.RB_PSD_NormaltoBeam.Text = "PSD _|_ Beam"
        Me.ToolTip1.SetToolTip(Me.RB_PSD_NormaltoBeam, "Detector perpendicular to primary beam")
        Me.RB_PSD_NormaltoBeam.UseVisualStyleBackColor = True
        '
        'RB_PSD_NormaltoScatterRange
        '
        Me.RB_PSD_NormaltoScatterRange.AutoSize = True
        Me.RB_PSD_NormaltoScatterRange.Location = New System.Drawing.Point(119, 19)
        Me.RB_PSD_NormaltoScatterRange.Name = "RB_PSD_NormaltoScatterRange"
        Me.RB_PSD_NormaltoScatterRange.Size = New System.Drawing.Size(96, 17)
        Me.RB_PSD_NormaltoScatterRange.TabIndex = 4
        Me.RB_PSD_NormaltoScatterRange.Text = "PSD_|_ Range"
        Me.ToolTip1.SetToolTip(Me.RB_PSD_NormaltoScatterRange, "Detector perpendicular to symmetry of scattered x-rays ")
        Me.RB_PSD_NormaltoScatterRange.UseVisualStyleBackColor = True
        '
        'RB_PSD_Curved
        '
        Me.RB_PSD_Curved.AutoSize = True
        Me.RB_PSD_Curved.Location = New System.Drawing.Point(230, 19)
        Me.RB_PSD_Curved.Name = "RB_PSD_Curved"
        Me.RB_PSD_Curved.Size = New System.Drawing.Size(84, 17)
        Me.RB_PSD_Curved.TabIndex = 5
        Me.RB_PSD_Curved.Text = "Curved PSD"
        Me.ToolTip1.SetToolTip(Me.RB_PSD_Curved, "All scattered x-rays are perpendicular to the registration plane")
        Me.RB_PSD_Curved.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_PSD_Curved)
        Me.GroupBox1.Controls.Add(Me.RB_PSD_NormaltoScatterRange)
        Me.GroupBox1.Controls.Add(Me.RB_PSD_NormaltoBeam)
        Me.GroupBox1.Controls.Add(Me.TabCtrl_PSD)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 167)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 184)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Instrument Parameters"
        '
        'Marker_Cal
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(331, 386)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GB_Para)
        Me.Controls.Add(Me.GB_Type)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Marker_Cal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calibrate Marker"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabCtrl_PSD.ResumeLayout(False)
        Me.TB_Ctrl_PSD1.ResumeLayout(False)
        Me.TB_Ctrl_PSD1.PerformLayout()
        Me.TB_Ctrl_PSD2.ResumeLayout(False)
        Me.TB_Ctrl_PSD2.PerformLayout()
        Me.GB_Type.ResumeLayout(False)
        Me.GB_Type.PerformLayout()
        Me.GB_Para.ResumeLayout(False)
        Me.GB_Para.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents TabCtrl_PSD As System.Windows.Forms.TabControl
    Friend WithEvents TB_Ctrl_PSD1 As System.Windows.Forms.TabPage
    Friend WithEvents TB_Ctrl_PSD2 As System.Windows.Forms.TabPage
    Friend WithEvents GB_Type As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Energy As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Wavelen As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Angle2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Angle1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Size As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Vector2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Vector1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Channel As System.Windows.Forms.RadioButton
    Friend WithEvents GB_Para As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Egy_Wlen As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text_RefPos As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_unit_Egy As System.Windows.Forms.Label
    Friend WithEvents Text_Egy_Wlen As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_PSD1_Offset As System.Windows.Forms.Label
    Friend WithEvents HScB_Offset1 As System.Windows.Forms.HScrollBar
    Friend WithEvents lbl_PSD1_ChWdth As System.Windows.Forms.Label
    Friend WithEvents HScB_ChWdth1 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScB_Dist1 As System.Windows.Forms.HScrollBar
    Friend WithEvents lbl_PSD1_Dist As System.Windows.Forms.Label
    Friend WithEvents lbl_PSD2_Dist As System.Windows.Forms.Label
    Friend WithEvents lbl_PSD2_ChWdth As System.Windows.Forms.Label
    Friend WithEvents lbl_PSD2_Offset As System.Windows.Forms.Label
    Friend WithEvents HScB_Dist2 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScB_ChWdth2 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScB_Offset2 As System.Windows.Forms.HScrollBar
    Friend WithEvents Button_Apply As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_PSD_Curved As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD_NormaltoScatterRange As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD_NormaltoBeam As System.Windows.Forms.RadioButton
End Class
