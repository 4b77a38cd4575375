<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main_Cfg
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.TSMI_File = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Print = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Security = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Login = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_NewLogin = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_ChgLogin = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Device = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_SerialNo = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Memory = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_ADC_Test = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_DDO_Test = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_PWM_Test = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_MoreParameters = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_About = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkBox_Mux = New System.Windows.Forms.CheckBox
        Me.ChkBox_HVM = New System.Windows.Forms.CheckBox
        Me.ChkBox_Clock = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_deadtime = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_RateAvg = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RBut_Mem1 = New System.Windows.Forms.RadioButton
        Me.RBut_Mem2 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RBut_ExtRM1 = New System.Windows.Forms.RadioButton
        Me.RBut_ExtRM2 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl_hvm_max = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl_hv_step = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TSS_lbl_USB = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_File, Me.TSMI_Security, Me.TSMI_Device, Me.TSMI_Help})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.TSMI_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Print, Me.TSM_Exit})
        Me.TSMI_File.Text = "&File"
        Me.TSM_Print.Text = "&Print..."
        Me.TSM_Exit.Text = "E&xit"
        Me.TSMI_Security.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Login, Me.TSM_NewLogin, Me.TSM_ChgLogin})
        Me.TSMI_Security.Text = "&Security"
        Me.TSM_Login.Text = "&Login..."
        Me.TSM_NewLogin.Text = "&New Password..."
        Me.TSM_ChgLogin.Text = "&Change Password..."
        Me.TSMI_Device.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_SerialNo, Me.TSM_Memory, Me.TSM_ADC_Test, Me.TSM_DDO_Test, Me.TSM_PWM_Test, Me.TSM_MoreParameters})
        Me.TSMI_Device.Text = "&Device"
        Me.TSM_SerialNo.Text = "&Serial No..."
        Me.TSM_Memory.Text = "&Memory..."
        Me.TSM_ADC_Test.Text = "&ADC Test..."
        Me.TSM_DDO_Test.Text = "&DDO Test..."
        Me.TSM_PWM_Test.Text = "&PWM Test..."
        Me.TSM_MoreParameters.Text = "M&ore Parameters..."
        Me.TSMI_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_About})
        Me.TSMI_Help.Text = "&Help"
        Me.TSM_About.Text = "&About..."
        '
        'GroupBox1: the settings read from the device (no command writes them, so they only show)
        '
        Me.GroupBox1.Controls.Add(Me.ChkBox_Mux)
        Me.GroupBox1.Controls.Add(Me.ChkBox_HVM)
        Me.GroupBox1.Controls.Add(Me.ChkBox_Clock)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbl_deadtime)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbl_RateAvg)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Size = New System.Drawing.Size(250, 150)
        Me.GroupBox1.Text = "Hardware Settings"
        Me.ChkBox_Mux.AutoSize = True
        Me.ChkBox_Mux.AutoCheck = False
        Me.ChkBox_Mux.Location = New System.Drawing.Point(12, 22)
        Me.ChkBox_Mux.Name = "ChkBox_Mux"
        Me.ChkBox_Mux.Text = "Multiplexer"
        Me.ChkBox_HVM.AutoSize = True
        Me.ChkBox_HVM.AutoCheck = False
        Me.ChkBox_HVM.Location = New System.Drawing.Point(12, 45)
        Me.ChkBox_HVM.Name = "ChkBox_HVM"
        Me.ChkBox_HVM.Text = "High-Voltage Module"
        Me.ChkBox_Clock.AutoSize = True
        Me.ChkBox_Clock.AutoCheck = False
        Me.ChkBox_Clock.Location = New System.Drawing.Point(12, 68)
        Me.ChkBox_Clock.Name = "ChkBox_Clock"
        Me.ChkBox_Clock.Text = "External 32kHz Clock"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 96)
        Me.Label1.Text = "System Dead-Time:"
        Me.lbl_deadtime.AutoSize = True
        Me.lbl_deadtime.Location = New System.Drawing.Point(150, 96)
        Me.lbl_deadtime.Name = "lbl_deadtime"
        Me.lbl_deadtime.Text = "-"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 120)
        Me.Label2.Text = "Internal Rate-Averaging:"
        Me.lbl_RateAvg.AutoSize = True
        Me.lbl_RateAvg.Location = New System.Drawing.Point(150, 120)
        Me.lbl_RateAvg.Name = "lbl_RateAvg"
        Me.lbl_RateAvg.Text = "-"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBut_Mem1)
        Me.GroupBox2.Controls.Add(Me.RBut_Mem2)
        Me.GroupBox2.Location = New System.Drawing.Point(274, 32)
        Me.GroupBox2.Size = New System.Drawing.Size(200, 70)
        Me.GroupBox2.Text = "Installed Memory"
        Me.RBut_Mem1.AutoSize = True
        Me.RBut_Mem1.AutoCheck = False
        Me.RBut_Mem1.Location = New System.Drawing.Point(12, 20)
        Me.RBut_Mem1.Name = "RBut_Mem1"
        Me.RBut_Mem1.Text = "512 kByte SRAM"
        Me.RBut_Mem2.AutoSize = True
        Me.RBut_Mem2.AutoCheck = False
        Me.RBut_Mem2.Location = New System.Drawing.Point(12, 43)
        Me.RBut_Mem2.Name = "RBut_Mem2"
        Me.RBut_Mem2.Text = "1024 kByte SRAM"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RBut_ExtRM1)
        Me.GroupBox3.Controls.Add(Me.RBut_ExtRM2)
        Me.GroupBox3.Location = New System.Drawing.Point(274, 112)
        Me.GroupBox3.Size = New System.Drawing.Size(200, 70)
        Me.GroupBox3.Text = "External Rate-Meter"
        Me.RBut_ExtRM1.AutoSize = True
        Me.RBut_ExtRM1.AutoCheck = False
        Me.RBut_ExtRM1.Location = New System.Drawing.Point(12, 20)
        Me.RBut_ExtRM1.Name = "RBut_ExtRM1"
        Me.RBut_ExtRM1.Text = "Total Rate"
        Me.RBut_ExtRM2.AutoSize = True
        Me.RBut_ExtRM2.AutoCheck = False
        Me.RBut_ExtRM2.Location = New System.Drawing.Point(12, 43)
        Me.RBut_ExtRM2.Name = "RBut_ExtRM2"
        Me.RBut_ExtRM2.Text = "Position Rate"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.lbl_hvm_max)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.lbl_hv_step)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 192)
        Me.GroupBox4.Size = New System.Drawing.Size(462, 70)
        Me.GroupBox4.Text = "High-Voltage Module"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 22)
        Me.Label3.Text = "High-Voltage Maximum:"
        Me.lbl_hvm_max.AutoSize = True
        Me.lbl_hvm_max.Location = New System.Drawing.Point(200, 22)
        Me.lbl_hvm_max.Name = "lbl_hvm_max"
        Me.lbl_hvm_max.Text = "-"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 45)
        Me.Label4.Text = "Smallest High-Voltage Step:"
        Me.lbl_hv_step.AutoSize = True
        Me.lbl_hv_step.Location = New System.Drawing.Point(200, 45)
        Me.lbl_hv_step.Name = "lbl_hv_step"
        Me.lbl_hv_step.Text = "-"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSS_lbl_USB})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.TSS_lbl_USB.Text = " USB detached"
        '
        'Main_Cfg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 298)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Main_Cfg"
        Me.Text = "Hardware Configuration"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TSMI_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Security As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Login As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_NewLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_ChgLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Device As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_SerialNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Memory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_ADC_Test As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_DDO_Test As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_PWM_Test As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_MoreParameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBox_Mux As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_HVM As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Clock As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_deadtime As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_RateAvg As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RBut_Mem1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBut_Mem2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RBut_ExtRM1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBut_ExtRM2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_hvm_max As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_hv_step As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSS_lbl_USB As System.Windows.Forms.ToolStripStatusLabel
End Class
