<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewLogin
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_PwdNew = New System.Windows.Forms.TextBox()
        Me.txt_PwdConf = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.cmd_esc = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter Password"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 74)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Confirm Password"
        '
        'txt_PwdNew
        '
        Me.txt_PwdNew.Location = New System.Drawing.Point(164, 23)
        Me.txt_PwdNew.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_PwdNew.Name = "txt_PwdNew"
        Me.txt_PwdNew.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_PwdNew.Size = New System.Drawing.Size(228, 26)
        Me.txt_PwdNew.TabIndex = 2
        Me.txt_PwdNew.UseSystemPasswordChar = True
        '
        'txt_PwdConf
        '
        Me.txt_PwdConf.Location = New System.Drawing.Point(164, 69)
        Me.txt_PwdConf.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_PwdConf.Name = "txt_PwdConf"
        Me.txt_PwdConf.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_PwdConf.Size = New System.Drawing.Size(226, 26)
        Me.txt_PwdConf.TabIndex = 3
        Me.txt_PwdConf.UseSystemPasswordChar = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_esc, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(174, 111)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 45)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'cmd_ok
        '
        Me.cmd_ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmd_ok.Location = New System.Drawing.Point(4, 5)
        Me.cmd_ok.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(100, 35)
        Me.cmd_ok.TabIndex = 0
        Me.cmd_ok.Text = "&Ok"
        '
        'cmd_esc
        '
        Me.cmd_esc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_esc.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_esc.Location = New System.Drawing.Point(114, 5)
        Me.cmd_esc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_esc.Name = "cmd_esc"
        Me.cmd_esc.Size = New System.Drawing.Size(100, 35)
        Me.cmd_esc.TabIndex = 1
        Me.cmd_esc.Text = "&Cancel"
        '
        'NewLogin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(408, 163)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txt_PwdConf)
        Me.Controls.Add(Me.txt_PwdNew)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "NewLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter New Password"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_PwdNew As System.Windows.Forms.TextBox
    Friend WithEvents txt_PwdConf As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents cmd_esc As System.Windows.Forms.Button
End Class
