<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calc_PeakF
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_Calc = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbl_Slope = New System.Windows.Forms.Label
        Me.HScB_Slope = New System.Windows.Forms.HScrollBar
        Me.lbl_PW_val = New System.Windows.Forms.Label
        Me.HSc_PeakW = New System.Windows.Forms.HScrollBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbl_Result = New System.Windows.Forms.Label
        Me.txt_results = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Calc, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 21)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(81, 78)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(7, 47)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(67, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "&Close"
        '
        'Button_Calc
        '
        Me.Button_Calc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Calc.Location = New System.Drawing.Point(7, 8)
        Me.Button_Calc.Name = "Button_Calc"
        Me.Button_Calc.Size = New System.Drawing.Size(67, 23)
        Me.Button_Calc.TabIndex = 0
        Me.Button_Calc.Text = "C&alculate"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Slope)
        Me.GroupBox1.Controls.Add(Me.HScB_Slope)
        Me.GroupBox1.Controls.Add(Me.lbl_PW_val)
        Me.GroupBox1.Controls.Add(Me.HSc_PeakW)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(251, 87)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search Properties"
        '
        'lbl_Slope
        '
        Me.lbl_Slope.AutoSize = True
        Me.lbl_Slope.Location = New System.Drawing.Point(213, 55)
        Me.lbl_Slope.Name = "lbl_Slope"
        Me.lbl_Slope.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Slope.TabIndex = 7
        Me.lbl_Slope.Text = "10"
        '
        'HScB_Slope
        '
        Me.HScB_Slope.Location = New System.Drawing.Point(86, 55)
        Me.HScB_Slope.Maximum = 109
        Me.HScB_Slope.Name = "HScB_Slope"
        Me.HScB_Slope.Size = New System.Drawing.Size(119, 16)
        Me.HScB_Slope.TabIndex = 6
        Me.HScB_Slope.Value = 10
        '
        'lbl_PW_val
        '
        Me.lbl_PW_val.AutoSize = True
        Me.lbl_PW_val.Location = New System.Drawing.Point(213, 29)
        Me.lbl_PW_val.Name = "lbl_PW_val"
        Me.lbl_PW_val.Size = New System.Drawing.Size(25, 13)
        Me.lbl_PW_val.TabIndex = 4
        Me.lbl_PW_val.Text = "128"
        '
        'HSc_PeakW
        '
        Me.HSc_PeakW.LargeChange = 4
        Me.HSc_PeakW.Location = New System.Drawing.Point(86, 26)
        Me.HSc_PeakW.Maximum = 203
        Me.HSc_PeakW.Minimum = 3
        Me.HSc_PeakW.Name = "HSc_PeakW"
        Me.HSc_PeakW.Size = New System.Drawing.Size(119, 16)
        Me.HSc_PeakW.TabIndex = 2
        Me.HSc_PeakW.Value = 64
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Sensitivity"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Peak Width"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl_Result)
        Me.GroupBox2.Controls.Add(Me.txt_results)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 105)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 241)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Results"
        '
        'lbl_Result
        '
        Me.lbl_Result.AutoSize = True
        Me.lbl_Result.Location = New System.Drawing.Point(23, 21)
        Me.lbl_Result.Name = "lbl_Result"
        Me.lbl_Result.Size = New System.Drawing.Size(178, 13)
        Me.lbl_Result.TabIndex = 4
        Me.lbl_Result.Text = "Number of Peaks found in Spectrum"
        '
        'txt_results
        '
        Me.txt_results.Location = New System.Drawing.Point(6, 48)
        Me.txt_results.Multiline = True
        Me.txt_results.Name = "txt_results"
        Me.txt_results.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_results.Size = New System.Drawing.Size(332, 187)
        Me.txt_results.TabIndex = 3
        '
        'Calc_PeakF
        '
        Me.AcceptButton = Me.Button_Calc
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(370, 356)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Calc_PeakF"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Peak Finder"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_PW_val As System.Windows.Forms.Label
    Friend WithEvents HSc_PeakW As System.Windows.Forms.HScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_Calc As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Result As System.Windows.Forms.Label
    Friend WithEvents txt_results As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Slope As System.Windows.Forms.Label
    Friend WithEvents HScB_Slope As System.Windows.Forms.HScrollBar

End Class
