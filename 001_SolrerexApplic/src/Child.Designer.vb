<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Child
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Child))
        Me.Panel_Info = New System.Windows.Forms.Panel()
        Me.lbl_info3 = New System.Windows.Forms.Label()
        Me.lbl_info2 = New System.Windows.Forms.Label()
        Me.lbl_info1 = New System.Windows.Forms.Label()
        Me.lbl_mark4 = New System.Windows.Forms.Label()
        Me.lbl_mark3 = New System.Windows.Forms.Label()
        Me.lbl_mark2 = New System.Windows.Forms.Label()
        Me.lbl_mark1 = New System.Windows.Forms.Label()
        Me.PB_Plot = New System.Windows.Forms.PictureBox()
        Me.PB_x_scale = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_Info.SuspendLayout()
        CType(Me.PB_Plot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_x_scale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Info
        '
        Me.Panel_Info.CausesValidation = False
        Me.Panel_Info.Controls.Add(Me.lbl_info3)
        Me.Panel_Info.Controls.Add(Me.lbl_info2)
        Me.Panel_Info.Controls.Add(Me.lbl_info1)
        Me.Panel_Info.Controls.Add(Me.lbl_mark4)
        Me.Panel_Info.Controls.Add(Me.lbl_mark3)
        Me.Panel_Info.Controls.Add(Me.lbl_mark2)
        Me.Panel_Info.Controls.Add(Me.lbl_mark1)
        resources.ApplyResources(Me.Panel_Info, "Panel_Info")
        Me.Panel_Info.Name = "Panel_Info"
        '
        'lbl_info3
        '
        resources.ApplyResources(Me.lbl_info3, "lbl_info3")
        Me.lbl_info3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_info3.CausesValidation = False
        Me.lbl_info3.Name = "lbl_info3"
        '
        'lbl_info2
        '
        resources.ApplyResources(Me.lbl_info2, "lbl_info2")
        Me.lbl_info2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_info2.CausesValidation = False
        Me.lbl_info2.Name = "lbl_info2"
        '
        'lbl_info1
        '
        resources.ApplyResources(Me.lbl_info1, "lbl_info1")
        Me.lbl_info1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_info1.CausesValidation = False
        Me.lbl_info1.Name = "lbl_info1"
        '
        'lbl_mark4
        '
        resources.ApplyResources(Me.lbl_mark4, "lbl_mark4")
        Me.lbl_mark4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_mark4.Name = "lbl_mark4"
        '
        'lbl_mark3
        '
        resources.ApplyResources(Me.lbl_mark3, "lbl_mark3")
        Me.lbl_mark3.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_mark3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_mark3.ForeColor = System.Drawing.Color.Black
        Me.lbl_mark3.Name = "lbl_mark3"
        '
        'lbl_mark2
        '
        resources.ApplyResources(Me.lbl_mark2, "lbl_mark2")
        Me.lbl_mark2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_mark2.Name = "lbl_mark2"
        '
        'lbl_mark1
        '
        resources.ApplyResources(Me.lbl_mark1, "lbl_mark1")
        Me.lbl_mark1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_mark1.Name = "lbl_mark1"
        '
        'PB_Plot
        '
        Me.PB_Plot.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.PB_Plot, "PB_Plot")
        Me.PB_Plot.Name = "PB_Plot"
        Me.PB_Plot.TabStop = False
        '
        'PB_x_scale
        '
        Me.PB_x_scale.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.PB_x_scale, "PB_x_scale")
        Me.PB_x_scale.Name = "PB_x_scale"
        Me.PB_x_scale.TabStop = False
        '
        'Child
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.CausesValidation = False
        Me.Controls.Add(Me.PB_x_scale)
        Me.Controls.Add(Me.PB_Plot)
        Me.Controls.Add(Me.Panel_Info)
        Me.Name = "Child"
        Me.Opacity = 0.0R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel_Info.ResumeLayout(False)
        Me.Panel_Info.PerformLayout()
        CType(Me.PB_Plot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_x_scale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Info As System.Windows.Forms.Panel
    Friend WithEvents lbl_mark4 As System.Windows.Forms.Label
    Friend WithEvents lbl_mark3 As System.Windows.Forms.Label
    Friend WithEvents lbl_mark2 As System.Windows.Forms.Label
    Friend WithEvents lbl_mark1 As System.Windows.Forms.Label
    Friend WithEvents lbl_info3 As System.Windows.Forms.Label
    Friend WithEvents lbl_info2 As System.Windows.Forms.Label
    Friend WithEvents lbl_info1 As System.Windows.Forms.Label
    Friend WithEvents PB_Plot As System.Windows.Forms.PictureBox
    Friend WithEvents PB_x_scale As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
