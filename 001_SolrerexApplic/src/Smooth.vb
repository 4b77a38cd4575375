''' <summary>
''' A form that collects the settings for one of three smoothing routines, AVG, BIN and SvG, each on
''' its own tab of TabControl1, and applies the chosen routine to the data of the active MDI child.
''' On load it reads the last-used values from the SMOOTH section of Solrerex.ini, raises them to
''' their minimums and pushes them into the scroll bars and combo box. The change handlers of those
''' controls keep the Byte fields and the labels in step with the controls. The OK handler calls the
''' routine for the selected tab over the child's channel range. When that routine sets watch_out,
''' the handler logs the call in Calc_Table, plots the result in child slot 0 and writes the current
''' fields back to the ini file.
''' </summary>
Public Class Smooth
    Private SvG_LeftPts As Byte
    Private SvG_RightPts As Byte
    Private SvG_order As Byte
    Private BIN_order As Byte
    Private AVG_order As Byte
    Private BIN_weight As Byte
    Private Const INI_SECT As String = "SMOOTH"
    '
    Private Sub Smooth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'read last parameters
        BIN_order = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "BIN_Deg", 100, 1)
        BIN_weight = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "BIN_Wght", 10, 3)
        AVG_order = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "AVG_Deg", 100, 1)
        SvG_order = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "SvG_Deg", 10, 1)
        SvG_LeftPts = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Pts_Lft", 128, 0)
        SvG_RightPts = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Pts_Rgt", 128, 0)
        ' Lower bounds are applied before the values reach the controls, so the combo index below
        ' is never -1 and the BIN weight is never below 3.
        If BIN_order < 1 Then
            BIN_order = 1
        End If
        If BIN_weight < 3 Then
            BIN_weight = 3
        End If
        If AVG_order < 1 Then
            AVG_order = 1
        End If
        If SvG_order < 1 Then
            SvG_order = 1
        End If
        If SvG_LeftPts < 0 Then
            SvG_LeftPts = 16
        End If
        If SvG_RightPts < 0 Then
            SvG_RightPts = 16
        End If
        '
        HSc_Smooth_BIN.Value = BIN_order
        HSc_Smooth_AVG.Value = AVG_order
        VScB_BIN_Fact.Value = BIN_weight
        HScB_SG_PtsL.Value = SvG_LeftPts
        HScB_SG_PtsR.Value = SvG_RightPts
        ' The combo index is zero-based while the order starts at 1, so order 1 selects index 0.
        CmB_Order.SelectedIndex = SvG_order - 1
    End Sub

    Private Sub CmB_Order_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmB_Order.SelectedIndexChanged
        SvG_order = CmB_Order.SelectedIndex + 1
    End Sub

    Private Sub VScB_BIN_Fact_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScB_BIN_Fact.ValueChanged
        BIN_weight = VScB_BIN_Fact.Value
        '
        lbl_BIN_mid.Text = CStr(BIN_weight - 2) & "/" & CStr(BIN_weight)
        lbl_BIN_rgt.Text = "1/" & CStr(BIN_weight)
        lbl_BIN_lft.Text = "1/" & CStr(BIN_weight)
    End Sub

    Private Sub HSc_Smooth_AVG_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HSc_Smooth_AVG.ValueChanged
        AVG_order = HSc_Smooth_AVG.Value
        ' The AVG window covers the centre point plus AVG_order points on each side, so an order
        ' of 3 shows a width of 7.
        lbl_avg_width.Text = Format(2 * AVG_order + 1, "###0")
    End Sub

    Private Sub HSc_Smooth_BIN_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HSc_Smooth_BIN.ValueChanged
        BIN_order = HSc_Smooth_BIN.Value
        lbl_BIN_deg.Text = Format(BIN_order, "###0")
    End Sub

    Private Sub HScB_SG_PtsR_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScB_SG_PtsR.ValueChanged
        SvG_RightPts = HScB_SG_PtsR.Value
        lbl_data_right.Text = CStr(SvG_RightPts)
    End Sub

    Private Sub HScB_SG_PtsL_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScB_SG_PtsL.ValueChanged
        SvG_LeftPts = HScB_SG_PtsL.Value
        lbl_data_left.Text = CStr(SvG_LeftPts)
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        ' The Tag of the active MDI child is used as its index into child_property.
        Dim mdich As Byte = MdiMain.ActiveMdiChild.Tag
        Dim dat_typ As Byte = child_property(mdich).data_typ
        Dim min_chan As Integer = child_property(mdich).min_chan
        Dim max_chan As Integer = child_property(mdich).max_chan
        Dim title As String
        Dim watch_out As Boolean
        Dim deg_smooth As Byte = HSc_Smooth_AVG.Value
        Dim datin_fl(max_chan - min_chan + 1) As Double
        Dim datin_int(max_chan - min_chan + 1) As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                Call AVG_Smooth(mdich, min_chan, max_chan, deg_smooth, watch_out)
                If watch_out Then
                    Calc_Counter += 1
                    ' Calc_Table records the routine for each result (4 here, 3 for BIN, 1 for
                    ' SvG). When the counter would reach 32, the increment is undone and nothing
                    ' is recorded.
                    If Calc_Counter < 32 Then
                        Calc_Table(Calc_Counter) = 4
                    Else
                        Calc_Counter -= 1
                    End If
                End If
            Case 1
                Call BIN_Smooth(mdich, min_chan, max_chan, HSc_Smooth_BIN.Value, VScB_BIN_Fact.Value, watch_out)
                If watch_out Then
                    Calc_Counter += 1
                    If Calc_Counter < 32 Then
                        Calc_Table(Calc_Counter) = 3
                    Else
                        Calc_Counter -= 1
                    End If
                End If
            Case 2
                ' The order may be at most one less than the total number of points, so 2 left and
                ' 2 right points allow an order of up to 3.
                If SvG_order <= (SvG_LeftPts + SvG_RightPts - 1) Then
                    ' The right count is passed before the left count.
                    Call SVG_Smooth(mdich, min_chan, max_chan, SvG_RightPts, SvG_LeftPts, SvG_order, 0, watch_out)
                    If watch_out Then
                        Calc_Counter += 1
                        If Calc_Counter < 32 Then
                            Calc_Table(Calc_Counter) = 1
                        Else
                            Calc_Counter -= 1
                        End If
                    End If
                Else
                    MsgBox("Not enough data points!" & vbNewLine & _
                           "No. of points (left+right) > Order." & vbNewLine, _
                           MsgBoxStyle.Exclamation, " Invalid Parameter")
                End If
        End Select
        If watch_out Then
            ' This keeps the part of the title after its first colon, so "Raw:run5" gives "run5".
            ' If there is no colon, InStr returns 0 and the whole title is kept.
            title = Mid(child_property(mdich).title, InStr(1, child_property(mdich).title, ":", CompareMethod.Binary) + 1, Len(child_property(mdich).title))
            child_property(0).title = "Calculated Data:" & title
            child_property(0).Dyn_Flg = False
            child_property(0).Zoom_Idx = 17
            ReDim child_property(0).clr_data(max_chan - min_chan + 1)
            Call Child_Init(0)
            child_property(0).data_typ = dat_typ
            Call Plot_Child_Only(0)
            '
            WritePrivateProfileString(INI_SECT, "AVG_Deg", AVG_order.ToString, ini_path & "Solrerex.ini")           'save last parameters
            WritePrivateProfileString(INI_SECT, "BIN_Deg", BIN_order.ToString, ini_path & "Solrerex.ini")
            WritePrivateProfileString(INI_SECT, "BIN_Wght", BIN_weight.ToString, ini_path & "Solrerex.ini")
            WritePrivateProfileString(INI_SECT, "SvG_Deg", SvG_order.ToString, ini_path & "Solrerex.ini")
            WritePrivateProfileString(INI_SECT, "Pts_Lft", SvG_LeftPts.ToString, ini_path & "Solrerex.ini")
            WritePrivateProfileString(INI_SECT, "Pts_Rgt", SvG_RightPts.ToString, ini_path & "Solrerex.ini")
        End If
        ' The dialog closes with OK even when no result was produced, including after the SvG
        ' warning.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        ' Cancel saves no parameters and starts no routine.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
