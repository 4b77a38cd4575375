<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtDataDef
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_Typ_POS = New System.Windows.Forms.RadioButton()
        Me.RB_Typ_EGY = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RB_Src_PSD2 = New System.Windows.Forms.RadioButton()
        Me.RB_Src_PSD1 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_Typ_POS)
        Me.GroupBox1.Controls.Add(Me.RB_Typ_EGY)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 18)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(132, 129)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data-Type"
        '
        'RB_Typ_POS
        '
        Me.RB_Typ_POS.AutoSize = True
        Me.RB_Typ_POS.Location = New System.Drawing.Point(15, 85)
        Me.RB_Typ_POS.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_Typ_POS.Name = "RB_Typ_POS"
        Me.RB_Typ_POS.Size = New System.Drawing.Size(90, 24)
        Me.RB_Typ_POS.TabIndex = 1
        Me.RB_Typ_POS.TabStop = True
        Me.RB_Typ_POS.Text = "Position"
        Me.RB_Typ_POS.UseVisualStyleBackColor = True
        '
        'RB_Typ_EGY
        '
        Me.RB_Typ_EGY.AutoSize = True
        Me.RB_Typ_EGY.Checked = True
        Me.RB_Typ_EGY.Location = New System.Drawing.Point(15, 34)
        Me.RB_Typ_EGY.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_Typ_EGY.Name = "RB_Typ_EGY"
        Me.RB_Typ_EGY.Size = New System.Drawing.Size(84, 24)
        Me.RB_Typ_EGY.TabIndex = 0
        Me.RB_Typ_EGY.TabStop = True
        Me.RB_Typ_EGY.Text = "Energy"
        Me.RB_Typ_EGY.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RB_Src_PSD2)
        Me.GroupBox2.Controls.Add(Me.RB_Src_PSD1)
        Me.GroupBox2.Location = New System.Drawing.Point(159, 18)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(148, 129)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Data-Source"
        '
        'RB_Src_PSD2
        '
        Me.RB_Src_PSD2.AutoSize = True
        Me.RB_Src_PSD2.Location = New System.Drawing.Point(15, 85)
        Me.RB_Src_PSD2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_Src_PSD2.Name = "RB_Src_PSD2"
        Me.RB_Src_PSD2.Size = New System.Drawing.Size(109, 24)
        Me.RB_Src_PSD2.TabIndex = 1
        Me.RB_Src_PSD2.TabStop = True
        Me.RB_Src_PSD2.Text = "Detector 2"
        Me.RB_Src_PSD2.UseVisualStyleBackColor = True
        '
        'RB_Src_PSD1
        '
        Me.RB_Src_PSD1.AutoSize = True
        Me.RB_Src_PSD1.Checked = True
        Me.RB_Src_PSD1.Location = New System.Drawing.Point(15, 34)
        Me.RB_Src_PSD1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_Src_PSD1.Name = "RB_Src_PSD1"
        Me.RB_Src_PSD1.Size = New System.Drawing.Size(109, 24)
        Me.RB_Src_PSD1.TabIndex = 0
        Me.RB_Src_PSD1.TabStop = True
        Me.RB_Src_PSD1.Text = "Detector 1"
        Me.RB_Src_PSD1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.125!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.875!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(84, 157)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(224, 43)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Button_Ok
        '
        Me.Button_Ok.Location = New System.Drawing.Point(4, 5)
        Me.Button_Ok.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(98, 33)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "&Ok"
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Location = New System.Drawing.Point(111, 5)
        Me.Button_Cancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(100, 33)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "&Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'ExtDataDef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 212)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExtDataDef"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Assignment"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Typ_POS As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Typ_EGY As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Src_PSD2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Src_PSD1 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
