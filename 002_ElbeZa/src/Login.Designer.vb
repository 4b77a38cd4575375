<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
        Me.lbl_user = New System.Windows.Forms.Label
        Me.lbl_pwd = New System.Windows.Forms.Label
        Me.txt_user = New System.Windows.Forms.TextBox
        Me.txt_passwd = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cmd_ok = New System.Windows.Forms.Button
        Me.cmd_esc = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_user
        '
        Me.lbl_user.AutoSize = True
        Me.lbl_user.Location = New System.Drawing.Point(15, 28)
        Me.lbl_user.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_user.Name = "lbl_user"
        Me.lbl_user.Size = New System.Drawing.Size(89, 20)
        Me.lbl_user.TabIndex = 0
        Me.lbl_user.Text = "User Name"
        '
        'lbl_pwd
        '
        Me.lbl_pwd.AutoSize = True
        Me.lbl_pwd.Location = New System.Drawing.Point(15, 74)
        Me.lbl_pwd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_pwd.Name = "lbl_pwd"
        Me.lbl_pwd.Size = New System.Drawing.Size(78, 20)
        Me.lbl_pwd.TabIndex = 1
        Me.lbl_pwd.Text = "Password"
        '
        'txt_user
        '
        Me.txt_user.Location = New System.Drawing.Point(114, 22)
        Me.txt_user.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_user.Name = "txt_user"
        Me.txt_user.Size = New System.Drawing.Size(274, 26)
        Me.txt_user.TabIndex = 2
        '
        'txt_passwd
        '
        Me.txt_passwd.Location = New System.Drawing.Point(114, 69)
        Me.txt_passwd.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_passwd.Name = "txt_passwd"
        Me.txt_passwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_passwd.Size = New System.Drawing.Size(271, 26)
        Me.txt_passwd.TabIndex = 3
        Me.txt_passwd.UseSystemPasswordChar = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_esc, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(169, 105)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 45)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'cmd_ok
        '
        Me.cmd_ok.Anchor = System.Windows.Forms.AnchorStyles.None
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
        'Login
        '
        Me.AcceptButton = Me.cmd_ok
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoSize = True
        Me.CancelButton = Me.cmd_esc
        Me.ClientSize = New System.Drawing.Size(395, 152)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txt_passwd)
        Me.Controls.Add(Me.txt_user)
        Me.Controls.Add(Me.lbl_pwd)
        Me.Controls.Add(Me.lbl_user)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "Login"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Login"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_user As System.Windows.Forms.Label
    Friend WithEvents lbl_pwd As System.Windows.Forms.Label
    Friend WithEvents txt_user As System.Windows.Forms.TextBox
    Friend WithEvents txt_passwd As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents cmd_esc As System.Windows.Forms.Button
End Class
