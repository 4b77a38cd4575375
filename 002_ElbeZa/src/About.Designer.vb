<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_FW_revision = New System.Windows.Forms.Label()
        Me.lbl_SW_revision = New System.Windows.Forms.Label()
        Me.Ok_Button = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_serno = New System.Windows.Forms.Label()
        Me.lbl_copyright = New System.Windows.Forms.Label()
        Me.lbl_detector = New System.Windows.Forms.Label()
        Me.lbl_purpose = New System.Windows.Forms.Label()
        Me.lbl_type = New System.Windows.Forms.Label()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.lbl_msft = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_FW_revision)
        Me.GroupBox1.Controls.Add(Me.lbl_SW_revision)
        Me.GroupBox1.Controls.Add(Me.Ok_Button)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lbl_serno)
        Me.GroupBox1.Controls.Add(Me.lbl_copyright)
        Me.GroupBox1.Controls.Add(Me.lbl_detector)
        Me.GroupBox1.Controls.Add(Me.lbl_purpose)
        Me.GroupBox1.Controls.Add(Me.lbl_type)
        Me.GroupBox1.Controls.Add(Me.lbl_title)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(680, 360)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'lbl_FW_revision
        '
        Me.lbl_FW_revision.AutoSize = True
        Me.lbl_FW_revision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_FW_revision.Location = New System.Drawing.Point(280, 192)
        Me.lbl_FW_revision.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_FW_revision.Name = "lbl_FW_revision"
        Me.lbl_FW_revision.Size = New System.Drawing.Size(140, 18)
        Me.lbl_FW_revision.TabIndex = 12
        Me.lbl_FW_revision.Text = "FW-Release: x.xx"
        '
        'lbl_SW_revision
        '
        Me.lbl_SW_revision.AutoSize = True
        Me.lbl_SW_revision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SW_revision.Location = New System.Drawing.Point(280, 155)
        Me.lbl_SW_revision.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SW_revision.Name = "lbl_SW_revision"
        Me.lbl_SW_revision.Size = New System.Drawing.Size(141, 18)
        Me.lbl_SW_revision.TabIndex = 11
        Me.lbl_SW_revision.Text = "SW-Release: x.xx"
        '
        'Ok_Button
        '
        Me.Ok_Button.CausesValidation = False
        Me.Ok_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Ok_Button.Location = New System.Drawing.Point(554, 315)
        Me.Ok_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Ok_Button.Name = "Ok_Button"
        Me.Ok_Button.Size = New System.Drawing.Size(118, 35)
        Me.Ok_Button.TabIndex = 9
        Me.Ok_Button.Text = "&Ok"
        Me.Ok_Button.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(9, 17)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(265, 335)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'lbl_serno
        '
        Me.lbl_serno.AutoSize = True
        Me.lbl_serno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_serno.Location = New System.Drawing.Point(280, 231)
        Me.lbl_serno.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_serno.Name = "lbl_serno"
        Me.lbl_serno.Size = New System.Drawing.Size(105, 20)
        Me.lbl_serno.TabIndex = 7
        Me.lbl_serno.Text = "Serial-No.: "
        '
        'lbl_copyright
        '
        Me.lbl_copyright.AutoSize = True
        Me.lbl_copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_copyright.Location = New System.Drawing.Point(280, 269)
        Me.lbl_copyright.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_copyright.Name = "lbl_copyright"
        Me.lbl_copyright.Size = New System.Drawing.Size(86, 18)
        Me.lbl_copyright.TabIndex = 6
        Me.lbl_copyright.Text = "Copyright ©"
        '
        'lbl_detector
        '
        Me.lbl_detector.AutoSize = True
        Me.lbl_detector.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_detector.Location = New System.Drawing.Point(240, 154)
        Me.lbl_detector.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_detector.Name = "lbl_detector"
        Me.lbl_detector.Size = New System.Drawing.Size(0, 20)
        Me.lbl_detector.TabIndex = 5
        '
        'lbl_purpose
        '
        Me.lbl_purpose.AutoSize = True
        Me.lbl_purpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_purpose.Location = New System.Drawing.Point(280, 123)
        Me.lbl_purpose.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_purpose.Name = "lbl_purpose"
        Me.lbl_purpose.Size = New System.Drawing.Size(182, 20)
        Me.lbl_purpose.TabIndex = 4
        Me.lbl_purpose.Text = "For operation with ..."
        '
        'lbl_type
        '
        Me.lbl_type.AutoSize = True
        Me.lbl_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_type.Location = New System.Drawing.Point(280, 77)
        Me.lbl_type.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_type.Name = "lbl_type"
        Me.lbl_type.Size = New System.Drawing.Size(298, 25)
        Me.lbl_type.TabIndex = 3
        Me.lbl_type.Text = "Hardware Configuration Utility"
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.Location = New System.Drawing.Point(280, 25)
        Me.lbl_title.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(61, 25)
        Me.lbl_title.TabIndex = 2
        Me.lbl_title.Text = "Solrerex"
        '
        'lbl_msft
        '
        Me.lbl_msft.AutoSize = True
        Me.lbl_msft.Location = New System.Drawing.Point(12, 377)
        Me.lbl_msft.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_msft.Name = "lbl_msft"
        Me.lbl_msft.Size = New System.Drawing.Size(378, 17)
        Me.lbl_msft.TabIndex = 10
        Me.lbl_msft.Text = "Microsoft Visual Studio Express 2015 for Windows Desktop"
        '
        'About
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.CancelButton = Me.Ok_Button
        Me.ClientSize = New System.Drawing.Size(698, 405)
        Me.Controls.Add(Me.lbl_msft)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Me"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Ok_Button As System.Windows.Forms.Button
    Friend WithEvents lbl_serno As System.Windows.Forms.Label
    Friend WithEvents lbl_copyright As System.Windows.Forms.Label
    Friend WithEvents lbl_detector As System.Windows.Forms.Label
    Friend WithEvents lbl_purpose As System.Windows.Forms.Label
    Friend WithEvents lbl_type As System.Windows.Forms.Label
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents lbl_msft As System.Windows.Forms.Label
    Friend WithEvents lbl_FW_revision As System.Windows.Forms.Label
    Friend WithEvents lbl_SW_revision As System.Windows.Forms.Label

End Class
