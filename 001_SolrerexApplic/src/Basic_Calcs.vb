''' <summary>
''' Computes a central-difference derivative of the active child's channels min_chan..max_chan and
''' lifts it so no value is negative. The result is stored in slot 0 with calc_mode 7, and slot 0 is
''' then initialised and plotted.
''' </summary>
Module Basic_Calcs

  Public Sub Diff_Calc()

    Dim win_idx As Byte
    Dim idx As Byte = CByte(MdiMain.ActiveMdiChild.Tag)
    Dim d_type As Byte = child_property(idx).data_typ
    Dim min_x As Integer = child_property(idx).min_chan
    Dim max_x As Integer = child_property(idx).max_chan
    Dim zm_idx As Byte = child_property(idx).Zoom_Idx
    Dim i, tmp_min, tmp_max As Integer
    Dim Calculated(max_x - min_x + 1) As Integer
    Dim sum_diff_cts As Double
    Dim calc_Data(max_x - min_x + 1) As Double


    If (zm_idx) < 17 Then
      win_idx = zm_idx
    Else
      win_idx = idx
    End If

    Dim dummy_data() As Integer = raw_data(win_idx)

    ' Each interior point gets half the difference of its two neighbours, so counts 10, 14, 20
    ' give (20 - 10) / 2 = 5. The first and last entries stay 0.
    For i = 1 To (max_x - min_x) - 1
      calc_Data(i) = (dummy_data(min_x + i + 1) - dummy_data(min_x + i - 1)) / 2
    Next i
    For i = 0 To max_x - min_x
      Calculated(i) = CInt(calc_Data(i))
      If Calculated(i) < tmp_min Then
        tmp_min = Calculated(i)
      End If
    Next i
    For i = 0 To max_x - min_x
      Calculated(i) += Math.Abs(tmp_min)
      If Calculated(i) > tmp_max Then
        tmp_max = Calculated(i)
      End If
      ' tmp_min starts at 0 and so is never positive; adding it back undoes the shift, so the sum
      ' is taken over the unshifted differences.
      sum_diff_cts += Calculated(i) + tmp_min
    Next i

    If (tmp_max <> 0) Or (sum_diff_cts <> 0) Or (tmp_min < tmp_max) Then

      raw_data(0) = Calculated
      child_property(0).max_chan = child_property(idx).max_chan
      child_property(0).min_chan = child_property(idx).min_chan
      child_property(0).min_y = tmp_min
      child_property(0).max_y = tmp_max
      child_property(0).sum_cts = CSng(sum_diff_cts)
      child_property(0).calc_mode = 7

      Calc_Counter += 1I
      ' Only indices below 32 are written; at 32 the increment is undone, so the counter stays at
      ' 31 and nothing is recorded.
      If Calc_Counter < 32 Then
        Calc_Table(Calc_Counter) = 7
      Else
        Calc_Counter -= 1I
      End If

      Child_Init(0)
      child_property(0).data_typ = d_type
      Plot_Child_Only(0)

    End If

  End Sub

End Module
