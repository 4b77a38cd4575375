''' <summary>
''' Display > Colors &amp; Style: background and curve colour, draw style (1 points, 2 lines,
''' 3 columns) and fit-line colour bits (1 blue, 2 green, 4 red). OK applies them to every plot
''' window and saves them in Solrerex.ini; Cancel changes nothing.
''' </summary>
Public Class DLGColor

    Private Sub DLGColor_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        NUD_BackR.Value = back(0) : NUD_BackG.Value = back(1) : NUD_BackB.Value = back(2)
        NUD_ForeR.Value = fore(0) : NUD_ForeG.Value = fore(1) : NUD_ForeB.Value = fore(2)
        ' draw_style 1 to 3 maps to combo index 0 to 2, and Math.Max turns a stored 0 into index 0
        ' so the selection is never -1.
        CmB_Style.SelectedIndex = Math.Max(CInt(draw_style) - 1, 0)
        ' Each checkbox reads one bit of fitline_col; for example, 5 checks Blue and Red.
        ChkBox_Blue.Checked = (fitline_col And 1) <> 0
        ChkBox_Green.Checked = (fitline_col And 2) <> 0
        ChkBox_Red.Checked = (fitline_col And 4) <> 0
    End Sub

    Private Sub Button_Ok_Click(sender As Object, e As System.EventArgs) Handles Button_Ok.Click
        Dim ini_file As String = ini_path & "Solrerex.ini"
        back(0) = CByte(NUD_BackR.Value) : back(1) = CByte(NUD_BackG.Value) : back(2) = CByte(NUD_BackB.Value)
        fore(0) = CByte(NUD_ForeR.Value) : fore(1) = CByte(NUD_ForeG.Value) : fore(2) = CByte(NUD_ForeB.Value)
        ' This is the inverse of the load mapping, so index 2 saves style 3.
        draw_style = CByte(CmB_Style.SelectedIndex + 1)
        ' The bits are summed back into one value; Green plus Red gives 2 + 4 = 6.
        fitline_col = CByte(If(ChkBox_Blue.Checked, 1, 0) + If(ChkBox_Green.Checked, 2, 0) + If(ChkBox_Red.Checked, 4, 0))
        ' Only the background is pushed to open windows here, and null or disposed entries are
        ' skipped.
        For Each graph As Child In graphs
            If graph IsNot Nothing AndAlso Not graph.IsDisposed Then graph.PB_Plot.BackColor = Color.FromArgb(back(0), back(1), back(2))
        Next
        ' Colours are stored as comma-separated decimal triples, such as "0,128,255".
        WritePrivateProfileString("COLORS", "back", back(0) & "," & back(1) & "," & back(2), ini_file)
        WritePrivateProfileString("COLORS", "draw", fore(0) & "," & fore(1) & "," & fore(2), ini_file)
        WritePrivateProfileString("COLORS", "drawstyle", draw_style.ToString, ini_file)
        WritePrivateProfileString("FIT", "LineCol", fitline_col.ToString, ini_file)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As System.EventArgs) Handles Button_Cancel.Click
        ' The globals are assigned only in the OK handler, so closing here leaves them unchanged.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub

End Class
