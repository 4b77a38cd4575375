<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class File_Select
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
        Me.txt_Info = New System.Windows.Forms.TextBox()
        Me.pic_graph = New System.Windows.Forms.PictureBox()
        Me.GBox_Prev = New System.Windows.Forms.GroupBox()
        Me.RB_Graph = New System.Windows.Forms.RadioButton()
        Me.RB_Data = New System.Windows.Forms.RadioButton()
        Me.RB_Text = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FileListBox = New System.Windows.Forms.ListBox()
        Me.lbl_Files = New System.Windows.Forms.Label()
        Me.txt_Comment = New System.Windows.Forms.TextBox()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Explorer = New System.Windows.Forms.Button()
        Me.Button_ESC = New System.Windows.Forms.Button()
        CType(Me.pic_graph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBox_Prev.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_Info
        '
        Me.txt_Info.Location = New System.Drawing.Point(9, 400)
        Me.txt_Info.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_Info.Multiline = True
        Me.txt_Info.Name = "txt_Info"
        Me.txt_Info.ReadOnly = True
        Me.txt_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Info.Size = New System.Drawing.Size(696, 236)
        Me.txt_Info.TabIndex = 10
        Me.txt_Info.TabStop = False
        '
        'pic_graph
        '
        Me.pic_graph.BackColor = System.Drawing.Color.White
        Me.pic_graph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_graph.Location = New System.Drawing.Point(9, 400)
        Me.pic_graph.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pic_graph.Name = "pic_graph"
        Me.pic_graph.Size = New System.Drawing.Size(696, 237)
        Me.pic_graph.TabIndex = 11
        Me.pic_graph.TabStop = False
        Me.pic_graph.WaitOnLoad = True
        '
        'GBox_Prev
        '
        Me.GBox_Prev.Controls.Add(Me.RB_Graph)
        Me.GBox_Prev.Controls.Add(Me.RB_Data)
        Me.GBox_Prev.Controls.Add(Me.RB_Text)
        Me.GBox_Prev.Controls.Add(Me.Label1)
        Me.GBox_Prev.Location = New System.Drawing.Point(9, 332)
        Me.GBox_Prev.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Prev.Name = "GBox_Prev"
        Me.GBox_Prev.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GBox_Prev.Size = New System.Drawing.Size(696, 58)
        Me.GBox_Prev.TabIndex = 21
        Me.GBox_Prev.TabStop = False
        '
        'RB_Graph
        '
        Me.RB_Graph.AutoSize = True
        Me.RB_Graph.Location = New System.Drawing.Point(558, 22)
        Me.RB_Graph.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_Graph.Name = "RB_Graph"
        Me.RB_Graph.Size = New System.Drawing.Size(100, 24)
        Me.RB_Graph.TabIndex = 23
        Me.RB_Graph.Text = "Data Plot"
        Me.RB_Graph.UseVisualStyleBackColor = True
        '
        'RB_Data
        '
        Me.RB_Data.AutoSize = True
        Me.RB_Data.Location = New System.Drawing.Point(369, 22)
        Me.RB_Data.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_Data.Name = "RB_Data"
        Me.RB_Data.Size = New System.Drawing.Size(105, 24)
        Me.RB_Data.TabIndex = 22
        Me.RB_Data.Text = "Raw Data"
        Me.RB_Data.UseVisualStyleBackColor = True
        '
        'RB_Text
        '
        Me.RB_Text.AutoSize = True
        Me.RB_Text.Location = New System.Drawing.Point(186, 22)
        Me.RB_Text.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RB_Text.Name = "RB_Text"
        Me.RB_Text.Size = New System.Drawing.Size(97, 24)
        Me.RB_Text.TabIndex = 21
        Me.RB_Text.Text = "Text-Info"
        Me.RB_Text.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 20)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "File-Preview:"
        '
        'FileListBox
        '
        Me.FileListBox.FormattingEnabled = True
        Me.FileListBox.ItemHeight = 20
        Me.FileListBox.Location = New System.Drawing.Point(9, 38)
        Me.FileListBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FileListBox.Name = "FileListBox"
        Me.FileListBox.ScrollAlwaysVisible = True
        Me.FileListBox.Size = New System.Drawing.Size(694, 284)
        Me.FileListBox.TabIndex = 23
        '
        'lbl_Files
        '
        Me.lbl_Files.AutoSize = True
        Me.lbl_Files.Location = New System.Drawing.Point(9, 11)
        Me.lbl_Files.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Files.Name = "lbl_Files"
        Me.lbl_Files.Size = New System.Drawing.Size(125, 20)
        Me.lbl_Files.TabIndex = 26
        Me.lbl_Files.Text = "Files in Directory"
        '
        'txt_Comment
        '
        Me.txt_Comment.AcceptsReturn = True
        Me.txt_Comment.AcceptsTab = True
        Me.txt_Comment.Location = New System.Drawing.Point(9, 400)
        Me.txt_Comment.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_Comment.Multiline = True
        Me.txt_Comment.Name = "txt_Comment"
        Me.txt_Comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Comment.Size = New System.Drawing.Size(696, 230)
        Me.txt_Comment.TabIndex = 27
        '
        'Button_Ok
        '
        Me.Button_Ok.Location = New System.Drawing.Point(412, 649)
        Me.Button_Ok.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(92, 35)
        Me.Button_Ok.TabIndex = 29
        Me.Button_Ok.Text = "&Ok"
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'Button_Explorer
        '
        Me.Button_Explorer.Location = New System.Drawing.Point(513, 649)
        Me.Button_Explorer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_Explorer.Name = "Button_Explorer"
        Me.Button_Explorer.Size = New System.Drawing.Size(92, 35)
        Me.Button_Explorer.TabIndex = 30
        Me.Button_Explorer.Text = "&Explorer"
        Me.Button_Explorer.UseVisualStyleBackColor = True
        '
        'Button_ESC
        '
        Me.Button_ESC.Location = New System.Drawing.Point(614, 649)
        Me.Button_ESC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button_ESC.Name = "Button_ESC"
        Me.Button_ESC.Size = New System.Drawing.Size(92, 35)
        Me.Button_ESC.TabIndex = 31
        Me.Button_ESC.Text = "&Cancel"
        Me.Button_ESC.UseVisualStyleBackColor = True
        '
        'File_Select
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 692)
        Me.Controls.Add(Me.Button_ESC)
        Me.Controls.Add(Me.Button_Explorer)
        Me.Controls.Add(Me.Button_Ok)
        Me.Controls.Add(Me.lbl_Files)
        Me.Controls.Add(Me.FileListBox)
        Me.Controls.Add(Me.txt_Comment)
        Me.Controls.Add(Me.txt_Info)
        Me.Controls.Add(Me.pic_graph)
        Me.Controls.Add(Me.GBox_Prev)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "File_Select"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Open/Save"
        Me.TopMost = True
        CType(Me.pic_graph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBox_Prev.ResumeLayout(False)
        Me.GBox_Prev.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_graph As System.Windows.Forms.PictureBox
    Friend WithEvents GBox_Prev As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Graph As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Data As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Text As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileListBox As System.Windows.Forms.ListBox
    Friend WithEvents lbl_Files As System.Windows.Forms.Label
    Friend WithEvents txt_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txt_Info As System.Windows.Forms.TextBox
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Explorer As System.Windows.Forms.Button
    Friend WithEvents Button_ESC As System.Windows.Forms.Button
End Class
