<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalcDiff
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
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.HSc_SavGolL = New System.Windows.Forms.HScrollBar()
        Me.HSc_SavGolR = New System.Windows.Forms.HScrollBar()
        Me.cmb_order = New System.Windows.Forms.ComboBox()
        Me.cmb_diff = New System.Windows.Forms.ComboBox()
        Me.lbl_savgolL = New System.Windows.Forms.Label()
        Me.lbl_savgolR = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(130, 231)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Ok.Location = New System.Drawing.Point(4, 5)
        Me.Button_Ok.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(100, 35)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "OK"
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(114, 5)
        Me.Button_Cancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(100, 35)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data points left"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 80)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data points right"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 130)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Order of polynomial"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 180)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Derivative order"
        '
        'HSc_SavGolL
        '
        Me.HSc_SavGolL.Location = New System.Drawing.Point(148, 30)
        Me.HSc_SavGolL.Maximum = 64
        Me.HSc_SavGolL.Name = "HSc_SavGolL"
        Me.HSc_SavGolL.Size = New System.Drawing.Size(152, 16)
        Me.HSc_SavGolL.TabIndex = 5
        '
        'HSc_SavGolR
        '
        Me.HSc_SavGolR.Location = New System.Drawing.Point(148, 80)
        Me.HSc_SavGolR.Maximum = 64
        Me.HSc_SavGolR.Name = "HSc_SavGolR"
        Me.HSc_SavGolR.Size = New System.Drawing.Size(152, 20)
        Me.HSc_SavGolR.TabIndex = 6
        '
        'cmb_order
        '
        Me.cmb_order.FormattingEnabled = True
        Me.cmb_order.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmb_order.Location = New System.Drawing.Point(177, 129)
        Me.cmb_order.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmb_order.Name = "cmb_order"
        Me.cmb_order.Size = New System.Drawing.Size(169, 28)
        Me.cmb_order.TabIndex = 7
        '
        'cmb_diff
        '
        Me.cmb_diff.FormattingEnabled = True
        Me.cmb_diff.Items.AddRange(New Object() {"First", "Second", "Third", "Fourth"})
        Me.cmb_diff.Location = New System.Drawing.Point(177, 177)
        Me.cmb_diff.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmb_diff.Name = "cmb_diff"
        Me.cmb_diff.Size = New System.Drawing.Size(169, 28)
        Me.cmb_diff.TabIndex = 8
        '
        'lbl_savgolL
        '
        Me.lbl_savgolL.AutoSize = True
        Me.lbl_savgolL.Location = New System.Drawing.Point(312, 30)
        Me.lbl_savgolL.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_savgolL.Name = "lbl_savgolL"
        Me.lbl_savgolL.Size = New System.Drawing.Size(27, 20)
        Me.lbl_savgolL.TabIndex = 9
        Me.lbl_savgolL.Text = "12"
        '
        'lbl_savgolR
        '
        Me.lbl_savgolR.AutoSize = True
        Me.lbl_savgolR.Location = New System.Drawing.Point(312, 80)
        Me.lbl_savgolR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_savgolR.Name = "lbl_savgolR"
        Me.lbl_savgolR.Size = New System.Drawing.Size(27, 20)
        Me.lbl_savgolR.TabIndex = 10
        Me.lbl_savgolR.Text = "12"
        '
        'CalcDiff
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(368, 294)
        Me.Controls.Add(Me.lbl_savgolR)
        Me.Controls.Add(Me.lbl_savgolL)
        Me.Controls.Add(Me.cmb_diff)
        Me.Controls.Add(Me.cmb_order)
        Me.Controls.Add(Me.HSc_SavGolR)
        Me.Controls.Add(Me.HSc_SavGolL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalcDiff"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Differentiating Data"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HSc_SavGolL As System.Windows.Forms.HScrollBar
    Friend WithEvents HSc_SavGolR As System.Windows.Forms.HScrollBar
    Friend WithEvents cmb_order As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_diff As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_savgolL As System.Windows.Forms.Label
    Friend WithEvents lbl_savgolR As System.Windows.Forms.Label
End Class
