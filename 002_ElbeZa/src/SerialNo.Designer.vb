<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SerialNo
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmb_MEM_cfg = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmb_HV_cfg = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb_gas_cfg = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmb_dev_type = New System.Windows.Forms.ComboBox
        Me.HSc_Inc_no = New System.Windows.Forms.HScrollBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbl_inc_no = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_SN_inc = New System.Windows.Forms.TextBox
        Me.txt_SN_type = New System.Windows.Forms.TextBox
        Me.txt_SN_article = New System.Windows.Forms.TextBox
        Me.txt_SN_date = New System.Windows.Forms.TextBox
        Me.cmd_create = New System.Windows.Forms.Button
        Me.cmd_receive = New System.Windows.Forms.Button
        Me.cmd_transfer = New System.Windows.Forms.Button
        Me.cmd_cancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmb_MEM_cfg)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmb_HV_cfg)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmb_gas_cfg)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_dev_type)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(344, 166)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuration"
        '
        'cmb_MEM_cfg
        '
        Me.cmb_MEM_cfg.FormattingEnabled = True
        Me.cmb_MEM_cfg.Location = New System.Drawing.Point(128, 126)
        Me.cmb_MEM_cfg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_MEM_cfg.Name = "cmb_MEM_cfg"
        Me.cmb_MEM_cfg.Size = New System.Drawing.Size(187, 24)
        Me.cmb_MEM_cfg.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 129)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 17)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "HW-Memory"
        '
        'cmb_HV_cfg
        '
        Me.cmb_HV_cfg.FormattingEnabled = True
        Me.cmb_HV_cfg.Location = New System.Drawing.Point(128, 94)
        Me.cmb_HV_cfg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_HV_cfg.Name = "cmb_HV_cfg"
        Me.cmb_HV_cfg.Size = New System.Drawing.Size(187, 24)
        Me.cmb_HV_cfg.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 97)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "HV-Supply"
        '
        'cmb_gas_cfg
        '
        Me.cmb_gas_cfg.FormattingEnabled = True
        Me.cmb_gas_cfg.Location = New System.Drawing.Point(128, 62)
        Me.cmb_gas_cfg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_gas_cfg.Name = "cmb_gas_cfg"
        Me.cmb_gas_cfg.Size = New System.Drawing.Size(187, 24)
        Me.cmb_gas_cfg.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 66)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Trigger"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Solrerex Type"
        '
        'cmb_dev_type
        '
        Me.cmb_dev_type.FormattingEnabled = True
        Me.cmb_dev_type.Location = New System.Drawing.Point(128, 30)
        Me.cmb_dev_type.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_dev_type.Name = "cmb_dev_type"
        Me.cmb_dev_type.Size = New System.Drawing.Size(187, 24)
        Me.cmb_dev_type.TabIndex = 0
        '
        'HSc_Inc_no
        '
        Me.HSc_Inc_no.Location = New System.Drawing.Point(170, 195)
        Me.HSc_Inc_no.Maximum = 1009
        Me.HSc_Inc_no.Minimum = 1
        Me.HSc_Inc_no.Name = "HSc_Inc_no"
        Me.HSc_Inc_no.Size = New System.Drawing.Size(142, 20)
        Me.HSc_Inc_no.TabIndex = 2
        Me.HSc_Inc_no.Value = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 195)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 17)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Incremental Number"
        '
        'lbl_inc_no
        '
        Me.lbl_inc_no.AutoSize = True
        Me.lbl_inc_no.Location = New System.Drawing.Point(326, 195)
        Me.lbl_inc_no.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_inc_no.Name = "lbl_inc_no"
        Me.lbl_inc_no.Size = New System.Drawing.Size(16, 17)
        Me.lbl_inc_no.TabIndex = 4
        Me.lbl_inc_no.Text = "1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_SN_inc)
        Me.GroupBox2.Controls.Add(Me.txt_SN_type)
        Me.GroupBox2.Controls.Add(Me.txt_SN_article)
        Me.GroupBox2.Controls.Add(Me.txt_SN_date)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 227)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(344, 78)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Serial Number"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(269, 27)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 17)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Block 4"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(183, 27)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 17)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Block 3"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(96, 27)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 17)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Block 2"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 27)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Block 1"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_SN_inc
        '
        Me.txt_SN_inc.Location = New System.Drawing.Point(274, 46)
        Me.txt_SN_inc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_SN_inc.Name = "txt_SN_inc"
        Me.txt_SN_inc.Size = New System.Drawing.Size(52, 22)
        Me.txt_SN_inc.TabIndex = 3
        Me.txt_SN_inc.Text = "xxxx"
        Me.txt_SN_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SN_type
        '
        Me.txt_SN_type.Location = New System.Drawing.Point(187, 46)
        Me.txt_SN_type.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_SN_type.Name = "txt_SN_type"
        Me.txt_SN_type.Size = New System.Drawing.Size(61, 22)
        Me.txt_SN_type.TabIndex = 2
        Me.txt_SN_type.Text = "xxxx"
        Me.txt_SN_type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SN_article
        '
        Me.txt_SN_article.Location = New System.Drawing.Point(100, 46)
        Me.txt_SN_article.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_SN_article.Name = "txt_SN_article"
        Me.txt_SN_article.Size = New System.Drawing.Size(65, 22)
        Me.txt_SN_article.TabIndex = 1
        Me.txt_SN_article.Text = "xxxx"
        Me.txt_SN_article.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SN_date
        '
        Me.txt_SN_date.Location = New System.Drawing.Point(13, 46)
        Me.txt_SN_date.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_SN_date.Name = "txt_SN_date"
        Me.txt_SN_date.Size = New System.Drawing.Size(63, 22)
        Me.txt_SN_date.TabIndex = 0
        Me.txt_SN_date.Text = "yyww"
        Me.txt_SN_date.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_create
        '
        Me.cmd_create.Location = New System.Drawing.Point(378, 31)
        Me.cmd_create.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmd_create.Name = "cmd_create"
        Me.cmd_create.Size = New System.Drawing.Size(115, 34)
        Me.cmd_create.TabIndex = 6
        Me.cmd_create.Text = "Create &S/N"
        Me.cmd_create.UseVisualStyleBackColor = True
        '
        'cmd_receive
        '
        Me.cmd_receive.Location = New System.Drawing.Point(379, 80)
        Me.cmd_receive.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmd_receive.Name = "cmd_receive"
        Me.cmd_receive.Size = New System.Drawing.Size(114, 34)
        Me.cmd_receive.TabIndex = 7
        Me.cmd_receive.Text = "&Read S/N"
        Me.cmd_receive.UseVisualStyleBackColor = True
        '
        'cmd_transfer
        '
        Me.cmd_transfer.Location = New System.Drawing.Point(379, 130)
        Me.cmd_transfer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmd_transfer.Name = "cmd_transfer"
        Me.cmd_transfer.Size = New System.Drawing.Size(115, 34)
        Me.cmd_transfer.TabIndex = 8
        Me.cmd_transfer.Text = "&Write S/N"
        Me.cmd_transfer.UseVisualStyleBackColor = True
        '
        'cmd_cancel
        '
        Me.cmd_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_cancel.Location = New System.Drawing.Point(378, 267)
        Me.cmd_cancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(115, 34)
        Me.cmd_cancel.TabIndex = 9
        Me.cmd_cancel.Text = "&Close"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'SerialNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_cancel
        Me.ClientSize = New System.Drawing.Size(512, 313)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_transfer)
        Me.Controls.Add(Me.cmd_receive)
        Me.Controls.Add(Me.cmd_create)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lbl_inc_no)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.HSc_Inc_no)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SerialNo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serial Number"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_gas_cfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_dev_type As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_HV_cfg As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HSc_Inc_no As System.Windows.Forms.HScrollBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_inc_no As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_SN_inc As System.Windows.Forms.TextBox
    Friend WithEvents txt_SN_type As System.Windows.Forms.TextBox
    Friend WithEvents txt_SN_article As System.Windows.Forms.TextBox
    Friend WithEvents txt_SN_date As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmd_create As System.Windows.Forms.Button
    Friend WithEvents cmd_receive As System.Windows.Forms.Button
    Friend WithEvents cmd_transfer As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmb_MEM_cfg As System.Windows.Forms.ComboBox

End Class
