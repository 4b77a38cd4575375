<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalcCorr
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
        Me.Button_Load = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_Wname = New System.Windows.Forms.Label()
        Me.lbl_region = New System.Windows.Forms.Label()
        Me.lbl_File = New System.Windows.Forms.Label()
        Me.lbl_Fname = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RB_Convolute = New System.Windows.Forms.RadioButton()
        Me.RB_CCF = New System.Windows.Forms.RadioButton()
        Me.RB_ACF = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ChkBox_Shift = New System.Windows.Forms.CheckBox()
        Me.ChkBox_Area = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GBox_Correlation = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GBox_Correlation.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.65035!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.34965!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Load, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(33, 214)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(217, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Ok.Enabled = False
        Me.Button_Ok.Location = New System.Drawing.Point(75, 3)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(63, 23)
        Me.Button_Ok.TabIndex = 2
        Me.Button_Ok.Text = "C&alculate"
        Me.ToolTip1.SetToolTip(Me.Button_Ok, "Start calculation (x*y)[n])")
        '
        'Button_Load
        '
        Me.Button_Load.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Load.Enabled = False
        Me.Button_Load.Location = New System.Drawing.Point(3, 3)
        Me.Button_Load.Name = "Button_Load"
        Me.Button_Load.Size = New System.Drawing.Size(65, 23)
        Me.Button_Load.TabIndex = 0
        Me.Button_Load.Text = "&Load"
        Me.ToolTip1.SetToolTip(Me.Button_Load, "Import data for cross-correlation")
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.Location = New System.Drawing.Point(149, 3)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(61, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.Button_Cancel, "Exit")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "are convoluted from:"
        '
        'lbl_Wname
        '
        Me.lbl_Wname.AutoSize = True
        Me.lbl_Wname.Location = New System.Drawing.Point(6, 20)
        Me.lbl_Wname.Name = "lbl_Wname"
        Me.lbl_Wname.Size = New System.Drawing.Size(77, 13)
        Me.lbl_Wname.TabIndex = 3
        Me.lbl_Wname.Text = "Window-Name"
        Me.ToolTip1.SetToolTip(Me.lbl_Wname, "First data-set (x[i])")
        '
        'lbl_region
        '
        Me.lbl_region.AutoSize = True
        Me.lbl_region.Location = New System.Drawing.Point(109, 40)
        Me.lbl_region.Name = "lbl_region"
        Me.lbl_region.Size = New System.Drawing.Size(64, 13)
        Me.lbl_region.TabIndex = 4
        Me.lbl_region.Text = "800 to 1200"
        Me.ToolTip1.SetToolTip(Me.lbl_region, "Data range for calculation")
        '
        'lbl_File
        '
        Me.lbl_File.AutoSize = True
        Me.lbl_File.Location = New System.Drawing.Point(6, 60)
        Me.lbl_File.Name = "lbl_File"
        Me.lbl_File.Size = New System.Drawing.Size(48, 13)
        Me.lbl_File.TabIndex = 5
        Me.lbl_File.Text = "with File:"
        '
        'lbl_Fname
        '
        Me.lbl_Fname.AutoSize = True
        Me.lbl_Fname.Location = New System.Drawing.Point(54, 60)
        Me.lbl_Fname.Name = "lbl_Fname"
        Me.lbl_Fname.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Fname.TabIndex = 6
        Me.lbl_Fname.Text = "2nd-Data-Set"
        Me.ToolTip1.SetToolTip(Me.lbl_Fname, "Loaded data as 2nd data-set (y[i+n])")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 89)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 119)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.RB_Convolute)
        Me.TabPage1.Controls.Add(Me.RB_CCF)
        Me.TabPage1.Controls.Add(Me.RB_ACF)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(232, 93)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Type"
        '
        'RB_Convolute
        '
        Me.RB_Convolute.AutoSize = True
        Me.RB_Convolute.Location = New System.Drawing.Point(21, 65)
        Me.RB_Convolute.Name = "RB_Convolute"
        Me.RB_Convolute.Size = New System.Drawing.Size(168, 17)
        Me.RB_Convolute.TabIndex = 2
        Me.RB_Convolute.TabStop = True
        Me.RB_Convolute.Text = "Convolution with Loaded Data"
        Me.ToolTip1.SetToolTip(Me.RB_Convolute, "Same as Cross-Correlation with mirrored 2nd data set")
        Me.RB_Convolute.UseVisualStyleBackColor = True
        '
        'RB_CCF
        '
        Me.RB_CCF.AutoSize = True
        Me.RB_CCF.Location = New System.Drawing.Point(21, 40)
        Me.RB_CCF.Name = "RB_CCF"
        Me.RB_CCF.Size = New System.Drawing.Size(148, 17)
        Me.RB_CCF.TabIndex = 1
        Me.RB_CCF.TabStop = True
        Me.RB_CCF.Text = "Cross-Correlation-Function"
        Me.ToolTip1.SetToolTip(Me.RB_CCF, "Data in active window are convoluted with loaded data")
        Me.RB_CCF.UseVisualStyleBackColor = True
        '
        'RB_ACF
        '
        Me.RB_ACF.AutoSize = True
        Me.RB_ACF.Checked = True
        Me.RB_ACF.Location = New System.Drawing.Point(21, 15)
        Me.RB_ACF.Name = "RB_ACF"
        Me.RB_ACF.Size = New System.Drawing.Size(144, 17)
        Me.RB_ACF.TabIndex = 0
        Me.RB_ACF.TabStop = True
        Me.RB_ACF.Text = "Auto-Correlation Function"
        Me.ToolTip1.SetToolTip(Me.RB_ACF, "Data in active window are convoluted with themself")
        Me.RB_ACF.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.ChkBox_Shift)
        Me.TabPage2.Controls.Add(Me.ChkBox_Area)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(232, 93)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Options"
        '
        'ChkBox_Shift
        '
        Me.ChkBox_Shift.AutoSize = True
        Me.ChkBox_Shift.Location = New System.Drawing.Point(17, 16)
        Me.ChkBox_Shift.Name = "ChkBox_Shift"
        Me.ChkBox_Shift.Size = New System.Drawing.Size(123, 17)
        Me.ChkBox_Shift.TabIndex = 1
        Me.ChkBox_Shift.Text = "Shift Spectrum (Half)"
        Me.ToolTip1.SetToolTip(Me.ChkBox_Shift, "Show full or half spectrum of symmetric function")
        Me.ChkBox_Shift.UseVisualStyleBackColor = True
        '
        'ChkBox_Area
        '
        Me.ChkBox_Area.AutoSize = True
        Me.ChkBox_Area.Checked = True
        Me.ChkBox_Area.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBox_Area.Location = New System.Drawing.Point(17, 48)
        Me.ChkBox_Area.Name = "ChkBox_Area"
        Me.ChkBox_Area.Size = New System.Drawing.Size(138, 17)
        Me.ChkBox_Area.TabIndex = 0
        Me.ChkBox_Area.Text = "Normalize on Area/Sum"
        Me.ToolTip1.SetToolTip(Me.ChkBox_Area, "If unchecked, the maximuma is used for normalization")
        Me.ChkBox_Area.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'GBox_Correlation
        '
        Me.GBox_Correlation.Controls.Add(Me.lbl_Wname)
        Me.GBox_Correlation.Controls.Add(Me.lbl_File)
        Me.GBox_Correlation.Controls.Add(Me.lbl_Fname)
        Me.GBox_Correlation.Controls.Add(Me.Label2)
        Me.GBox_Correlation.Controls.Add(Me.lbl_region)
        Me.GBox_Correlation.Location = New System.Drawing.Point(12, 1)
        Me.GBox_Correlation.Name = "GBox_Correlation"
        Me.GBox_Correlation.Size = New System.Drawing.Size(240, 82)
        Me.GBox_Correlation.TabIndex = 8
        Me.GBox_Correlation.TabStop = False
        Me.GBox_Correlation.Text = "Data from Window"
        Me.ToolTip1.SetToolTip(Me.GBox_Correlation, "Data properties")
        '
        'CalcCorr
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(265, 255)
        Me.Controls.Add(Me.GBox_Correlation)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalcCorr"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Correlation-Function"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GBox_Correlation.ResumeLayout(False)
        Me.GBox_Correlation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Load As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Wname As System.Windows.Forms.Label
    Friend WithEvents lbl_region As System.Windows.Forms.Label
    Friend WithEvents lbl_File As System.Windows.Forms.Label
    Friend WithEvents lbl_Fname As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents RB_CCF As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ACF As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ChkBox_Shift As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Area As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GBox_Correlation As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Convolute As System.Windows.Forms.RadioButton
End Class
