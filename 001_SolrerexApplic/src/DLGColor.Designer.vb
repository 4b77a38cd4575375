<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DLGColor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GBox_Back = New System.Windows.Forms.GroupBox()
        Me.NUD_BackR = New System.Windows.Forms.NumericUpDown()
        Me.NUD_BackG = New System.Windows.Forms.NumericUpDown()
        Me.NUD_BackB = New System.Windows.Forms.NumericUpDown()
        Me.GBox_Fore = New System.Windows.Forms.GroupBox()
        Me.NUD_ForeR = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ForeG = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ForeB = New System.Windows.Forms.NumericUpDown()
        Me.GBox_Style = New System.Windows.Forms.GroupBox()
        Me.CmB_Style = New System.Windows.Forms.ComboBox()
        Me.GBox_FitLine = New System.Windows.Forms.GroupBox()
        Me.ChkBox_Blue = New System.Windows.Forms.CheckBox()
        Me.ChkBox_Green = New System.Windows.Forms.CheckBox()
        Me.ChkBox_Red = New System.Windows.Forms.CheckBox()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'GBox_Back: background R, G, B
        '
        Me.GBox_Back.Controls.AddRange(New System.Windows.Forms.Control() {Me.NUD_BackR, Me.NUD_BackG, Me.NUD_BackB})
        Me.GBox_Back.Location = New System.Drawing.Point(12, 12)
        Me.GBox_Back.Size = New System.Drawing.Size(260, 52)
        Me.GBox_Back.Text = "Background (R, G, B)"
        '
        'GBox_Fore: curve R, G, B
        '
        Me.GBox_Fore.Controls.AddRange(New System.Windows.Forms.Control() {Me.NUD_ForeR, Me.NUD_ForeG, Me.NUD_ForeB})
        Me.GBox_Fore.Location = New System.Drawing.Point(12, 70)
        Me.GBox_Fore.Size = New System.Drawing.Size(260, 52)
        Me.GBox_Fore.Text = "Curve (R, G, B)"
        Dim nuds() As System.Windows.Forms.NumericUpDown = {Me.NUD_BackR, Me.NUD_BackG, Me.NUD_BackB, Me.NUD_ForeR, Me.NUD_ForeG, Me.NUD_ForeB}
        For i As Integer = 0 To 5
            nuds(i).Maximum = 255
            nuds(i).Location = New System.Drawing.Point(10 + 82 * (i Mod 3), 20)
            nuds(i).Size = New System.Drawing.Size(70, 20)
        Next
        '
        'GBox_Style
        '
        Me.GBox_Style.Controls.Add(Me.CmB_Style)
        Me.GBox_Style.Location = New System.Drawing.Point(12, 128)
        Me.GBox_Style.Size = New System.Drawing.Size(260, 52)
        Me.GBox_Style.Text = "Draw Style"
        Me.CmB_Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmB_Style.Items.AddRange(New Object() {"Points", "Lines", "Columns"})
        Me.CmB_Style.Location = New System.Drawing.Point(10, 20)
        Me.CmB_Style.Size = New System.Drawing.Size(150, 21)
        '
        'GBox_FitLine
        '
        Me.GBox_FitLine.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkBox_Blue, Me.ChkBox_Green, Me.ChkBox_Red})
        Me.GBox_FitLine.Location = New System.Drawing.Point(12, 186)
        Me.GBox_FitLine.Size = New System.Drawing.Size(260, 52)
        Me.GBox_FitLine.Text = "Fit Line Colour"
        Me.ChkBox_Blue.Text = "Blue"
        Me.ChkBox_Blue.Location = New System.Drawing.Point(10, 20)
        Me.ChkBox_Blue.Size = New System.Drawing.Size(70, 24)
        Me.ChkBox_Green.Text = "Green"
        Me.ChkBox_Green.Location = New System.Drawing.Point(92, 20)
        Me.ChkBox_Green.Size = New System.Drawing.Size(70, 24)
        Me.ChkBox_Red.Text = "Red"
        Me.ChkBox_Red.Location = New System.Drawing.Point(174, 20)
        Me.ChkBox_Red.Size = New System.Drawing.Size(70, 24)
        '
        'Button_Ok, Button_Cancel
        '
        Me.Button_Ok.Location = New System.Drawing.Point(116, 248)
        Me.Button_Ok.Size = New System.Drawing.Size(75, 23)
        Me.Button_Ok.Text = "OK"
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(197, 248)
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancel.Text = "Cancel"
        '
        'DLGColor
        '
        Me.AcceptButton = Me.Button_Ok
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(284, 283)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBox_Back, Me.GBox_Fore, Me.GBox_Style, Me.GBox_FitLine, Me.Button_Ok, Me.Button_Cancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DLGColor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Colors & Style"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox_Back As System.Windows.Forms.GroupBox
    Friend WithEvents NUD_BackR As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_BackG As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_BackB As System.Windows.Forms.NumericUpDown
    Friend WithEvents GBox_Fore As System.Windows.Forms.GroupBox
    Friend WithEvents NUD_ForeR As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_ForeG As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_ForeB As System.Windows.Forms.NumericUpDown
    Friend WithEvents GBox_Style As System.Windows.Forms.GroupBox
    Friend WithEvents CmB_Style As System.Windows.Forms.ComboBox
    Friend WithEvents GBox_FitLine As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBox_Blue As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Green As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Red As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
