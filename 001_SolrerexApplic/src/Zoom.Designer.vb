<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Zoom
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.GBox_Win = New System.Windows.Forms.GroupBox()
        Me.txt_zoom_to = New System.Windows.Forms.TextBox()
        Me.txt_zoom_from = New System.Windows.Forms.TextBox()
        Me.lbl_to = New System.Windows.Forms.Label()
        Me.lbl_from = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GBox_Win.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(70, 102)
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
        Me.Button_Ok.Text = "&Ok"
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
        Me.Button_Cancel.Text = "&Cancel"
        '
        'GBox_Win
        '
        Me.GBox_Win.Controls.Add(Me.txt_zoom_to)
        Me.GBox_Win.Controls.Add(Me.txt_zoom_from)
        Me.GBox_Win.Controls.Add(Me.lbl_to)
        Me.GBox_Win.Controls.Add(Me.lbl_from)
        Me.GBox_Win.Location = New System.Drawing.Point(4, 5)
        Me.GBox_Win.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Win.Name = "GBox_Win"
        Me.GBox_Win.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Win.Size = New System.Drawing.Size(282, 88)
        Me.GBox_Win.TabIndex = 6
        Me.GBox_Win.TabStop = False
        Me.GBox_Win.Text = "Bin-Range"
        '
        'txt_zoom_to
        '
        Me.txt_zoom_to.AcceptsReturn = True
        Me.txt_zoom_to.Location = New System.Drawing.Point(195, 29)
        Me.txt_zoom_to.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_zoom_to.Name = "txt_zoom_to"
        Me.txt_zoom_to.Size = New System.Drawing.Size(52, 26)
        Me.txt_zoom_to.TabIndex = 9
        '
        'txt_zoom_from
        '
        Me.txt_zoom_from.AcceptsTab = True
        Me.txt_zoom_from.Location = New System.Drawing.Point(69, 29)
        Me.txt_zoom_from.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_zoom_from.Name = "txt_zoom_from"
        Me.txt_zoom_from.Size = New System.Drawing.Size(52, 26)
        Me.txt_zoom_from.TabIndex = 8
        '
        'lbl_to
        '
        Me.lbl_to.AutoSize = True
        Me.lbl_to.Location = New System.Drawing.Point(158, 34)
        Me.lbl_to.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_to.Name = "lbl_to"
        Me.lbl_to.Size = New System.Drawing.Size(27, 20)
        Me.lbl_to.TabIndex = 7
        Me.lbl_to.Text = "to:"
        '
        'lbl_from
        '
        Me.lbl_from.AutoSize = True
        Me.lbl_from.Location = New System.Drawing.Point(15, 34)
        Me.lbl_from.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_from.Name = "lbl_from"
        Me.lbl_from.Size = New System.Drawing.Size(45, 20)
        Me.lbl_from.TabIndex = 6
        Me.lbl_from.Text = "from:"
        '
        'Zoom
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(291, 148)
        Me.Controls.Add(Me.GBox_Win)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Zoom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "X-Zoom"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GBox_Win.ResumeLayout(False)
        Me.GBox_Win.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents GBox_Win As System.Windows.Forms.GroupBox
    Friend WithEvents txt_zoom_to As System.Windows.Forms.TextBox
    Friend WithEvents txt_zoom_from As System.Windows.Forms.TextBox
    Friend WithEvents lbl_to As System.Windows.Forms.Label
    Friend WithEvents lbl_from As System.Windows.Forms.Label
End Class
