<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ADC_Test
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.cmd_read_15 = New System.Windows.Forms.Button()
        Me.cmd_read_14 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmd_SR_Cfg = New System.Windows.Forms.Button()
        Me.lbl_Sampling_Ch15 = New System.Windows.Forms.Label()
        Me.lbl_Sampling_Ch14 = New System.Windows.Forms.Label()
        Me.lbl_SR_Ch15 = New System.Windows.Forms.Label()
        Me.lbl_RD_Ch14 = New System.Windows.Forms.Label()
        Me.HSc_SR_Ch15 = New System.Windows.Forms.HScrollBar()
        Me.HSc_SR_Ch14 = New System.Windows.Forms.HScrollBar()
        Me.lbl_ADC_val = New System.Windows.Forms.Label()
        Me.lbl_ADC_digval = New System.Windows.Forms.Label()
        Me.lbl_buffer = New System.Windows.Forms.Label()
        Me.lbl_buf_len = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.64935!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.35065!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_read_15, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_read_14, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(92, 237)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(348, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(232, 5)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(108, 35)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Close"
        '
        'cmd_read_15
        '
        Me.cmd_read_15.Location = New System.Drawing.Point(117, 5)
        Me.cmd_read_15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_read_15.Name = "cmd_read_15"
        Me.cmd_read_15.Size = New System.Drawing.Size(102, 35)
        Me.cmd_read_15.TabIndex = 3
        Me.cmd_read_15.Text = "Read Ch1&5"
        Me.cmd_read_15.UseVisualStyleBackColor = True
        '
        'cmd_read_14
        '
        Me.cmd_read_14.Location = New System.Drawing.Point(4, 5)
        Me.cmd_read_14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_read_14.Name = "cmd_read_14"
        Me.cmd_read_14.Size = New System.Drawing.Size(105, 35)
        Me.cmd_read_14.TabIndex = 2
        Me.cmd_read_14.Text = "Read Ch1&4"
        Me.cmd_read_14.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd_SR_Cfg)
        Me.GroupBox1.Controls.Add(Me.lbl_Sampling_Ch15)
        Me.GroupBox1.Controls.Add(Me.lbl_Sampling_Ch14)
        Me.GroupBox1.Controls.Add(Me.lbl_SR_Ch15)
        Me.GroupBox1.Controls.Add(Me.lbl_RD_Ch14)
        Me.GroupBox1.Controls.Add(Me.HSc_SR_Ch15)
        Me.GroupBox1.Controls.Add(Me.HSc_SR_Ch14)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 18)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(422, 152)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ADC Sample-Rate"
        '
        'cmd_SR_Cfg
        '
        Me.cmd_SR_Cfg.Location = New System.Drawing.Point(9, 111)
        Me.cmd_SR_Cfg.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_SR_Cfg.Name = "cmd_SR_Cfg"
        Me.cmd_SR_Cfg.Size = New System.Drawing.Size(404, 32)
        Me.cmd_SR_Cfg.TabIndex = 6
        Me.cmd_SR_Cfg.Text = "Configure Sampling-Rate of ADCs"
        Me.cmd_SR_Cfg.UseVisualStyleBackColor = True
        '
        'lbl_Sampling_Ch15
        '
        Me.lbl_Sampling_Ch15.AutoSize = True
        Me.lbl_Sampling_Ch15.Location = New System.Drawing.Point(354, 74)
        Me.lbl_Sampling_Ch15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Sampling_Ch15.Name = "lbl_Sampling_Ch15"
        Me.lbl_Sampling_Ch15.Size = New System.Drawing.Size(30, 20)
        Me.lbl_Sampling_Ch15.TabIndex = 5
        Me.lbl_Sampling_Ch15.Text = "0 s"
        '
        'lbl_Sampling_Ch14
        '
        Me.lbl_Sampling_Ch14.AutoSize = True
        Me.lbl_Sampling_Ch14.Location = New System.Drawing.Point(354, 32)
        Me.lbl_Sampling_Ch14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Sampling_Ch14.Name = "lbl_Sampling_Ch14"
        Me.lbl_Sampling_Ch14.Size = New System.Drawing.Size(30, 20)
        Me.lbl_Sampling_Ch14.TabIndex = 4
        Me.lbl_Sampling_Ch14.Text = "0 s"
        '
        'lbl_SR_Ch15
        '
        Me.lbl_SR_Ch15.AutoSize = True
        Me.lbl_SR_Ch15.Location = New System.Drawing.Point(12, 74)
        Me.lbl_SR_Ch15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SR_Ch15.Name = "lbl_SR_Ch15"
        Me.lbl_SR_Ch15.Size = New System.Drawing.Size(90, 20)
        Me.lbl_SR_Ch15.TabIndex = 3
        Me.lbl_SR_Ch15.Text = "Channel 15"
        '
        'lbl_RD_Ch14
        '
        Me.lbl_RD_Ch14.AutoSize = True
        Me.lbl_RD_Ch14.Location = New System.Drawing.Point(12, 32)
        Me.lbl_RD_Ch14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_RD_Ch14.Name = "lbl_RD_Ch14"
        Me.lbl_RD_Ch14.Size = New System.Drawing.Size(90, 20)
        Me.lbl_RD_Ch14.TabIndex = 2
        Me.lbl_RD_Ch14.Text = "Channel 14"
        '
        'HSc_SR_Ch15
        '
        Me.HSc_SR_Ch15.Location = New System.Drawing.Point(111, 69)
        Me.HSc_SR_Ch15.Maximum = 60009
        Me.HSc_SR_Ch15.Name = "HSc_SR_Ch15"
        Me.HSc_SR_Ch15.Size = New System.Drawing.Size(234, 18)
        Me.HSc_SR_Ch15.TabIndex = 1
        '
        'HSc_SR_Ch14
        '
        Me.HSc_SR_Ch14.Location = New System.Drawing.Point(111, 28)
        Me.HSc_SR_Ch14.Maximum = 60009
        Me.HSc_SR_Ch14.Name = "HSc_SR_Ch14"
        Me.HSc_SR_Ch14.Size = New System.Drawing.Size(234, 18)
        Me.HSc_SR_Ch14.TabIndex = 0
        '
        'lbl_ADC_val
        '
        Me.lbl_ADC_val.AutoSize = True
        Me.lbl_ADC_val.Location = New System.Drawing.Point(190, 191)
        Me.lbl_ADC_val.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ADC_val.Name = "lbl_ADC_val"
        Me.lbl_ADC_val.Size = New System.Drawing.Size(98, 20)
        Me.lbl_ADC_val.TabIndex = 2
        Me.lbl_ADC_val.Text = "ADC-Result:"
        '
        'lbl_ADC_digval
        '
        Me.lbl_ADC_digval.AutoSize = True
        Me.lbl_ADC_digval.Location = New System.Drawing.Point(280, 191)
        Me.lbl_ADC_digval.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ADC_digval.Name = "lbl_ADC_digval"
        Me.lbl_ADC_digval.Size = New System.Drawing.Size(36, 20)
        Me.lbl_ADC_digval.TabIndex = 3
        Me.lbl_ADC_digval.Text = "111"
        '
        'lbl_buffer
        '
        Me.lbl_buffer.AutoSize = True
        Me.lbl_buffer.Location = New System.Drawing.Point(22, 191)
        Me.lbl_buffer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_buffer.Name = "lbl_buffer"
        Me.lbl_buffer.Size = New System.Drawing.Size(112, 20)
        Me.lbl_buffer.TabIndex = 4
        Me.lbl_buffer.Text = "Buffer-Length:"
        '
        'lbl_buf_len
        '
        Me.lbl_buf_len.AutoSize = True
        Me.lbl_buf_len.Location = New System.Drawing.Point(128, 191)
        Me.lbl_buf_len.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_buf_len.Name = "lbl_buf_len"
        Me.lbl_buf_len.Size = New System.Drawing.Size(18, 20)
        Me.lbl_buf_len.TabIndex = 5
        Me.lbl_buf_len.Text = "0"
        '
        'ADC_Test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(458, 300)
        Me.Controls.Add(Me.lbl_buf_len)
        Me.Controls.Add(Me.lbl_buffer)
        Me.Controls.Add(Me.lbl_ADC_digval)
        Me.Controls.Add(Me.lbl_ADC_val)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ADC_Test"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADC_Test"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_SR_Ch15 As System.Windows.Forms.Label
    Friend WithEvents lbl_RD_Ch14 As System.Windows.Forms.Label
    Friend WithEvents HSc_SR_Ch15 As System.Windows.Forms.HScrollBar
    Friend WithEvents HSc_SR_Ch14 As System.Windows.Forms.HScrollBar
    Friend WithEvents lbl_Sampling_Ch15 As System.Windows.Forms.Label
    Friend WithEvents lbl_Sampling_Ch14 As System.Windows.Forms.Label
    Friend WithEvents cmd_SR_Cfg As System.Windows.Forms.Button
    Friend WithEvents cmd_read_15 As System.Windows.Forms.Button
    Friend WithEvents cmd_read_14 As System.Windows.Forms.Button
    Friend WithEvents lbl_ADC_val As System.Windows.Forms.Label
    Friend WithEvents lbl_ADC_digval As System.Windows.Forms.Label
    Friend WithEvents lbl_buffer As System.Windows.Forms.Label
    Friend WithEvents lbl_buf_len As System.Windows.Forms.Label
End Class
