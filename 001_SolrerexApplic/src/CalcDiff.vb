' Dialog that loads smoothing settings (polynomial order and left and right point counts) from
' Solrerex.ini, lets the user change them, and on OK runs SVG_Smooth over the active MDI child's
' channel range. Each control handler copies its value into a form field, so the fields hold the
' current choice when OK is pressed. When smoothing reports success, slot 0 of child_property
' becomes a calculated-data window and the settings are saved back to the ini file.
Imports Solrerex_Applic.Basic_Routines
Imports Solrerex_Applic.Math_Defs

Public Class CalcDiff
    '--- Smoothing
    Dim SvG_LeftPts, SvG_RightPts, SvG_order, derivative As Byte
    Private Const INI_SECT As String = "SMOOTH"

    Private Sub CalcDiff_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SvG_order = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "SvG_Deg", 10, 1)
        SvG_LeftPts = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Pts_Lft", 128, 0)
        SvG_RightPts = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Pts_Rgt", 128, 0)
        HSc_SavGolL.Value = SvG_LeftPts
        HSc_SavGolR.Value = SvG_RightPts
        ' The combo index is the order minus one, so order 1 selects the first entry.
        cmb_order.SelectedIndex = SvG_order - 1
        ' Moving from no selection to index 0 fires the handler, which sets derivative to 1.
        cmb_diff.SelectedIndex = 0
    End Sub

    Private Sub HSc_SavGolL_ValueChanged(sender As System.Object, e As System.EventArgs) Handles HSc_SavGolL.ValueChanged
        SvG_LeftPts = HSc_SavGolL.Value
        lbl_savgolL.Text = SvG_LeftPts.ToString
    End Sub
    Private Sub HSc_SavGolR_ValueChanged(sender As System.Object, e As System.EventArgs) Handles HSc_SavGolR.ValueChanged
        SvG_RightPts = HSc_SavGolR.Value
        lbl_savgolR.Text = SvG_RightPts.ToString
    End Sub
    Private Sub cmb_order_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_order.SelectedIndexChanged
        SvG_order = cmb_order.SelectedIndex + 1
    End Sub
    Private Sub cmb_diff_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_diff.SelectedIndexChanged
        derivative = cmb_diff.SelectedIndex + 1
    End Sub
    Private Sub Button_Ok_Click(sender As System.Object, e As System.EventArgs) Handles Button_Ok.Click
        Dim dummy2 As String
        Dim dummy As Boolean
        Dim sel_win As Byte = MdiMain.ActiveMdiChild.Tag
        Dim d_typ As Byte = child_property(sel_win).data_typ
        Dim c_mn As Integer = child_property(sel_win).min_chan
        Dim c_mx As Integer = child_property(sel_win).max_chan
        ' Example: with 2 left and 2 right points the order may be at most 3, and it must be at
        ' least the derivative order.
        If (SvG_order <= (SvG_LeftPts + SvG_RightPts - 1) And SvG_order >= derivative) Then
            ' The later If dummy test depends on the value SVG_Smooth leaves in dummy.
            SVG_Smooth(sel_win, c_mn, c_mx, SvG_RightPts, SvG_LeftPts, SvG_order, derivative, dummy)
        Else
            MsgBox("Polynomal Order too low!" & vbCrLf & _
                   "No. of points (left + right) must be greater than order of polynomal and" & _
                   "order of polynom must be greater then derivative order", MsgBoxStyle.Exclamation, " Invalid Parameter")
            dummy = False
        End If
        If dummy Then
            ' Keeps the text after the first colon, so "Raw:Sample" becomes "Sample"; with no
            ' colon, InStr returns 0 and the whole title is kept.
            dummy2 = Mid(child_property(sel_win).title, InStr(1, child_property(sel_win).title, ":") + 1, Len(child_property(sel_win).title))
            child_property(0).title = "Calculated Data:" & dummy2
            child_property(0).Dyn_Flg = False
            ' The upper bound is c_mx - c_mn + 1; for channels 0 to 1023 that gives an upper bound
            ' of 1024.
            ReDim child_property(0).clr_data(c_mx - c_mn + 1)
            child_property(0).calc_mode = 2
            Calc_Counter += 1
            ' The counter never passes 31; a step that would reach 32 is undone, and no table
            ' entry is written.
            If Calc_Counter < 32 Then Calc_Table(Calc_Counter) = 2 Else Calc_Counter -= 1
            Child_Init(0)
            child_property(0).data_typ = d_typ
            WritePrivateProfileString(INI_SECT, "SvG_Deg", SvG_order.ToString, ini_path & "Solrerex.ini") 'smoothing degree
            WritePrivateProfileString(INI_SECT, "Pts_Lft", SvG_LeftPts.ToString, ini_path & "Solrerex.ini") 'smoothing points
            WritePrivateProfileString(INI_SECT, "Pts_Rgt", SvG_RightPts.ToString, ini_path & "Solrerex.ini") 'smoothing points
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        MyBase.Dispose()
    End Sub
End Class
