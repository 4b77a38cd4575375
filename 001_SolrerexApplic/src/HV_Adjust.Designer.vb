<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HV_Adjust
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Off = New System.Windows.Forms.Button()
        Me.Button_Set = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.TabCtrl_HV = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GBox_HV_Det1 = New System.Windows.Forms.GroupBox()
        Me.ProgBar_HV1 = New System.Windows.Forms.ProgressBar()
        Me.lbl_act_hv1 = New System.Windows.Forms.Label()
        Me.cmd_old_HV1 = New System.Windows.Forms.Button()
        Me.HSC_hvs1 = New System.Windows.Forms.HScrollBar()
        Me.lbl_hvs1 = New System.Windows.Forms.Label()
        Me.lbl_fix1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GBox_HV_Det2 = New System.Windows.Forms.GroupBox()
        Me.ProgBar_HV2 = New System.Windows.Forms.ProgressBar()
        Me.lbl_act_hv2 = New System.Windows.Forms.Label()
        Me.cmd_old_HV2 = New System.Windows.Forms.Button()
        Me.HSC_hvs2 = New System.Windows.Forms.HScrollBar()
        Me.lbl_hvs2 = New System.Windows.Forms.Label()
        Me.lbl_fix2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabCtrl_HV.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GBox_HV_Det1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GBox_HV_Det2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.43182!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.56818!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Off, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Set, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Close, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(124, 315)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(324, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Off
        '
        Me.Button_Off.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Off.CausesValidation = False
        Me.Button_Off.Location = New System.Drawing.Point(111, 5)
        Me.Button_Off.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Off.Name = "Button_Off"
        Me.Button_Off.Size = New System.Drawing.Size(90, 35)
        Me.Button_Off.TabIndex = 2
        Me.Button_Off.Text = "&Off"
        '
        'Button_Set
        '
        Me.Button_Set.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Set.CausesValidation = False
        Me.Button_Set.Location = New System.Drawing.Point(6, 5)
        Me.Button_Set.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Set.Name = "Button_Set"
        Me.Button_Set.Size = New System.Drawing.Size(90, 35)
        Me.Button_Set.TabIndex = 1
        Me.Button_Set.Text = "&Set"
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Close.CausesValidation = False
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Location = New System.Drawing.Point(221, 5)
        Me.Button_Close.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(90, 35)
        Me.Button_Close.TabIndex = 2
        Me.Button_Close.Text = "&Close"
        '
        'TabCtrl_HV
        '
        Me.TabCtrl_HV.Controls.Add(Me.TabPage1)
        Me.TabCtrl_HV.Controls.Add(Me.TabPage2)
        Me.TabCtrl_HV.Location = New System.Drawing.Point(9, 5)
        Me.TabCtrl_HV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabCtrl_HV.Name = "TabCtrl_HV"
        Me.TabCtrl_HV.SelectedIndex = 0
        Me.TabCtrl_HV.Size = New System.Drawing.Size(446, 308)
        Me.TabCtrl_HV.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GBox_HV_Det1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Size = New System.Drawing.Size(438, 275)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "DET 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GBox_HV_Det1
        '
        Me.GBox_HV_Det1.BackColor = System.Drawing.SystemColors.Control
        Me.GBox_HV_Det1.Controls.Add(Me.ProgBar_HV1)
        Me.GBox_HV_Det1.Controls.Add(Me.lbl_act_hv1)
        Me.GBox_HV_Det1.Controls.Add(Me.cmd_old_HV1)
        Me.GBox_HV_Det1.Controls.Add(Me.HSC_hvs1)
        Me.GBox_HV_Det1.Controls.Add(Me.lbl_hvs1)
        Me.GBox_HV_Det1.Controls.Add(Me.lbl_fix1)
        Me.GBox_HV_Det1.Location = New System.Drawing.Point(6, 6)
        Me.GBox_HV_Det1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_HV_Det1.Name = "GBox_HV_Det1"
        Me.GBox_HV_Det1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_HV_Det1.Size = New System.Drawing.Size(420, 246)
        Me.GBox_HV_Det1.TabIndex = 19
        Me.GBox_HV_Det1.TabStop = False
        Me.GBox_HV_Det1.Text = "High-Voltage Detector 1"
        '
        'ProgBar_HV1
        '
        Me.ProgBar_HV1.BackColor = System.Drawing.SystemColors.Control
        Me.ProgBar_HV1.ForeColor = System.Drawing.Color.Red
        Me.ProgBar_HV1.Location = New System.Drawing.Point(22, 208)
        Me.ProgBar_HV1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ProgBar_HV1.Name = "ProgBar_HV1"
        Me.ProgBar_HV1.Size = New System.Drawing.Size(375, 28)
        Me.ProgBar_HV1.TabIndex = 19
        '
        'lbl_act_hv1
        '
        Me.lbl_act_hv1.AutoSize = True
        Me.lbl_act_hv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_act_hv1.ForeColor = System.Drawing.Color.Black
        Me.lbl_act_hv1.Location = New System.Drawing.Point(68, 177)
        Me.lbl_act_hv1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_act_hv1.Name = "lbl_act_hv1"
        Me.lbl_act_hv1.Size = New System.Drawing.Size(0, 20)
        Me.lbl_act_hv1.TabIndex = 18
        '
        'cmd_old_HV1
        '
        Me.cmd_old_HV1.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_old_HV1.Location = New System.Drawing.Point(42, 123)
        Me.cmd_old_HV1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_old_HV1.Name = "cmd_old_HV1"
        Me.cmd_old_HV1.Size = New System.Drawing.Size(339, 35)
        Me.cmd_old_HV1.TabIndex = 6
        Me.cmd_old_HV1.Text = "&Retrieve last HV-value"
        Me.cmd_old_HV1.UseVisualStyleBackColor = False
        '
        'HSC_hvs1
        '
        Me.HSC_hvs1.Location = New System.Drawing.Point(22, 69)
        Me.HSC_hvs1.Maximum = 5009
        Me.HSC_hvs1.Name = "HSC_hvs1"
        Me.HSC_hvs1.Size = New System.Drawing.Size(375, 19)
        Me.HSC_hvs1.TabIndex = 5
        '
        'lbl_hvs1
        '
        Me.lbl_hvs1.AutoSize = True
        Me.lbl_hvs1.Location = New System.Drawing.Point(207, 38)
        Me.lbl_hvs1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_hvs1.Name = "lbl_hvs1"
        Me.lbl_hvs1.Size = New System.Drawing.Size(0, 20)
        Me.lbl_hvs1.TabIndex = 4
        '
        'lbl_fix1
        '
        Me.lbl_fix1.AutoSize = True
        Me.lbl_fix1.Location = New System.Drawing.Point(22, 38)
        Me.lbl_fix1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_fix1.Name = "lbl_fix1"
        Me.lbl_fix1.Size = New System.Drawing.Size(181, 20)
        Me.lbl_fix1.TabIndex = 3
        Me.lbl_fix1.Text = "High-Voltage Set-Value:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GBox_HV_Det2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Size = New System.Drawing.Size(438, 275)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "DET 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GBox_HV_Det2
        '
        Me.GBox_HV_Det2.BackColor = System.Drawing.SystemColors.Control
        Me.GBox_HV_Det2.Controls.Add(Me.ProgBar_HV2)
        Me.GBox_HV_Det2.Controls.Add(Me.lbl_act_hv2)
        Me.GBox_HV_Det2.Controls.Add(Me.cmd_old_HV2)
        Me.GBox_HV_Det2.Controls.Add(Me.HSC_hvs2)
        Me.GBox_HV_Det2.Controls.Add(Me.lbl_hvs2)
        Me.GBox_HV_Det2.Controls.Add(Me.lbl_fix2)
        Me.GBox_HV_Det2.Location = New System.Drawing.Point(6, 6)
        Me.GBox_HV_Det2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_HV_Det2.Name = "GBox_HV_Det2"
        Me.GBox_HV_Det2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_HV_Det2.Size = New System.Drawing.Size(420, 246)
        Me.GBox_HV_Det2.TabIndex = 20
        Me.GBox_HV_Det2.TabStop = False
        Me.GBox_HV_Det2.Text = "High-Voltage Detector 2"
        '
        'ProgBar_HV2
        '
        Me.ProgBar_HV2.BackColor = System.Drawing.SystemColors.Control
        Me.ProgBar_HV2.ForeColor = System.Drawing.Color.Red
        Me.ProgBar_HV2.Location = New System.Drawing.Point(22, 208)
        Me.ProgBar_HV2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ProgBar_HV2.Name = "ProgBar_HV2"
        Me.ProgBar_HV2.Size = New System.Drawing.Size(375, 28)
        Me.ProgBar_HV2.TabIndex = 20
        '
        'lbl_act_hv2
        '
        Me.lbl_act_hv2.AutoSize = True
        Me.lbl_act_hv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_act_hv2.ForeColor = System.Drawing.Color.Black
        Me.lbl_act_hv2.Location = New System.Drawing.Point(68, 177)
        Me.lbl_act_hv2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_act_hv2.Name = "lbl_act_hv2"
        Me.lbl_act_hv2.Size = New System.Drawing.Size(0, 20)
        Me.lbl_act_hv2.TabIndex = 19
        '
        'cmd_old_HV2
        '
        Me.cmd_old_HV2.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_old_HV2.Location = New System.Drawing.Point(42, 123)
        Me.cmd_old_HV2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_old_HV2.Name = "cmd_old_HV2"
        Me.cmd_old_HV2.Size = New System.Drawing.Size(339, 35)
        Me.cmd_old_HV2.TabIndex = 7
        Me.cmd_old_HV2.Text = "&Retrieve last HV-value"
        Me.cmd_old_HV2.UseVisualStyleBackColor = False
        '
        'HSC_hvs2
        '
        Me.HSC_hvs2.Location = New System.Drawing.Point(22, 69)
        Me.HSC_hvs2.Maximum = 5009
        Me.HSC_hvs2.Name = "HSC_hvs2"
        Me.HSC_hvs2.Size = New System.Drawing.Size(375, 19)
        Me.HSC_hvs2.TabIndex = 6
        '
        'lbl_hvs2
        '
        Me.lbl_hvs2.AutoSize = True
        Me.lbl_hvs2.Location = New System.Drawing.Point(207, 38)
        Me.lbl_hvs2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_hvs2.Name = "lbl_hvs2"
        Me.lbl_hvs2.Size = New System.Drawing.Size(0, 20)
        Me.lbl_hvs2.TabIndex = 5
        '
        'lbl_fix2
        '
        Me.lbl_fix2.AutoSize = True
        Me.lbl_fix2.Location = New System.Drawing.Point(22, 38)
        Me.lbl_fix2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_fix2.Name = "lbl_fix2"
        Me.lbl_fix2.Size = New System.Drawing.Size(181, 20)
        Me.lbl_fix2.TabIndex = 4
        Me.lbl_fix2.Text = "High-Voltage Set-Value:"
        '
        'HV_Adjust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(454, 366)
        Me.Controls.Add(Me.TabCtrl_HV)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HV_Adjust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "High Voltage Adjust"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabCtrl_HV.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GBox_HV_Det1.ResumeLayout(False)
        Me.GBox_HV_Det1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GBox_HV_Det2.ResumeLayout(False)
        Me.GBox_HV_Det2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Set As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Button_Off As System.Windows.Forms.Button
    Friend WithEvents TabCtrl_HV As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GBox_HV_Det1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_act_hv1 As System.Windows.Forms.Label
    Friend WithEvents cmd_old_HV1 As System.Windows.Forms.Button
    Friend WithEvents HSC_hvs1 As System.Windows.Forms.HScrollBar
    Friend WithEvents lbl_hvs1 As System.Windows.Forms.Label
    Friend WithEvents lbl_fix1 As System.Windows.Forms.Label
    Friend WithEvents ProgBar_HV1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GBox_HV_Det2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgBar_HV2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_act_hv2 As System.Windows.Forms.Label
    Friend WithEvents cmd_old_HV2 As System.Windows.Forms.Button
    Friend WithEvents HSC_hvs2 As System.Windows.Forms.HScrollBar
    Friend WithEvents lbl_hvs2 As System.Windows.Forms.Label
    Friend WithEvents lbl_fix2 As System.Windows.Forms.Label

End Class
