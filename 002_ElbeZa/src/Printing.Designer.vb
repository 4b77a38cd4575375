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
        Me.cmd_printersetup = New System.Windows.Forms.Button()
        Me.cmd_pagelayout = New System.Windows.Forms.Button()
        Me.cmd_preview = New System.Windows.Forms.Button()
        Me.cmd_print = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Format = New System.Windows.Forms.Label()
        Me.lbl_Paper = New System.Windows.Forms.Label()
        Me.lbl_Resolution = New System.Windows.Forms.Label()
        Me.lbl_Printer = New System.Windows.Forms.Label()
        Me.CmB_Resolution = New System.Windows.Forms.ComboBox()
        Me.CmB_Format = New System.Windows.Forms.ComboBox()
        Me.CmB_Paper = New System.Windows.Forms.ComboBox()
        Me.CmB_PrinterSel = New System.Windows.Forms.ComboBox()
        Me.txt_report = New System.Windows.Forms.TextBox()
        Me.txt_useradd = New System.Windows.Forms.TextBox()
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
        Me.PrintPreviewDialog1.Visible = False
        '
        'cmd_printersetup
        '
        Me.cmd_printersetup.Location = New System.Drawing.Point(574, 18)
        Me.cmd_printersetup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_printersetup.Name = "cmd_printersetup"
        Me.cmd_printersetup.Size = New System.Drawing.Size(135, 38)
        Me.cmd_printersetup.TabIndex = 35
        Me.cmd_printersetup.Text = "Printer Set&up"
        '
        'cmd_pagelayout
        '
        Me.cmd_pagelayout.Location = New System.Drawing.Point(574, 85)
        Me.cmd_pagelayout.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_pagelayout.Name = "cmd_pagelayout"
        Me.cmd_pagelayout.Size = New System.Drawing.Size(135, 38)
        Me.cmd_pagelayout.TabIndex = 36
        Me.cmd_pagelayout.Text = "Page &Layout"
        '
        'cmd_preview
        '
        Me.cmd_preview.Location = New System.Drawing.Point(574, 152)
        Me.cmd_preview.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_preview.Name = "cmd_preview"
        Me.cmd_preview.Size = New System.Drawing.Size(135, 38)
        Me.cmd_preview.TabIndex = 39
        Me.cmd_preview.Text = "Pre&view"
        '
        'cmd_print
        '
        Me.cmd_print.Location = New System.Drawing.Point(574, 217)
        Me.cmd_print.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.Size = New System.Drawing.Size(135, 38)
        Me.cmd_print.TabIndex = 41
        Me.cmd_print.Text = "&Print"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(574, 426)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(135, 38)
        Me.Button6.TabIndex = 42
        Me.Button6.Text = "&Close"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Format)
        Me.GroupBox1.Controls.Add(Me.lbl_Paper)
        Me.GroupBox1.Controls.Add(Me.lbl_Resolution)
        Me.GroupBox1.Controls.Add(Me.lbl_Printer)
        Me.GroupBox1.Controls.Add(Me.CmB_Resolution)
        Me.GroupBox1.Controls.Add(Me.CmB_Format)
        Me.GroupBox1.Controls.Add(Me.CmB_Paper)
        Me.GroupBox1.Controls.Add(Me.CmB_PrinterSel)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(548, 246)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuration"
        '
        'lbl_Format
        '
        Me.lbl_Format.Location = New System.Drawing.Point(336, 37)
        Me.lbl_Format.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Format.Name = "lbl_Format"
        Me.lbl_Format.Size = New System.Drawing.Size(150, 25)
        Me.lbl_Format.TabIndex = 8
        Me.lbl_Format.Text = "Format"
        '
        'lbl_Paper
        '
        Me.lbl_Paper.Location = New System.Drawing.Point(12, 103)
        Me.lbl_Paper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Paper.Name = "lbl_Paper"
        Me.lbl_Paper.Size = New System.Drawing.Size(150, 25)
        Me.lbl_Paper.TabIndex = 7
        Me.lbl_Paper.Text = "Paper"
        '
        'lbl_Resolution
        '
        Me.lbl_Resolution.Location = New System.Drawing.Point(12, 172)
        Me.lbl_Resolution.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Resolution.Name = "lbl_Resolution"
        Me.lbl_Resolution.Size = New System.Drawing.Size(150, 25)
        Me.lbl_Resolution.TabIndex = 6
        Me.lbl_Resolution.Text = "Resolution"
        '
        'lbl_Printer
        '
        Me.lbl_Printer.Location = New System.Drawing.Point(12, 37)
        Me.lbl_Printer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Printer.Name = "lbl_Printer"
        Me.lbl_Printer.Size = New System.Drawing.Size(150, 25)
        Me.lbl_Printer.TabIndex = 5
        Me.lbl_Printer.Text = "Selected Printer"
        '
        'CmB_Resolution
        '
        Me.CmB_Resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmB_Resolution.Location = New System.Drawing.Point(12, 197)
        Me.CmB_Resolution.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmB_Resolution.Name = "CmB_Resolution"
        Me.CmB_Resolution.Size = New System.Drawing.Size(514, 28)
        Me.CmB_Resolution.TabIndex = 4
        '
        'CmB_Format
        '
        Me.CmB_Format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmB_Format.Items.AddRange(New Object() {"Querformat", "Hochformat"})
        Me.CmB_Format.Location = New System.Drawing.Point(336, 62)
        Me.CmB_Format.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmB_Format.Name = "CmB_Format"
        Me.CmB_Format.Size = New System.Drawing.Size(190, 28)
        Me.CmB_Format.TabIndex = 3
        '
        'CmB_Paper
        '
        Me.CmB_Paper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmB_Paper.Location = New System.Drawing.Point(12, 128)
        Me.CmB_Paper.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmB_Paper.Name = "CmB_Paper"
        Me.CmB_Paper.Size = New System.Drawing.Size(514, 28)
        Me.CmB_Paper.TabIndex = 2
        '
        'CmB_PrinterSel
        '
        Me.CmB_PrinterSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmB_PrinterSel.Location = New System.Drawing.Point(12, 62)
        Me.CmB_PrinterSel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmB_PrinterSel.Name = "CmB_PrinterSel"
        Me.CmB_PrinterSel.Size = New System.Drawing.Size(310, 28)
        Me.CmB_PrinterSel.TabIndex = 1
        '
        'txt_report
        '
        Me.txt_report.Location = New System.Drawing.Point(9, 265)
        Me.txt_report.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_report.Multiline = True
        Me.txt_report.Name = "txt_report"
        Me.txt_report.ReadOnly = True
        Me.txt_report.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_report.Size = New System.Drawing.Size(546, 129)
        Me.txt_report.TabIndex = 44
        '
        'txt_useradd
        '
        Me.txt_useradd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_useradd.Location = New System.Drawing.Point(9, 405)
        Me.txt_useradd.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_useradd.Multiline = True
        Me.txt_useradd.Name = "txt_useradd"
        Me.txt_useradd.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_useradd.Size = New System.Drawing.Size(546, 58)
        Me.txt_useradd.TabIndex = 45
        '
        'Printing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(728, 474)
        Me.Controls.Add(Me.txt_useradd)
        Me.Controls.Add(Me.txt_report)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.cmd_print)
        Me.Controls.Add(Me.cmd_preview)
        Me.Controls.Add(Me.cmd_pagelayout)
        Me.Controls.Add(Me.cmd_printersetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Printing"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Dialog"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents cmd_printersetup As System.Windows.Forms.Button
    Friend WithEvents cmd_pagelayout As System.Windows.Forms.Button
    Friend WithEvents cmd_preview As System.Windows.Forms.Button
    Friend WithEvents cmd_print As System.Windows.Forms.Button
    Private WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Format As System.Windows.Forms.Label
    Friend WithEvents lbl_Paper As System.Windows.Forms.Label
    Friend WithEvents lbl_Resolution As System.Windows.Forms.Label
    Friend WithEvents lbl_Printer As System.Windows.Forms.Label
    Friend WithEvents CmB_Resolution As System.Windows.Forms.ComboBox
    Friend WithEvents CmB_Format As System.Windows.Forms.ComboBox
    Friend WithEvents CmB_Paper As System.Windows.Forms.ComboBox
    Friend WithEvents CmB_PrinterSel As System.Windows.Forms.ComboBox
    Friend WithEvents txt_report As System.Windows.Forms.TextBox
    Friend WithEvents txt_useradd As System.Windows.Forms.TextBox
End Class
