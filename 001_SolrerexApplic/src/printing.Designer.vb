<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Printing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Printing))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Button_PrinterSetup = New System.Windows.Forms.Button()
        Me.Button_PageLayout = New System.Windows.Forms.Button()
        Me.Button_Preview = New System.Windows.Forms.Button()
        Me.Button_Print = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Format = New System.Windows.Forms.Label()
        Me.lbl_Paper = New System.Windows.Forms.Label()
        Me.lbl_Resolution = New System.Windows.Forms.Label()
        Me.lbl_Printer = New System.Windows.Forms.Label()
        Me.Combo_Resolution = New System.Windows.Forms.ComboBox()
        Me.Combo_Format = New System.Windows.Forms.ComboBox()
        Me.Combo_Paper = New System.Windows.Forms.ComboBox()
        Me.Combo_PrinterSel = New System.Windows.Forms.ComboBox()
        Me.txt_Info = New System.Windows.Forms.TextBox()
        Me.Chk_Grid = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.UseAntiAlias = True
        Me.PrintPreviewDialog1.Visible = False
        '
        'Button_PrinterSetup
        '
        Me.Button_PrinterSetup.Location = New System.Drawing.Point(383, 12)
        Me.Button_PrinterSetup.Name = "Button_PrinterSetup"
        Me.Button_PrinterSetup.Size = New System.Drawing.Size(90, 25)
        Me.Button_PrinterSetup.TabIndex = 35
        Me.Button_PrinterSetup.Text = "Printer Set&up"
        '
        'Button_PageLayout
        '
        Me.Button_PageLayout.Location = New System.Drawing.Point(383, 55)
        Me.Button_PageLayout.Name = "Button_PageLayout"
        Me.Button_PageLayout.Size = New System.Drawing.Size(90, 25)
        Me.Button_PageLayout.TabIndex = 36
        Me.Button_PageLayout.Text = "Page &Layout"
        '
        'Button_Preview
        '
        Me.Button_Preview.Location = New System.Drawing.Point(383, 99)
        Me.Button_Preview.Name = "Button_Preview"
        Me.Button_Preview.Size = New System.Drawing.Size(90, 25)
        Me.Button_Preview.TabIndex = 39
        Me.Button_Preview.Text = "Pre&view"
        '
        'Button_Print
        '
        Me.Button_Print.Location = New System.Drawing.Point(383, 141)
        Me.Button_Print.Name = "Button_Print"
        Me.Button_Print.Size = New System.Drawing.Size(90, 25)
        Me.Button_Print.TabIndex = 41
        Me.Button_Print.Text = "&Print"
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(383, 251)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(90, 25)
        Me.Button_Close.TabIndex = 42
        Me.Button_Close.Text = "&Close"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Format)
        Me.GroupBox1.Controls.Add(Me.lbl_Paper)
        Me.GroupBox1.Controls.Add(Me.lbl_Resolution)
        Me.GroupBox1.Controls.Add(Me.lbl_Printer)
        Me.GroupBox1.Controls.Add(Me.Combo_Resolution)
        Me.GroupBox1.Controls.Add(Me.Combo_Format)
        Me.GroupBox1.Controls.Add(Me.Combo_Paper)
        Me.GroupBox1.Controls.Add(Me.Combo_PrinterSel)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(365, 160)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuration"
        '
        'lbl_Format
        '
        Me.lbl_Format.Location = New System.Drawing.Point(224, 24)
        Me.lbl_Format.Name = "lbl_Format"
        Me.lbl_Format.Size = New System.Drawing.Size(100, 16)
        Me.lbl_Format.TabIndex = 8
        Me.lbl_Format.Text = "Format"
        '
        'lbl_Paper
        '
        Me.lbl_Paper.Location = New System.Drawing.Point(8, 67)
        Me.lbl_Paper.Name = "lbl_Paper"
        Me.lbl_Paper.Size = New System.Drawing.Size(100, 16)
        Me.lbl_Paper.TabIndex = 7
        Me.lbl_Paper.Text = "Paper"
        '
        'lbl_Resolution
        '
        Me.lbl_Resolution.Location = New System.Drawing.Point(8, 112)
        Me.lbl_Resolution.Name = "lbl_Resolution"
        Me.lbl_Resolution.Size = New System.Drawing.Size(100, 16)
        Me.lbl_Resolution.TabIndex = 6
        Me.lbl_Resolution.Text = "Resolution"
        '
        'lbl_Printer
        '
        Me.lbl_Printer.Location = New System.Drawing.Point(8, 24)
        Me.lbl_Printer.Name = "lbl_Printer"
        Me.lbl_Printer.Size = New System.Drawing.Size(100, 16)
        Me.lbl_Printer.TabIndex = 5
        Me.lbl_Printer.Text = "Selected Printer"
        '
        'Combo_Resolution
        '
        Me.Combo_Resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Resolution.Location = New System.Drawing.Point(8, 128)
        Me.Combo_Resolution.Name = "Combo_Resolution"
        Me.Combo_Resolution.Size = New System.Drawing.Size(344, 21)
        Me.Combo_Resolution.TabIndex = 4
        '
        'Combo_Format
        '
        Me.Combo_Format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Format.Items.AddRange(New Object() {"Querformat", "Hochformat"})
        Me.Combo_Format.Location = New System.Drawing.Point(224, 40)
        Me.Combo_Format.Name = "Combo_Format"
        Me.Combo_Format.Size = New System.Drawing.Size(128, 21)
        Me.Combo_Format.TabIndex = 3
        '
        'Combo_Paper
        '
        Me.Combo_Paper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Paper.Location = New System.Drawing.Point(8, 83)
        Me.Combo_Paper.Name = "Combo_Paper"
        Me.Combo_Paper.Size = New System.Drawing.Size(344, 21)
        Me.Combo_Paper.TabIndex = 2
        '
        'Combo_PrinterSel
        '
        Me.Combo_PrinterSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PrinterSel.Location = New System.Drawing.Point(8, 40)
        Me.Combo_PrinterSel.Name = "Combo_PrinterSel"
        Me.Combo_PrinterSel.Size = New System.Drawing.Size(208, 21)
        Me.Combo_PrinterSel.TabIndex = 1
        '
        'txt_Info
        '
        Me.txt_Info.Location = New System.Drawing.Point(6, 172)
        Me.txt_Info.Multiline = True
        Me.txt_Info.Name = "txt_Info"
        Me.txt_Info.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Info.Size = New System.Drawing.Size(365, 104)
        Me.txt_Info.TabIndex = 44
        Me.txt_Info.Text = resources.GetString("txt_Info.Text")
        '
        'Chk_Grid
        '
        Me.Chk_Grid.AutoSize = True
        Me.Chk_Grid.Location = New System.Drawing.Point(393, 199)
        Me.Chk_Grid.Name = "Chk_Grid"
        Me.Chk_Grid.Size = New System.Drawing.Size(69, 17)
        Me.Chk_Grid.TabIndex = 45
        Me.Chk_Grid.Text = "Grid lines"
        Me.Chk_Grid.UseVisualStyleBackColor = True
        '
        'Printing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 285)
        Me.Controls.Add(Me.Chk_Grid)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Print)
        Me.Controls.Add(Me.Button_Preview)
        Me.Controls.Add(Me.Button_PageLayout)
        Me.Controls.Add(Me.Button_PrinterSetup)
        Me.Controls.Add(Me.txt_Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Printing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Dialog"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button_PrinterSetup As System.Windows.Forms.Button
    Friend WithEvents Button_PageLayout As System.Windows.Forms.Button
    Friend WithEvents Button_Preview As System.Windows.Forms.Button
    Friend WithEvents Button_Print As System.Windows.Forms.Button
    Private WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Format As System.Windows.Forms.Label
    Friend WithEvents lbl_Paper As System.Windows.Forms.Label
    Friend WithEvents lbl_Resolution As System.Windows.Forms.Label
    Friend WithEvents lbl_Printer As System.Windows.Forms.Label
    Friend WithEvents Combo_Resolution As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Format As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Paper As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_PrinterSel As System.Windows.Forms.ComboBox
    Friend WithEvents txt_Info As System.Windows.Forms.TextBox
    Friend WithEvents Chk_Grid As System.Windows.Forms.CheckBox
End Class
