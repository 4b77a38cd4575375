<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OnlineData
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
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.GBox_RefType = New System.Windows.Forms.GroupBox()
        Me.RBut_Manu = New System.Windows.Forms.RadioButton()
        Me.RBut_Auto = New System.Windows.Forms.RadioButton()
        Me.GBox_RefRate = New System.Windows.Forms.GroupBox()
        Me.lbl_RefRate = New System.Windows.Forms.Label()
        Me.TB_RefRate = New System.Windows.Forms.TrackBar()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GBox_RefType.SuspendLayout()
        Me.GBox_RefRate.SuspendLayout()
        CType(Me.TB_RefRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(231, 282)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 45)
        Me.TableLayoutPanel1.TabIndex = 0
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
        Me.Button_Cancel.Text = "&Cancel"
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.CausesValidation = False
        Me.Button_Ok.Location = New System.Drawing.Point(4, 5)
        Me.Button_Ok.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(100, 35)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "&Ok"
        '
        'GBox_RefType
        '
        Me.GBox_RefType.Controls.Add(Me.RBut_Manu)
        Me.GBox_RefType.Controls.Add(Me.RBut_Auto)
        Me.GBox_RefType.Location = New System.Drawing.Point(18, 19)
        Me.GBox_RefType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_RefType.Name = "GBox_RefType"
        Me.GBox_RefType.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_RefType.Size = New System.Drawing.Size(429, 95)
        Me.GBox_RefType.TabIndex = 1
        Me.GBox_RefType.TabStop = False
        Me.GBox_RefType.Text = "Manual or Automatic Refresh"
        '
        'RBut_Manu
        '
        Me.RBut_Manu.AutoSize = True
        Me.RBut_Manu.Location = New System.Drawing.Point(276, 45)
        Me.RBut_Manu.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBut_Manu.Name = "RBut_Manu"
        Me.RBut_Manu.Size = New System.Drawing.Size(147, 24)
        Me.RBut_Manu.TabIndex = 1
        Me.RBut_Manu.Text = "Manual Refresh"
        Me.RBut_Manu.UseVisualStyleBackColor = True
        '
        'RBut_Auto
        '
        Me.RBut_Auto.AutoSize = True
        Me.RBut_Auto.Checked = True
        Me.RBut_Auto.Location = New System.Drawing.Point(17, 45)
        Me.RBut_Auto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RBut_Auto.Name = "RBut_Auto"
        Me.RBut_Auto.Size = New System.Drawing.Size(130, 24)
        Me.RBut_Auto.TabIndex = 0
        Me.RBut_Auto.TabStop = True
        Me.RBut_Auto.Text = "Auto-Refresh"
        Me.RBut_Auto.UseVisualStyleBackColor = True
        '
        'GBox_RefRate
        '
        Me.GBox_RefRate.Controls.Add(Me.lbl_RefRate)
        Me.GBox_RefRate.Controls.Add(Me.TB_RefRate)
        Me.GBox_RefRate.Location = New System.Drawing.Point(18, 122)
        Me.GBox_RefRate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_RefRate.Name = "GBox_RefRate"
        Me.GBox_RefRate.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_RefRate.Size = New System.Drawing.Size(429, 146)
        Me.GBox_RefRate.TabIndex = 2
        Me.GBox_RefRate.TabStop = False
        Me.GBox_RefRate.Text = "Adjust Refresh Rate"
        '
        'lbl_RefRate
        '
        Me.lbl_RefRate.AutoSize = True
        Me.lbl_RefRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RefRate.Location = New System.Drawing.Point(94, 102)
        Me.lbl_RefRate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_RefRate.Name = "lbl_RefRate"
        Me.lbl_RefRate.Size = New System.Drawing.Size(227, 25)
        Me.lbl_RefRate.TabIndex = 6
        Me.lbl_RefRate.Text = "Refresh-Rate: 500 msec."
        '
        'TB_RefRate
        '
        Me.TB_RefRate.LargeChange = 20
        Me.TB_RefRate.Location = New System.Drawing.Point(9, 29)
        Me.TB_RefRate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TB_RefRate.Maximum = 100
        Me.TB_RefRate.Minimum = 10
        Me.TB_RefRate.Name = "TB_RefRate"
        Me.TB_RefRate.Size = New System.Drawing.Size(411, 69)
        Me.TB_RefRate.SmallChange = 10
        Me.TB_RefRate.TabIndex = 5
        Me.TB_RefRate.TickFrequency = 10
        Me.TB_RefRate.Value = 50
        '
        'OnlineData
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(468, 346)
        Me.Controls.Add(Me.GBox_RefRate)
        Me.Controls.Add(Me.GBox_RefType)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OnlineData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Set Refresh-Rate"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GBox_RefType.ResumeLayout(False)
        Me.GBox_RefType.PerformLayout()
        Me.GBox_RefRate.ResumeLayout(False)
        Me.GBox_RefRate.PerformLayout()
        CType(Me.TB_RefRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents GBox_RefType As System.Windows.Forms.GroupBox
    Friend WithEvents RBut_Manu As System.Windows.Forms.RadioButton
    Friend WithEvents RBut_Auto As System.Windows.Forms.RadioButton
    Friend WithEvents GBox_RefRate As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_RefRate As System.Windows.Forms.Label
    Friend WithEvents TB_RefRate As System.Windows.Forms.TrackBar

End Class
