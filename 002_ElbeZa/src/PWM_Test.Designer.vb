<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PWM_Test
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
        Me.HSc_PWM1 = New System.Windows.Forms.HScrollBar()
        Me.HSc_PWM2 = New System.Windows.Forms.HScrollBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_PWM1 = New System.Windows.Forms.Label()
        Me.lbl_PWM2 = New System.Windows.Forms.Label()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Read = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HSc_PWM1
        '
        Me.HSc_PWM1.LargeChange = 100
        Me.HSc_PWM1.Location = New System.Drawing.Point(87, 14)
        Me.HSc_PWM1.Maximum = 65634
        Me.HSc_PWM1.Name = "HSc_PWM1"
        Me.HSc_PWM1.Size = New System.Drawing.Size(408, 27)
        Me.HSc_PWM1.TabIndex = 1
        '
        'HSc_PWM2
        '
        Me.HSc_PWM2.LargeChange = 100
        Me.HSc_PWM2.Location = New System.Drawing.Point(87, 86)
        Me.HSc_PWM2.Maximum = 65634
        Me.HSc_PWM2.Name = "HSc_PWM2"
        Me.HSc_PWM2.Size = New System.Drawing.Size(406, 27)
        Me.HSc_PWM2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "PWM 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 98)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "PWM 2"
        '
        'lbl_PWM1
        '
        Me.lbl_PWM1.AutoSize = True
        Me.lbl_PWM1.Location = New System.Drawing.Point(514, 28)
        Me.lbl_PWM1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_PWM1.Name = "lbl_PWM1"
        Me.lbl_PWM1.Size = New System.Drawing.Size(54, 20)
        Me.lbl_PWM1.TabIndex = 5
        Me.lbl_PWM1.Text = "56789"
        '
        'lbl_PWM2
        '
        Me.lbl_PWM2.AutoSize = True
        Me.lbl_PWM2.Location = New System.Drawing.Point(514, 98)
        Me.lbl_PWM2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_PWM2.Name = "lbl_PWM2"
        Me.lbl_PWM2.Size = New System.Drawing.Size(54, 20)
        Me.lbl_PWM2.TabIndex = 6
        Me.lbl_PWM2.Text = "32000"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(466, 158)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 35)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "E&xit"
        '
        'Read
        '
        Me.Read.Location = New System.Drawing.Point(362, 158)
        Me.Read.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Read.Name = "Read"
        Me.Read.Size = New System.Drawing.Size(96, 34)
        Me.Read.TabIndex = 8
        Me.Read.Text = "&Read"
        Me.Read.UseVisualStyleBackColor = True
        '
        'PWM_Test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(585, 212)
        Me.Controls.Add(Me.Read)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.lbl_PWM2)
        Me.Controls.Add(Me.lbl_PWM1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HSc_PWM2)
        Me.Controls.Add(Me.HSc_PWM1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PWM_Test"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PWM Test"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HSc_PWM1 As System.Windows.Forms.HScrollBar
    Friend WithEvents HSc_PWM2 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_PWM1 As System.Windows.Forms.Label
    Friend WithEvents lbl_PWM2 As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Read As System.Windows.Forms.Button
End Class
