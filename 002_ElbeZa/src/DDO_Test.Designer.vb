<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DDO_Test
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
        Me.cmd_latch = New System.Windows.Forms.Button()
        Me.cmd_out = New System.Windows.Forms.Button()
        Me.cmd_esc = New System.Windows.Forms.Button()
        Me.GBox_OutBits = New System.Windows.Forms.GroupBox()
        Me.ChkBox_InvOut = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ChkBit13 = New System.Windows.Forms.CheckBox()
        Me.ChkBit12 = New System.Windows.Forms.CheckBox()
        Me.ChkBit11 = New System.Windows.Forms.CheckBox()
        Me.ChkBit10 = New System.Windows.Forms.CheckBox()
        Me.ChkBit9 = New System.Windows.Forms.CheckBox()
        Me.ChkBit8 = New System.Windows.Forms.CheckBox()
        Me.ChkBit7 = New System.Windows.Forms.CheckBox()
        Me.ChkBit6 = New System.Windows.Forms.CheckBox()
        Me.ChkBit5 = New System.Windows.Forms.CheckBox()
        Me.ChkBit4 = New System.Windows.Forms.CheckBox()
        Me.ChkBit3 = New System.Windows.Forms.CheckBox()
        Me.ChkBit2 = New System.Windows.Forms.CheckBox()
        Me.ChkBit1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkBit0 = New System.Windows.Forms.CheckBox()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GBox_OutVal = New System.Windows.Forms.GroupBox()
        Me.lbl_HexVal = New System.Windows.Forms.Label()
        Me.lbl_DecVal = New System.Windows.Forms.Label()
        Me.GBox_res = New System.Windows.Forms.GroupBox()
        Me.lbl_A0 = New System.Windows.Forms.Label()
        Me.lbl_A1 = New System.Windows.Forms.Label()
        Me.lbl_mode = New System.Windows.Forms.Label()
        Me.cmd_GetRes = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GBox_OutBits.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GBox_OutVal.SuspendLayout()
        Me.GBox_res.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_latch, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_out, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_esc, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(62, 343)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(392, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmd_latch
        '
        Me.cmd_latch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_latch.Location = New System.Drawing.Point(4, 5)
        Me.cmd_latch.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_latch.Name = "cmd_latch"
        Me.cmd_latch.Size = New System.Drawing.Size(122, 35)
        Me.cmd_latch.TabIndex = 0
        Me.cmd_latch.Text = "L&atch Data"
        '
        'cmd_out
        '
        Me.cmd_out.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_out.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_out.Location = New System.Drawing.Point(134, 5)
        Me.cmd_out.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_out.Name = "cmd_out"
        Me.cmd_out.Size = New System.Drawing.Size(122, 35)
        Me.cmd_out.TabIndex = 1
        Me.cmd_out.Text = "Data &Out"
        '
        'cmd_esc
        '
        Me.cmd_esc.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_esc.Location = New System.Drawing.Point(264, 5)
        Me.cmd_esc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_esc.Name = "cmd_esc"
        Me.cmd_esc.Size = New System.Drawing.Size(122, 35)
        Me.cmd_esc.TabIndex = 2
        Me.cmd_esc.Text = "&Close"
        Me.cmd_esc.UseVisualStyleBackColor = True
        '
        'GBox_OutBits
        '
        Me.GBox_OutBits.Controls.Add(Me.ChkBox_InvOut)
        Me.GBox_OutBits.Controls.Add(Me.TableLayoutPanel2)
        Me.GBox_OutBits.Location = New System.Drawing.Point(18, 18)
        Me.GBox_OutBits.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_OutBits.Name = "GBox_OutBits"
        Me.GBox_OutBits.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_OutBits.Size = New System.Drawing.Size(434, 137)
        Me.GBox_OutBits.TabIndex = 1
        Me.GBox_OutBits.TabStop = False
        Me.GBox_OutBits.Text = "Set Output Bits"
        '
        'ChkBox_InvOut
        '
        Me.ChkBox_InvOut.AutoSize = True
        Me.ChkBox_InvOut.Location = New System.Drawing.Point(18, 103)
        Me.ChkBox_InvOut.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ChkBox_InvOut.Name = "ChkBox_InvOut"
        Me.ChkBox_InvOut.Size = New System.Drawing.Size(167, 24)
        Me.ChkBox_InvOut.TabIndex = 4
        Me.ChkBox_InvOut.Text = "Invert Output Data"
        Me.ChkBox_InvOut.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 14
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit13, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit12, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit11, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit10, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit9, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit8, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit7, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit6, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit5, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit4, 9, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit3, 10, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit2, 11, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit1, 12, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 12, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkBit0, 13, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label0, 13, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 11, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 10, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(9, 29)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(368, 51)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'ChkBit13
        '
        Me.ChkBit13.AutoSize = True
        Me.ChkBit13.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit13.Location = New System.Drawing.Point(3, 22)
        Me.ChkBit13.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit13.Name = "ChkBit13"
        Me.ChkBit13.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit13.TabIndex = 3
        Me.ChkBit13.UseVisualStyleBackColor = True
        '
        'ChkBit12
        '
        Me.ChkBit12.AutoSize = True
        Me.ChkBit12.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit12.Location = New System.Drawing.Point(30, 22)
        Me.ChkBit12.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit12.Name = "ChkBit12"
        Me.ChkBit12.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit12.TabIndex = 4
        Me.ChkBit12.UseVisualStyleBackColor = True
        '
        'ChkBit11
        '
        Me.ChkBit11.AutoSize = True
        Me.ChkBit11.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit11.Location = New System.Drawing.Point(57, 22)
        Me.ChkBit11.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit11.Name = "ChkBit11"
        Me.ChkBit11.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit11.TabIndex = 5
        Me.ChkBit11.UseVisualStyleBackColor = True
        '
        'ChkBit10
        '
        Me.ChkBit10.AutoSize = True
        Me.ChkBit10.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit10.Location = New System.Drawing.Point(84, 22)
        Me.ChkBit10.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit10.Name = "ChkBit10"
        Me.ChkBit10.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit10.TabIndex = 6
        Me.ChkBit10.UseVisualStyleBackColor = True
        '
        'ChkBit9
        '
        Me.ChkBit9.AutoSize = True
        Me.ChkBit9.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit9.Location = New System.Drawing.Point(110, 22)
        Me.ChkBit9.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit9.Name = "ChkBit9"
        Me.ChkBit9.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit9.TabIndex = 7
        Me.ChkBit9.UseVisualStyleBackColor = True
        '
        'ChkBit8
        '
        Me.ChkBit8.AutoSize = True
        Me.ChkBit8.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit8.Location = New System.Drawing.Point(136, 22)
        Me.ChkBit8.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit8.Name = "ChkBit8"
        Me.ChkBit8.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit8.TabIndex = 8
        Me.ChkBit8.UseVisualStyleBackColor = True
        '
        'ChkBit7
        '
        Me.ChkBit7.AutoSize = True
        Me.ChkBit7.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit7.Location = New System.Drawing.Point(162, 22)
        Me.ChkBit7.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit7.Name = "ChkBit7"
        Me.ChkBit7.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit7.TabIndex = 9
        Me.ChkBit7.UseVisualStyleBackColor = True
        '
        'ChkBit6
        '
        Me.ChkBit6.AutoSize = True
        Me.ChkBit6.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit6.Location = New System.Drawing.Point(188, 22)
        Me.ChkBit6.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit6.Name = "ChkBit6"
        Me.ChkBit6.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit6.TabIndex = 10
        Me.ChkBit6.UseVisualStyleBackColor = True
        '
        'ChkBit5
        '
        Me.ChkBit5.AutoSize = True
        Me.ChkBit5.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit5.Location = New System.Drawing.Point(214, 22)
        Me.ChkBit5.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit5.Name = "ChkBit5"
        Me.ChkBit5.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit5.TabIndex = 11
        Me.ChkBit5.UseVisualStyleBackColor = True
        '
        'ChkBit4
        '
        Me.ChkBit4.AutoSize = True
        Me.ChkBit4.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit4.Location = New System.Drawing.Point(240, 22)
        Me.ChkBit4.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit4.Name = "ChkBit4"
        Me.ChkBit4.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit4.TabIndex = 12
        Me.ChkBit4.UseVisualStyleBackColor = True
        '
        'ChkBit3
        '
        Me.ChkBit3.AutoSize = True
        Me.ChkBit3.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit3.Location = New System.Drawing.Point(266, 22)
        Me.ChkBit3.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit3.Name = "ChkBit3"
        Me.ChkBit3.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit3.TabIndex = 13
        Me.ChkBit3.UseVisualStyleBackColor = True
        '
        'ChkBit2
        '
        Me.ChkBit2.AutoSize = True
        Me.ChkBit2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit2.Location = New System.Drawing.Point(292, 22)
        Me.ChkBit2.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit2.Name = "ChkBit2"
        Me.ChkBit2.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit2.TabIndex = 2
        Me.ChkBit2.UseVisualStyleBackColor = True
        '
        'ChkBit1
        '
        Me.ChkBit1.AutoSize = True
        Me.ChkBit1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit1.Location = New System.Drawing.Point(318, 22)
        Me.ChkBit1.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit1.Name = "ChkBit1"
        Me.ChkBit1.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit1.TabIndex = 1
        Me.ChkBit1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(320, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "1"
        '
        'ChkBit0
        '
        Me.ChkBit0.AutoSize = True
        Me.ChkBit0.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChkBit0.Location = New System.Drawing.Point(344, 22)
        Me.ChkBit0.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkBit0.Name = "ChkBit0"
        Me.ChkBit0.Size = New System.Drawing.Size(22, 27)
        Me.ChkBit0.TabIndex = 0
        Me.ChkBit0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkBit0.UseVisualStyleBackColor = True
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.Location = New System.Drawing.Point(346, 0)
        Me.Label0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(18, 20)
        Me.Label0.TabIndex = 15
        Me.Label0.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(294, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(268, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 20)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(242, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 20)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(216, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 20)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(190, 0)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 20)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(164, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 20)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(138, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 20)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "8"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(112, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 20)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "9"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(81, 0)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 20)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "10"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(54, 0)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 20)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "11"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(27, 0)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 20)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "12"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 20)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "13"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GBox_OutVal
        '
        Me.GBox_OutVal.Controls.Add(Me.lbl_HexVal)
        Me.GBox_OutVal.Controls.Add(Me.lbl_DecVal)
        Me.GBox_OutVal.Location = New System.Drawing.Point(18, 165)
        Me.GBox_OutVal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_OutVal.Name = "GBox_OutVal"
        Me.GBox_OutVal.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_OutVal.Size = New System.Drawing.Size(434, 74)
        Me.GBox_OutVal.TabIndex = 2
        Me.GBox_OutVal.TabStop = False
        Me.GBox_OutVal.Text = "Output Value"
        '
        'lbl_HexVal
        '
        Me.lbl_HexVal.AutoSize = True
        Me.lbl_HexVal.Location = New System.Drawing.Point(164, 34)
        Me.lbl_HexVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_HexVal.Name = "lbl_HexVal"
        Me.lbl_HexVal.Size = New System.Drawing.Size(151, 20)
        Me.lbl_HexVal.TabIndex = 1
        Me.lbl_HexVal.Text = "Hexadecimal: 0x000"
        '
        'lbl_DecVal
        '
        Me.lbl_DecVal.AutoSize = True
        Me.lbl_DecVal.Location = New System.Drawing.Point(14, 34)
        Me.lbl_DecVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_DecVal.Name = "lbl_DecVal"
        Me.lbl_DecVal.Size = New System.Drawing.Size(110, 20)
        Me.lbl_DecVal.TabIndex = 0
        Me.lbl_DecVal.Text = "Decimal: 0000"
        '
        'GBox_res
        '
        Me.GBox_res.Controls.Add(Me.lbl_A0)
        Me.GBox_res.Controls.Add(Me.lbl_A1)
        Me.GBox_res.Controls.Add(Me.lbl_mode)
        Me.GBox_res.Controls.Add(Me.cmd_GetRes)
        Me.GBox_res.Location = New System.Drawing.Point(20, 248)
        Me.GBox_res.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_res.Name = "GBox_res"
        Me.GBox_res.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_res.Size = New System.Drawing.Size(434, 89)
        Me.GBox_res.TabIndex = 3
        Me.GBox_res.TabStop = False
        Me.GBox_res.Text = "Resolution"
        '
        'lbl_A0
        '
        Me.lbl_A0.AutoSize = True
        Me.lbl_A0.Location = New System.Drawing.Point(351, 48)
        Me.lbl_A0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_A0.Name = "lbl_A0"
        Me.lbl_A0.Size = New System.Drawing.Size(51, 20)
        Me.lbl_A0.TabIndex = 3
        Me.lbl_A0.Text = "A0:??"
        '
        'lbl_A1
        '
        Me.lbl_A1.AutoSize = True
        Me.lbl_A1.Location = New System.Drawing.Point(268, 48)
        Me.lbl_A1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_A1.Name = "lbl_A1"
        Me.lbl_A1.Size = New System.Drawing.Size(51, 20)
        Me.lbl_A1.TabIndex = 2
        Me.lbl_A1.Text = "A1:??"
        '
        'lbl_mode
        '
        Me.lbl_mode.AutoSize = True
        Me.lbl_mode.Location = New System.Drawing.Point(164, 48)
        Me.lbl_mode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_mode.Name = "lbl_mode"
        Me.lbl_mode.Size = New System.Drawing.Size(75, 20)
        Me.lbl_mode.TabIndex = 1
        Me.lbl_mode.Text = "Mode: ??"
        '
        'cmd_GetRes
        '
        Me.cmd_GetRes.Location = New System.Drawing.Point(22, 40)
        Me.cmd_GetRes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_GetRes.Name = "cmd_GetRes"
        Me.cmd_GetRes.Size = New System.Drawing.Size(102, 35)
        Me.cmd_GetRes.TabIndex = 0
        Me.cmd_GetRes.Text = "&Get A0/A1"
        Me.cmd_GetRes.UseVisualStyleBackColor = True
        '
        'DDO_Test
        '
        Me.AcceptButton = Me.cmd_latch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmd_esc
        Me.ClientSize = New System.Drawing.Size(471, 391)
        Me.Controls.Add(Me.GBox_res)
        Me.Controls.Add(Me.GBox_OutVal)
        Me.Controls.Add(Me.GBox_OutBits)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DDO_Test"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test of DDO-Module"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GBox_OutBits.ResumeLayout(False)
        Me.GBox_OutBits.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GBox_OutVal.ResumeLayout(False)
        Me.GBox_OutVal.PerformLayout()
        Me.GBox_res.ResumeLayout(False)
        Me.GBox_res.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmd_latch As System.Windows.Forms.Button
    Friend WithEvents cmd_out As System.Windows.Forms.Button
    Friend WithEvents GBox_OutBits As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChkBit0 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit13 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit12 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit11 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit10 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit9 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit8 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit7 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit6 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit5 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBit3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ChkBox_InvOut As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_esc As System.Windows.Forms.Button
    Friend WithEvents GBox_OutVal As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_HexVal As System.Windows.Forms.Label
    Friend WithEvents lbl_DecVal As System.Windows.Forms.Label
    Friend WithEvents GBox_res As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_A0 As System.Windows.Forms.Label
    Friend WithEvents lbl_A1 As System.Windows.Forms.Label
    Friend WithEvents lbl_mode As System.Windows.Forms.Label
    Friend WithEvents cmd_GetRes As System.Windows.Forms.Button
End Class
