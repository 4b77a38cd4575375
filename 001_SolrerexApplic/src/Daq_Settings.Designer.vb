<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DAQ_Settings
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.TabCtrlDAQ = New System.Windows.Forms.TabControl()
        Me.TabDAQ = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GpBox_StopCond = New System.Windows.Forms.GroupBox()
        Me.lbl_preset = New System.Windows.Forms.Label()
        Me.txt_preset = New System.Windows.Forms.TextBox()
        Me.ChkBox_OutTrg = New System.Windows.Forms.CheckBox()
        Me.ChkBox_InpTrg2 = New System.Windows.Forms.CheckBox()
        Me.ChkBox_InpTrg1 = New System.Windows.Forms.CheckBox()
        Me.cmb_stop_cond = New System.Windows.Forms.ComboBox()
        Me.lbl_stopcond = New System.Windows.Forms.Label()
        Me.TabBins = New System.Windows.Forms.TabPage()
        Me.GBox_Det1Bins = New System.Windows.Forms.GroupBox()
        Me.RB_PSD1_8k = New System.Windows.Forms.RadioButton()
        Me.RB_PSD1_4k = New System.Windows.Forms.RadioButton()
        Me.RB_PSD1_2k = New System.Windows.Forms.RadioButton()
        Me.RB_PSD1_1k = New System.Windows.Forms.RadioButton()
        Me.GBox_Det2Bins = New System.Windows.Forms.GroupBox()
        Me.RB_PSD2_8k = New System.Windows.Forms.RadioButton()
        Me.RB_PSD2_4k = New System.Windows.Forms.RadioButton()
        Me.RB_PSD2_2k = New System.Windows.Forms.RadioButton()
        Me.RB_PSD2_1k = New System.Windows.Forms.RadioButton()
        Me.TabTrigger = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RB_OutLog2 = New System.Windows.Forms.RadioButton()
        Me.RB_OutLog1 = New System.Windows.Forms.RadioButton()
        Me.GBox_InpTrg = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RB_InpLog4 = New System.Windows.Forms.RadioButton()
        Me.RB_InpLog3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RB_InpLog2 = New System.Windows.Forms.RadioButton()
        Me.RB_InpLog1 = New System.Windows.Forms.RadioButton()
        Me.TabMulti = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txt_MultiFile = New System.Windows.Forms.TextBox()
        Me.MultiLoad = New System.Windows.Forms.Button()
        Me.txt_Multi2 = New System.Windows.Forms.TextBox()
        Me.lbl_Multi2 = New System.Windows.Forms.Label()
        Me.txt_Multi1 = New System.Windows.Forms.TextBox()
        Me.lbl_Multi1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabMux = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lbl_mux_act2 = New System.Windows.Forms.Label()
        Me.lbl_mux_act1 = New System.Windows.Forms.Label()
        Me.lbl_muxtime2 = New System.Windows.Forms.Label()
        Me.lbl_muxtime1 = New System.Windows.Forms.Label()
        Me.HSc_Det2 = New System.Windows.Forms.HScrollBar()
        Me.HSc_Det1 = New System.Windows.Forms.HScrollBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabCtrlDAQ.SuspendLayout()
        Me.TabDAQ.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GpBox_StopCond.SuspendLayout()
        Me.TabBins.SuspendLayout()
        Me.GBox_Det1Bins.SuspendLayout()
        Me.GBox_Det2Bins.SuspendLayout()
        Me.TabTrigger.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GBox_InpTrg.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabMulti.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabMux.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(262, 349)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.CausesValidation = False
        Me.Button_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Ok.Location = New System.Drawing.Point(4, 5)
        Me.Button_Ok.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(100, 35)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "OK"
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.CausesValidation = False
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(114, 5)
        Me.Button_Cancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(100, 35)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Cancel"
        '
        'TabCtrlDAQ
        '
        Me.TabCtrlDAQ.Controls.Add(Me.TabDAQ)
        Me.TabCtrlDAQ.Controls.Add(Me.TabBins)
        Me.TabCtrlDAQ.Controls.Add(Me.TabTrigger)
        Me.TabCtrlDAQ.Controls.Add(Me.TabMulti)
        Me.TabCtrlDAQ.Controls.Add(Me.TabMux)
        Me.TabCtrlDAQ.Location = New System.Drawing.Point(4, 5)
        Me.TabCtrlDAQ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabCtrlDAQ.Name = "TabCtrlDAQ"
        Me.TabCtrlDAQ.SelectedIndex = 0
        Me.TabCtrlDAQ.Size = New System.Drawing.Size(480, 337)
        Me.TabCtrlDAQ.TabIndex = 1
        '
        'TabDAQ
        '
        Me.TabDAQ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabDAQ.Controls.Add(Me.GroupBox1)
        Me.TabDAQ.Location = New System.Drawing.Point(4, 29)
        Me.TabDAQ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabDAQ.Name = "TabDAQ"
        Me.TabDAQ.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabDAQ.Size = New System.Drawing.Size(472, 304)
        Me.TabDAQ.TabIndex = 0
        Me.TabDAQ.Text = "DAQ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GpBox_StopCond)
        Me.GroupBox1.Controls.Add(Me.ChkBox_OutTrg)
        Me.GroupBox1.Controls.Add(Me.ChkBox_InpTrg2)
        Me.GroupBox1.Controls.Add(Me.ChkBox_InpTrg1)
        Me.GroupBox1.Controls.Add(Me.cmb_stop_cond)
        Me.GroupBox1.Controls.Add(Me.lbl_stopcond)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(455, 285)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Start/Stop Settings"
        '
        'GpBox_StopCond
        '
        Me.GpBox_StopCond.Controls.Add(Me.lbl_preset)
        Me.GpBox_StopCond.Controls.Add(Me.txt_preset)
        Me.GpBox_StopCond.Location = New System.Drawing.Point(19, 74)
        Me.GpBox_StopCond.Name = "GpBox_StopCond"
        Me.GpBox_StopCond.Size = New System.Drawing.Size(403, 78)
        Me.GpBox_StopCond.TabIndex = 8
        Me.GpBox_StopCond.TabStop = False
        Me.GpBox_StopCond.Text = "Det. 1 + Det. 2 [sec]:"
        '
        'lbl_preset
        '
        Me.lbl_preset.AutoSize = True
        Me.lbl_preset.Location = New System.Drawing.Point(25, 34)
        Me.lbl_preset.Name = "lbl_preset"
        Me.lbl_preset.Size = New System.Drawing.Size(0, 20)
        Me.lbl_preset.TabIndex = 8
        '
        'txt_preset
        '
        Me.txt_preset.Location = New System.Drawing.Point(275, 31)
        Me.txt_preset.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_preset.Name = "txt_preset"
        Me.txt_preset.ShortcutsEnabled = False
        Me.txt_preset.Size = New System.Drawing.Size(112, 26)
        Me.txt_preset.TabIndex = 4
        Me.txt_preset.WordWrap = False
        '
        'ChkBox_OutTrg
        '
        Me.ChkBox_OutTrg.AutoSize = True
        Me.ChkBox_OutTrg.Location = New System.Drawing.Point(20, 246)
        Me.ChkBox_OutTrg.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ChkBox_OutTrg.Name = "ChkBox_OutTrg"
        Me.ChkBox_OutTrg.Size = New System.Drawing.Size(391, 24)
        Me.ChkBox_OutTrg.TabIndex = 6
        Me.ChkBox_OutTrg.Text = "Enable Output-Trigger at the End of an Acquisition"
        Me.ChkBox_OutTrg.UseVisualStyleBackColor = True
        '
        'ChkBox_InpTrg2
        '
        Me.ChkBox_InpTrg2.AutoSize = True
        Me.ChkBox_InpTrg2.Location = New System.Drawing.Point(20, 206)
        Me.ChkBox_InpTrg2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ChkBox_InpTrg2.Name = "ChkBox_InpTrg2"
        Me.ChkBox_InpTrg2.Size = New System.Drawing.Size(313, 24)
        Me.ChkBox_InpTrg2.TabIndex = 5
        Me.ChkBox_InpTrg2.Text = "Only Start Acquisition with Input-Trigger"
        Me.ChkBox_InpTrg2.UseVisualStyleBackColor = True
        '
        'ChkBox_InpTrg1
        '
        Me.ChkBox_InpTrg1.AutoSize = True
        Me.ChkBox_InpTrg1.Location = New System.Drawing.Point(20, 166)
        Me.ChkBox_InpTrg1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ChkBox_InpTrg1.Name = "ChkBox_InpTrg1"
        Me.ChkBox_InpTrg1.Size = New System.Drawing.Size(305, 24)
        Me.ChkBox_InpTrg1.TabIndex = 4
        Me.ChkBox_InpTrg1.Text = "Start and Stop DAQ with Input-Trigger"
        Me.ChkBox_InpTrg1.UseVisualStyleBackColor = True
        '
        'cmb_stop_cond
        '
        Me.cmb_stop_cond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_stop_cond.FormattingEnabled = True
        Me.cmb_stop_cond.Location = New System.Drawing.Point(192, 31)
        Me.cmb_stop_cond.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmb_stop_cond.Name = "cmb_stop_cond"
        Me.cmb_stop_cond.Size = New System.Drawing.Size(230, 28)
        Me.cmb_stop_cond.TabIndex = 1
        '
        'lbl_stopcond
        '
        Me.lbl_stopcond.AutoSize = True
        Me.lbl_stopcond.Location = New System.Drawing.Point(16, 35)
        Me.lbl_stopcond.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_stopcond.Name = "lbl_stopcond"
        Me.lbl_stopcond.Size = New System.Drawing.Size(168, 20)
        Me.lbl_stopcond.TabIndex = 0
        Me.lbl_stopcond.Text = "Select Stop-Condition:"
        '
        'TabBins
        '
        Me.TabBins.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabBins.Controls.Add(Me.GBox_Det1Bins)
        Me.TabBins.Controls.Add(Me.GBox_Det2Bins)
        Me.TabBins.Location = New System.Drawing.Point(4, 29)
        Me.TabBins.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabBins.Name = "TabBins"
        Me.TabBins.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabBins.Size = New System.Drawing.Size(472, 304)
        Me.TabBins.TabIndex = 1
        Me.TabBins.Text = "BINs"
        '
        'GBox_Det1Bins
        '
        Me.GBox_Det1Bins.Controls.Add(Me.RB_PSD1_8k)
        Me.GBox_Det1Bins.Controls.Add(Me.RB_PSD1_4k)
        Me.GBox_Det1Bins.Controls.Add(Me.RB_PSD1_2k)
        Me.GBox_Det1Bins.Controls.Add(Me.RB_PSD1_1k)
        Me.GBox_Det1Bins.Location = New System.Drawing.Point(9, 9)
        Me.GBox_Det1Bins.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Det1Bins.Name = "GBox_Det1Bins"
        Me.GBox_Det1Bins.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Det1Bins.Size = New System.Drawing.Size(450, 123)
        Me.GBox_Det1Bins.TabIndex = 1
        Me.GBox_Det1Bins.TabStop = False
        Me.GBox_Det1Bins.Text = "Number of Bins/Channels of PSD1"
        '
        'RB_PSD1_8k
        '
        Me.RB_PSD1_8k.AutoSize = True
        Me.RB_PSD1_8k.Location = New System.Drawing.Point(360, 58)
        Me.RB_PSD1_8k.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_PSD1_8k.Name = "RB_PSD1_8k"
        Me.RB_PSD1_8k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD1_8k.TabIndex = 7
        Me.RB_PSD1_8k.TabStop = True
        Me.RB_PSD1_8k.Text = "8192"
        Me.RB_PSD1_8k.UseVisualStyleBackColor = True
        '
        'RB_PSD1_4k
        '
        Me.RB_PSD1_4k.AutoSize = True
        Me.RB_PSD1_4k.Location = New System.Drawing.Point(246, 58)
        Me.RB_PSD1_4k.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_PSD1_4k.Name = "RB_PSD1_4k"
        Me.RB_PSD1_4k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD1_4k.TabIndex = 6
        Me.RB_PSD1_4k.TabStop = True
        Me.RB_PSD1_4k.Text = "4096"
        Me.RB_PSD1_4k.UseVisualStyleBackColor = True
        '
        'RB_PSD1_2k
        '
        Me.RB_PSD1_2k.AutoSize = True
        Me.RB_PSD1_2k.Location = New System.Drawing.Point(132, 58)
        Me.RB_PSD1_2k.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_PSD1_2k.Name = "RB_PSD1_2k"
        Me.RB_PSD1_2k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD1_2k.TabIndex = 5
        Me.RB_PSD1_2k.TabStop = True
        Me.RB_PSD1_2k.Text = "2048"
        Me.RB_PSD1_2k.UseVisualStyleBackColor = True
        '
        'RB_PSD1_1k
        '
        Me.RB_PSD1_1k.AutoSize = True
        Me.RB_PSD1_1k.Location = New System.Drawing.Point(26, 58)
        Me.RB_PSD1_1k.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_PSD1_1k.Name = "RB_PSD1_1k"
        Me.RB_PSD1_1k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD1_1k.TabIndex = 4
        Me.RB_PSD1_1k.TabStop = True
        Me.RB_PSD1_1k.Text = "1024"
        Me.RB_PSD1_1k.UseVisualStyleBackColor = True
        '
        'GBox_Det2Bins
        '
        Me.GBox_Det2Bins.Controls.Add(Me.RB_PSD2_8k)
        Me.GBox_Det2Bins.Controls.Add(Me.RB_PSD2_4k)
        Me.GBox_Det2Bins.Controls.Add(Me.RB_PSD2_2k)
        Me.GBox_Det2Bins.Controls.Add(Me.RB_PSD2_1k)
        Me.GBox_Det2Bins.Enabled = False
        Me.GBox_Det2Bins.Location = New System.Drawing.Point(9, 148)
        Me.GBox_Det2Bins.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Det2Bins.Name = "GBox_Det2Bins"
        Me.GBox_Det2Bins.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Det2Bins.Size = New System.Drawing.Size(450, 123)
        Me.GBox_Det2Bins.TabIndex = 0
        Me.GBox_Det2Bins.TabStop = False
        Me.GBox_Det2Bins.Text = "Number of Bins/Channels of PSD2"
        '
        'RB_PSD2_8k
        '
        Me.RB_PSD2_8k.AutoSize = True
        Me.RB_PSD2_8k.Location = New System.Drawing.Point(359, 55)
        Me.RB_PSD2_8k.Name = "RB_PSD2_8k"
        Me.RB_PSD2_8k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD2_8k.TabIndex = 4
        Me.RB_PSD2_8k.TabStop = True
        Me.RB_PSD2_8k.Text = "8192"
        Me.RB_PSD2_8k.UseVisualStyleBackColor = True
        '
        'RB_PSD2_4k
        '
        Me.RB_PSD2_4k.AutoSize = True
        Me.RB_PSD2_4k.Location = New System.Drawing.Point(245, 55)
        Me.RB_PSD2_4k.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_PSD2_4k.Name = "RB_PSD2_4k"
        Me.RB_PSD2_4k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD2_4k.TabIndex = 3
        Me.RB_PSD2_4k.TabStop = True
        Me.RB_PSD2_4k.Text = "4096"
        Me.RB_PSD2_4k.UseVisualStyleBackColor = True
        '
        'RB_PSD2_2k
        '
        Me.RB_PSD2_2k.AutoSize = True
        Me.RB_PSD2_2k.Location = New System.Drawing.Point(132, 55)
        Me.RB_PSD2_2k.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_PSD2_2k.Name = "RB_PSD2_2k"
        Me.RB_PSD2_2k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD2_2k.TabIndex = 2
        Me.RB_PSD2_2k.TabStop = True
        Me.RB_PSD2_2k.Text = "2048"
        Me.RB_PSD2_2k.UseVisualStyleBackColor = True
        '
        'RB_PSD2_1k
        '
        Me.RB_PSD2_1k.AutoSize = True
        Me.RB_PSD2_1k.Location = New System.Drawing.Point(26, 55)
        Me.RB_PSD2_1k.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_PSD2_1k.Name = "RB_PSD2_1k"
        Me.RB_PSD2_1k.Size = New System.Drawing.Size(70, 24)
        Me.RB_PSD2_1k.TabIndex = 1
        Me.RB_PSD2_1k.TabStop = True
        Me.RB_PSD2_1k.Text = "1024"
        Me.RB_PSD2_1k.UseVisualStyleBackColor = True
        '
        'TabTrigger
        '
        Me.TabTrigger.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabTrigger.Controls.Add(Me.GroupBox4)
        Me.TabTrigger.Controls.Add(Me.GBox_InpTrg)
        Me.TabTrigger.Location = New System.Drawing.Point(4, 29)
        Me.TabTrigger.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabTrigger.Name = "TabTrigger"
        Me.TabTrigger.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabTrigger.Size = New System.Drawing.Size(472, 304)
        Me.TabTrigger.TabIndex = 2
        Me.TabTrigger.Text = "Trigger"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RB_OutLog2)
        Me.GroupBox4.Controls.Add(Me.RB_OutLog1)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 188)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Size = New System.Drawing.Size(450, 100)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Output Trigger"
        '
        'RB_OutLog2
        '
        Me.RB_OutLog2.AutoSize = True
        Me.RB_OutLog2.Location = New System.Drawing.Point(246, 46)
        Me.RB_OutLog2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_OutLog2.Name = "RB_OutLog2"
        Me.RB_OutLog2.Size = New System.Drawing.Size(191, 24)
        Me.RB_OutLog2.TabIndex = 1
        Me.RB_OutLog2.Text = "Active Low (neg. logic)"
        Me.RB_OutLog2.UseVisualStyleBackColor = True
        '
        'RB_OutLog1
        '
        Me.RB_OutLog1.AutoSize = True
        Me.RB_OutLog1.Checked = True
        Me.RB_OutLog1.Location = New System.Drawing.Point(18, 46)
        Me.RB_OutLog1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_OutLog1.Name = "RB_OutLog1"
        Me.RB_OutLog1.Size = New System.Drawing.Size(194, 24)
        Me.RB_OutLog1.TabIndex = 0
        Me.RB_OutLog1.TabStop = True
        Me.RB_OutLog1.Text = "Active High (pos. logic)"
        Me.RB_OutLog1.UseVisualStyleBackColor = True
        '
        'GBox_InpTrg
        '
        Me.GBox_InpTrg.Controls.Add(Me.GroupBox3)
        Me.GBox_InpTrg.Controls.Add(Me.GroupBox2)
        Me.GBox_InpTrg.Location = New System.Drawing.Point(9, 9)
        Me.GBox_InpTrg.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_InpTrg.Name = "GBox_InpTrg"
        Me.GBox_InpTrg.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_InpTrg.Size = New System.Drawing.Size(450, 169)
        Me.GBox_InpTrg.TabIndex = 0
        Me.GBox_InpTrg.TabStop = False
        Me.GBox_InpTrg.Text = "Input Trigger"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RB_InpLog4)
        Me.GroupBox3.Controls.Add(Me.RB_InpLog3)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 98)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(432, 55)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'RB_InpLog4
        '
        Me.RB_InpLog4.AutoSize = True
        Me.RB_InpLog4.Location = New System.Drawing.Point(237, 20)
        Me.RB_InpLog4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_InpLog4.Name = "RB_InpLog4"
        Me.RB_InpLog4.Size = New System.Drawing.Size(171, 24)
        Me.RB_InpLog4.TabIndex = 1
        Me.RB_InpLog4.Text = "Stop on rising edge"
        Me.RB_InpLog4.UseVisualStyleBackColor = True
        '
        'RB_InpLog3
        '
        Me.RB_InpLog3.AutoSize = True
        Me.RB_InpLog3.Checked = True
        Me.RB_InpLog3.Location = New System.Drawing.Point(9, 20)
        Me.RB_InpLog3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_InpLog3.Name = "RB_InpLog3"
        Me.RB_InpLog3.Size = New System.Drawing.Size(175, 24)
        Me.RB_InpLog3.TabIndex = 0
        Me.RB_InpLog3.TabStop = True
        Me.RB_InpLog3.Text = "Stop on falling edge"
        Me.RB_InpLog3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RB_InpLog2)
        Me.GroupBox2.Controls.Add(Me.RB_InpLog1)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 31)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(432, 55)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'RB_InpLog2
        '
        Me.RB_InpLog2.AutoSize = True
        Me.RB_InpLog2.Location = New System.Drawing.Point(237, 20)
        Me.RB_InpLog2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_InpLog2.Name = "RB_InpLog2"
        Me.RB_InpLog2.Size = New System.Drawing.Size(172, 24)
        Me.RB_InpLog2.TabIndex = 1
        Me.RB_InpLog2.Text = "Start on rising edge"
        Me.RB_InpLog2.UseVisualStyleBackColor = True
        '
        'RB_InpLog1
        '
        Me.RB_InpLog1.AutoSize = True
        Me.RB_InpLog1.Checked = True
        Me.RB_InpLog1.Location = New System.Drawing.Point(9, 20)
        Me.RB_InpLog1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_InpLog1.Name = "RB_InpLog1"
        Me.RB_InpLog1.Size = New System.Drawing.Size(176, 24)
        Me.RB_InpLog1.TabIndex = 0
        Me.RB_InpLog1.TabStop = True
        Me.RB_InpLog1.Text = "Start on falling edge"
        Me.RB_InpLog1.UseVisualStyleBackColor = True
        '
        'TabMulti
        '
        Me.TabMulti.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabMulti.Controls.Add(Me.GroupBox5)
        Me.TabMulti.Location = New System.Drawing.Point(4, 29)
        Me.TabMulti.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabMulti.Name = "TabMulti"
        Me.TabMulti.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabMulti.Size = New System.Drawing.Size(472, 304)
        Me.TabMulti.TabIndex = 3
        Me.TabMulti.Text = "Multi"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txt_MultiFile)
        Me.GroupBox5.Controls.Add(Me.MultiLoad)
        Me.GroupBox5.Controls.Add(Me.txt_Multi2)
        Me.GroupBox5.Controls.Add(Me.lbl_Multi2)
        Me.GroupBox5.Controls.Add(Me.txt_Multi1)
        Me.GroupBox5.Controls.Add(Me.lbl_Multi1)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox5.Size = New System.Drawing.Size(450, 277)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Automated Series of Measurements"
        '
        'txt_MultiFile
        '
        Me.txt_MultiFile.BackColor = System.Drawing.SystemColors.Menu
        Me.txt_MultiFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_MultiFile.Location = New System.Drawing.Point(31, 60)
        Me.txt_MultiFile.Multiline = True
        Me.txt_MultiFile.Name = "txt_MultiFile"
        Me.txt_MultiFile.Size = New System.Drawing.Size(383, 93)
        Me.txt_MultiFile.TabIndex = 10
        '
        'MultiLoad
        '
        Me.MultiLoad.CausesValidation = False
        Me.MultiLoad.Location = New System.Drawing.Point(332, 178)
        Me.MultiLoad.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MultiLoad.Name = "MultiLoad"
        Me.MultiLoad.Size = New System.Drawing.Size(100, 34)
        Me.MultiLoad.TabIndex = 9
        Me.MultiLoad.Text = "&Load"
        Me.MultiLoad.UseVisualStyleBackColor = True
        '
        'txt_Multi2
        '
        Me.txt_Multi2.Location = New System.Drawing.Point(390, 222)
        Me.txt_Multi2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_Multi2.Name = "txt_Multi2"
        Me.txt_Multi2.Size = New System.Drawing.Size(42, 26)
        Me.txt_Multi2.TabIndex = 8
        '
        'lbl_Multi2
        '
        Me.lbl_Multi2.AutoSize = True
        Me.lbl_Multi2.Location = New System.Drawing.Point(242, 226)
        Me.lbl_Multi2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Multi2.Name = "lbl_Multi2"
        Me.lbl_Multi2.Size = New System.Drawing.Size(146, 20)
        Me.lbl_Multi2.TabIndex = 7
        Me.lbl_Multi2.Text = "Last Measurement:"
        '
        'txt_Multi1
        '
        Me.txt_Multi1.Location = New System.Drawing.Point(159, 222)
        Me.txt_Multi1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_Multi1.Name = "txt_Multi1"
        Me.txt_Multi1.Size = New System.Drawing.Size(34, 26)
        Me.txt_Multi1.TabIndex = 6
        '
        'lbl_Multi1
        '
        Me.lbl_Multi1.AutoSize = True
        Me.lbl_Multi1.Location = New System.Drawing.Point(12, 226)
        Me.lbl_Multi1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Multi1.Name = "lbl_Multi1"
        Me.lbl_Multi1.Size = New System.Drawing.Size(150, 20)
        Me.lbl_Multi1.TabIndex = 5
        Me.lbl_Multi1.Text = "First Measurement: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 24)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Define Protocol-File:"
        '
        'TabMux
        '
        Me.TabMux.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabMux.Controls.Add(Me.GroupBox6)
        Me.TabMux.Location = New System.Drawing.Point(4, 29)
        Me.TabMux.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabMux.Name = "TabMux"
        Me.TabMux.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabMux.Size = New System.Drawing.Size(472, 304)
        Me.TabMux.TabIndex = 4
        Me.TabMux.Text = "MUX"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox6.Controls.Add(Me.lbl_mux_act2)
        Me.GroupBox6.Controls.Add(Me.lbl_mux_act1)
        Me.GroupBox6.Controls.Add(Me.lbl_muxtime2)
        Me.GroupBox6.Controls.Add(Me.lbl_muxtime1)
        Me.GroupBox6.Controls.Add(Me.HSc_Det2)
        Me.GroupBox6.Controls.Add(Me.HSc_Det1)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox6.Size = New System.Drawing.Size(450, 277)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Multiplexer Settings"
        '
        'lbl_mux_act2
        '
        Me.lbl_mux_act2.AutoSize = True
        Me.lbl_mux_act2.Location = New System.Drawing.Point(21, 223)
        Me.lbl_mux_act2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_mux_act2.Name = "lbl_mux_act2"
        Me.lbl_mux_act2.Size = New System.Drawing.Size(324, 20)
        Me.lbl_mux_act2.TabIndex = 7
        Me.lbl_mux_act2.Text = "Detector 2: Integral-Time = 9,999,999.99 sec"
        '
        'lbl_mux_act1
        '
        Me.lbl_mux_act1.AutoSize = True
        Me.lbl_mux_act1.Location = New System.Drawing.Point(21, 171)
        Me.lbl_mux_act1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_mux_act1.Name = "lbl_mux_act1"
        Me.lbl_mux_act1.Size = New System.Drawing.Size(324, 20)
        Me.lbl_mux_act1.TabIndex = 6
        Me.lbl_mux_act1.Text = "Detector 1: Integral-Time = 9,999,999.99 sec"
        '
        'lbl_muxtime2
        '
        Me.lbl_muxtime2.AutoSize = True
        Me.lbl_muxtime2.Location = New System.Drawing.Point(350, 108)
        Me.lbl_muxtime2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_muxtime2.Name = "lbl_muxtime2"
        Me.lbl_muxtime2.Size = New System.Drawing.Size(61, 20)
        Me.lbl_muxtime2.TabIndex = 5
        Me.lbl_muxtime2.Text = "100 ms"
        '
        'lbl_muxtime1
        '
        Me.lbl_muxtime1.AutoSize = True
        Me.lbl_muxtime1.Location = New System.Drawing.Point(350, 49)
        Me.lbl_muxtime1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_muxtime1.Name = "lbl_muxtime1"
        Me.lbl_muxtime1.Size = New System.Drawing.Size(61, 20)
        Me.lbl_muxtime1.TabIndex = 4
        Me.lbl_muxtime1.Text = "500 ms"
        '
        'HSc_Det2
        '
        Me.HSc_Det2.LargeChange = 5
        Me.HSc_Det2.Location = New System.Drawing.Point(86, 102)
        Me.HSc_Det2.Maximum = 24
        Me.HSc_Det2.Name = "HSc_Det2"
        Me.HSc_Det2.Size = New System.Drawing.Size(240, 17)
        Me.HSc_Det2.TabIndex = 3
        '
        'HSc_Det1
        '
        Me.HSc_Det1.LargeChange = 5
        Me.HSc_Det1.Location = New System.Drawing.Point(86, 43)
        Me.HSc_Det1.Maximum = 24
        Me.HSc_Det1.Name = "HSc_Det1"
        Me.HSc_Det1.Size = New System.Drawing.Size(240, 17)
        Me.HSc_Det1.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 108)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Det. 2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 49)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Det. 1"
        '
        'DAQ_Settings
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(486, 400)
        Me.Controls.Add(Me.TabCtrlDAQ)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DAQ_Settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Measurement Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabCtrlDAQ.ResumeLayout(False)
        Me.TabDAQ.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GpBox_StopCond.ResumeLayout(False)
        Me.GpBox_StopCond.PerformLayout()
        Me.TabBins.ResumeLayout(False)
        Me.GBox_Det1Bins.ResumeLayout(False)
        Me.GBox_Det1Bins.PerformLayout()
        Me.GBox_Det2Bins.ResumeLayout(False)
        Me.GBox_Det2Bins.PerformLayout()
        Me.TabTrigger.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GBox_InpTrg.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabMulti.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabMux.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents TabCtrlDAQ As System.Windows.Forms.TabControl
    Friend WithEvents TabDAQ As System.Windows.Forms.TabPage
    Friend WithEvents TabBins As System.Windows.Forms.TabPage
    Friend WithEvents TabTrigger As System.Windows.Forms.TabPage
    Friend WithEvents TabMulti As System.Windows.Forms.TabPage
    Friend WithEvents TabMux As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBox_InpTrg1 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_stopcond As System.Windows.Forms.Label
    Friend WithEvents ChkBox_OutTrg As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_InpTrg2 As System.Windows.Forms.CheckBox
    Friend WithEvents GBox_Det1Bins As System.Windows.Forms.GroupBox
    Friend WithEvents GBox_Det2Bins As System.Windows.Forms.GroupBox
    Friend WithEvents RB_PSD1_8k As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD1_4k As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD1_2k As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD1_1k As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD2_4k As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD2_2k As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PSD2_1k As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GBox_InpTrg As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_InpLog4 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_InpLog3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_InpLog2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_InpLog1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_OutLog2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_OutLog1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Multi1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Multi2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Multi2 As System.Windows.Forms.Label
    Friend WithEvents txt_Multi1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents HSc_Det2 As System.Windows.Forms.HScrollBar
    Friend WithEvents HSc_Det1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_mux_act2 As System.Windows.Forms.Label
    Friend WithEvents lbl_mux_act1 As System.Windows.Forms.Label
    Friend WithEvents lbl_muxtime2 As System.Windows.Forms.Label
    Friend WithEvents lbl_muxtime1 As System.Windows.Forms.Label
    Friend WithEvents cmb_stop_cond As System.Windows.Forms.ComboBox
    Friend WithEvents MultiLoad As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RB_PSD2_8k As System.Windows.Forms.RadioButton
    Friend WithEvents txt_MultiFile As System.Windows.Forms.TextBox
    Friend WithEvents GpBox_StopCond As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_preset As System.Windows.Forms.Label
    Friend WithEvents txt_preset As System.Windows.Forms.TextBox
End Class
