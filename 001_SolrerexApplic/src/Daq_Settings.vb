''' <summary>
''' Edits the data-acquisition settings in a dialog: the stop condition and preset, each detector's
''' multiplexer share, spectrum bins per detector, trigger logic, and a multi-measurement protocol.
''' The constructor fills the form from shared globals such as StopMode, TrigMode, PSD1_Bins and
''' mux_psd1_active. When MULTI_DAQ is set, it also reads the protocol frame range and file name
''' back from the hardware through USB_Ctrl_Trans. Event handlers keep the controls consistent with
''' each other, and Accept_Param writes the choices back into the globals. Button_Ok_Click runs
''' Accept_Param and, for a named protocol, Check_Multi before closing with OK. TrigMode is a bit
''' field that the constructor decodes and Accept_Param rebuilds with the same bit positions.
''' </summary>
Public Class DAQ_Settings

    Dim trg_on As Boolean
    ''' <summary>
    ''' Bit 0 is set when detector 1 is active and bit 1 when detector 2 is. The Load handler takes
    ''' a snapshot of it so that Button_Ok_Click can tell whether the set of active detectors
    ''' changed.
    ''' </summary>
    Dim det_selector As Byte = 1
    ''' <summary>
    ''' Holds the protocol file name. The text "not specified" marks that no protocol series is
    ''' used, which lets Button_Ok_Click skip Check_Multi.
    ''' </summary>
    Dim multi_protocol As String
    Dim tmp_flg As Boolean
    ''' <summary>
    ''' Holds the group-box title saved when the level-sensitive trigger is switched on, so it can
    ''' be restored when the trigger is switched off.
    ''' </summary>
    Dim stp_cnd As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        tmp_flg = MULTI_DAQ

        ' Add any initialization after the InitializeComponent() call.
        cmb_stop_cond.Items.Add("Real Time [sec]")
        cmb_stop_cond.Items.Add("Live Time [sec]")
        cmb_stop_cond.Items.Add("Integral-Counts")
        ' StopMode is 1-based while the combo index is 0-based. Setting the index raises
        ' SelectedIndexChanged, which fills the preset box, label and title for that mode.
        cmb_stop_cond.SelectedIndex = StopMode - 1
        txt_MultiFile.Enabled = MULTI_DAQ
        If multi_protocol = "" Then
        Else
            txt_Multi1.Text = first_frame.ToString
            txt_Multi2.Text = last_frame.ToString
        End If

        'Multiplexer settings
        If MUX_FLG Then
            HSc_Det1.Value = mux_psd1_active
            HSc_Det2.Value = mux_psd2_active
            If HSc_Det1.Value = 0 Then lbl_muxtime1.Text = "OFF"
            If HSc_Det2.Value = 0 Then lbl_muxtime2.Text = "OFF"
            ' With LT_FREQ_FLG set, the stored share values are shown directly in seconds instead
            ' of being converted from slider units.
            If LT_FREQ_FLG Then
                lbl_muxtime1.Text = mux_psd1_active.ToString & " sec"
                lbl_muxtime2.Text = mux_psd2_active.ToString & " sec"
            Else
                ' Slider units become milliseconds as value × 10 × rate_intgr. For example, a
                ' value of 5 with rate_intgr 10 gives 500 msec, and a value of 20 gives 2000,
                ' which is shown as "2 sec".
                Dim tmp As Integer = HSc_Det1.Value * 10 * rate_intgr
                If tmp < 1000 Then
                    lbl_muxtime1.Text = (tmp).ToString & " msec"
                Else
                    lbl_muxtime1.Text = (tmp / 1000).ToString & " sec"
                End If
                tmp = HSc_Det2.Value * 10 * rate_intgr
                If tmp < 1000 Then
                    lbl_muxtime2.Text = (tmp).ToString & " msec"
                Else
                    lbl_muxtime2.Text = (tmp / 1000).ToString & " sec"
                End If
            End If
        End If

        'Bins settings
        Select Case PSD1_Bins
            ' A bin count other than the four listed leaves every radio button of that detector
            ' unchecked. Checking a button raises its CheckedChanged handler, which writes the
            ' same value back.
            Case 1024 : RB_PSD1_1k.Checked = True
            Case 2048 : RB_PSD1_2k.Checked = True
            Case 4096 : RB_PSD1_4k.Checked = True
            Case 8192 : RB_PSD1_8k.Checked = True
        End Select
        Select Case PSD2_Bins
            Case 1024 : RB_PSD2_1k.Checked = True
            Case 2048 : RB_PSD2_2k.Checked = True
            Case 4096 : RB_PSD2_4k.Checked = True
            Case 8192 : RB_PSD2_8k.Checked = True
        End Select

        'Trigger settings
        If (TrigMode And &H3) = &H3 Then
            ' With both low bits set, the level-sensitive input trigger is chosen and the stop
            ' condition is not used, so the preset controls are hidden. Bit 0 alone selects the
            ' edge-start trigger on ChkBox_InpTrg2.
            cmb_stop_cond.Enabled = False
            txt_preset.Visible = False
            GpBox_StopCond.Text = "Define Input Trigger Logic!"
            ToolTip1.SetToolTip(GpBox_StopCond, "Define polarity, resp. logic in the Trigger-Tab!")
            trg_on = True
            ChkBox_InpTrg1.Checked = True
        ElseIf (TrigMode And &H1) = &H1 Then : ChkBox_InpTrg2.Checked = True
        End If
        ' Bit 4 enables the output trigger, and bits 3, 2 and 7 pick the input-start, input-stop
        ' and output edge radio buttons. Accept_Param sets these same positions.
        If (TrigMode And &H10) = &H10 Then ChkBox_OutTrg.Checked = True
        If (TrigMode And &H8) = &H0 Then RB_InpLog1.Checked = True
        If (TrigMode And &H8) = &H8 Then RB_InpLog2.Checked = True
        If (TrigMode And &H4) = &H0 Then RB_InpLog3.Checked = True
        If (TrigMode And &H4) = &H4 Then RB_InpLog4.Checked = True
        If (TrigMode And &H80) = &H0 Then RB_OutLog1.Checked = True
        If (TrigMode And &H80) = &H80 Then RB_OutLog2.Checked = True

        If MULTI_DAQ Then
            Dim answer As String
            Dim FirstLast As String
            answer = USB_Ctrl_Trans("C00353AC01FE02", String.Empty)
            If answer.Length = 4 Then  'Protocol file exists
                ' The reply is read as four hex digits, with the high byte as the first frame and
                ' the low byte as the last. For example, "0105" is 261, giving first_frame 1 and
                ' last_frame 5. A reply of any other length keeps the current frame values.
                Dim FirstLastDec As Integer = CInt("&H" & Mid(answer, 1, 4))
                first_frame = (FirstLastDec And &HFF00) / &H100
                last_frame = FirstLastDec And &HFF
            End If
            answer = USB_Ctrl_Trans("C003807F01FE40", String.Empty)
            ' Only a reply of exactly 128 characters is converted by Conv_hex2char into the
            ' protocol file name; otherwise multi_protocol keeps its current value.
            If answer.Length = 128 Then
                FirstLast = Mid(answer, 1, 128)
                multi_protocol = Conv_hex2char(FirstLast)
            End If
            ' The TSB_SetDisc toolbar button is disabled while a protocol series is set up; the
            ' Else branch re-enables it.
            MdiMain.TSB_SetDisc.Enabled = False
        Else
            multi_protocol = "not specified"
            ' Without a series, the protocol table is recreated as 256 rows by 2 columns, which
            ' clears earlier values, and the frame range collapses to 1 to 1.
            ReDim multi_par(255, 1)
            first_frame = 1
            last_frame = 1
            MdiMain.TSB_SetDisc.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every index change, including those made by the constructor, by Load_Click and by
    ''' the live-time rejection below. It refreshes the preset box, label, group title and tooltip
    ''' for the chosen mode.
    ''' </summary>
    Private Sub Cmb_Stop_Cond_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_stop_cond.SelectedIndexChanged
        Dim selstopcond As Integer
        Dim stptmcnt As String = ""
        selstopcond = cmb_stop_cond.SelectedIndex + 1
        Select Case selstopcond
            Case 1 ' Stop Time + Muxtime
                txt_preset.Visible = True
                GpBox_StopCond.Text = "Pre-Set: Real-Time [sec]"
                If MUX_FLG Then
                    stptmcnt = "Preset of acquisition time (indpendent of multiplexer-settings), independent of count-losses "
                Else
                    stptmcnt = "Preset of acquisition time, independent of count-losses "
                End If
                ' Real time and live time share StopTime as their preset, while integral counts
                ' use StopCounts.
                txt_preset.Text = Convert.ToString(StopTime)
                lbl_preset.Text = "Pre-Set Value: " & Format(StopTime, "###,###,##0")

            Case 2 ' Live Time
                txt_preset.Visible = True
                GpBox_StopCond.Text = "Pre-Set: Live-Time [sec]"
                txt_preset.Text = Convert.ToString(StopTime)
                lbl_preset.Text = "Pre-Set Value: " & Format(StopTime, "###,###,##0")
                stptmcnt = "Preset of acquisition time considering count-losses "
                'Live-Time and Multiplexer
                If MUX_FLG And (HSc_Det1.Value * HSc_Det2.Value <> 0) Then
                    ' Live time is refused while both multiplexed detectors are active. After the
                    ' message, the combo is set back to real time, which re-enters this handler
                    ' for index 0, and Exit Sub stops this run from overwriting what that call
                    ' set.
                    If (HSc_Det1.Value * HSc_Det2.Value <> 0) Then
                        Daq_Set_Msg1()
                        cmb_stop_cond.SelectedIndex = 0
                        Exit Sub
                    Else
                        HSc_Det1.Enabled = False
                        HSc_Det2.Enabled = False
                    End If
                End If

            Case 3 ' Integral Counts
                txt_preset.Visible = True
                GpBox_StopCond.Text = "Pre-Set: Integral Counts "
                txt_preset.Text = Convert.ToString(StopCounts)
                lbl_preset.Text = "Pre-Set Value: " & Format(StopCounts, "###,###,##0")

        End Select
        ' In integral-counts mode stptmcnt stays empty, so the group box's tooltip text is
        ' cleared.
        ToolTip1.SetToolTip(GpBox_StopCond, stptmcnt)
        If MUX_FLG Then Change_Psd_Time_Cts()
    End Sub

    'Calculates the integral counts and times for each detector if multiplexing is used
    Private Sub Change_Psd_Time_Cts()
        ' An emptied preset box leaves the shares as they are shown.
        If Not IsNumeric(txt_preset.Text) Then Exit Sub
        ' The preset is split between the detectors in proportion to their slider values. For
        ' example, a preset of 100 with sliders at 3 and 1 gives 75.00 and 25.00 sec. Indices 0
        ' and 1 are the time modes, and index 2 is counts.
        If cmb_stop_cond.SelectedIndex < 2 Then
            lbl_mux_act1.Text = "Detector 1: Integral Time = " & Format(CLng(txt_preset.Text) * (HSc_Det1.Value / (HSc_Det1.Value + HSc_Det2.Value)), "#,###,##0.00") & " sec"
            lbl_mux_act2.Text = "Detector 2: Integral Time = " & Format(CLng(txt_preset.Text) * (HSc_Det2.Value / (HSc_Det1.Value + HSc_Det2.Value)), "#,###,##0.00") & " sec"
        ElseIf cmb_stop_cond.SelectedIndex < 4 Then
            lbl_mux_act1.Text = "Detector 1: Integral Counts = " & Format(CLng(txt_preset.Text) * (HSc_Det1.Value / (HSc_Det1.Value + HSc_Det2.Value)), "###,###,##0") & " Events"
            lbl_mux_act2.Text = "Detector 2: Integral Counts = " & Format(CLng(txt_preset.Text) * (HSc_Det2.Value / (HSc_Det1.Value + HSc_Det2.Value)), "###,###,##0") & " Events"
        End If
    End Sub

    'Converts from character to hex string
    Private Function Conv_char2hex(ByVal in_strg As String) As String
        Dim zeichen As String
        Conv_char2hex = String.Empty
        Dim char_no As Byte
        ' Builds a fixed 128-character hex string: positions 1 to 64 − length each add "00", and
        ' the remaining positions add the hex code of each character in order. For "AB", positions
        ' 1 to 62 give "00", and positions 63 and 64 give "41" and "42".
        For n As Byte = 1 To 64
            If n < (65 - in_strg.Length) Then
                Conv_char2hex = Conv_char2hex & "00"
            Else : char_no += 1
                zeichen = Mid(in_strg, char_no, 1)
                Conv_char2hex = Conv_char2hex & Hex(Asc(zeichen))
            End If
        Next n
    End Function

    'Checks the values of multi protocol
    Private Function Check_Multi() As Boolean
        ' A protocol name is required unless the level-sensitive input trigger is on.
        If multi_protocol = String.Empty And ChkBox_InpTrg1.CheckState = CheckState.Unchecked Then
            MsgBox("Protocol, resp. input trigger missing!", MsgBoxStyle.Exclamation, " Invalid Parameter")
            Return False
        End If
        ' The 64-character limit matches the 64 positions that Conv_char2hex fills.
        If multi_protocol.Length > 64 Then
            MsgBox("Length of Protocol File-Name too long!" & vbCrLf & "A maximum of 64 characters are allowed.", MsgBoxStyle.Exclamation, " File Error")
            Return False
        End If

        'Write protocol file-name into hardware
        Dim strg_2hex As String = Conv_char2hex(multi_protocol)
        ' The name is sent to the hardware before the frame and range checks, so it is written
        ' even when a later check returns False.
        Dim command As String = "4004A45B01FE40"
        USB_Ctrl_Trans(command, strg_2hex)

        ' Text that is not a whole number 0 to 255 gives 0, which the check below refuses.
        Byte.TryParse(txt_Multi1.Text, first_frame)
        Byte.TryParse(txt_Multi2.Text, last_frame)
        ' Requires first ≥ 1 and at least two measurements (last > first).
        If CInt(last_frame) - first_frame < 1 Or first_frame < 1 Then
            MsgBox("Input parameter wrong." & vbCrLf & "First / Last Measurement number wrong!", MsgBoxStyle.Exclamation, " Invalid Parameter")
            Return False
        End If

        Dim max_time As Long
        Select Case StopMode
            ' These upper limits are the same values Txt_Preset_Validating clamps to: one limit
            ' for the two time modes and a larger one for count mode.
            Case 1, 2 : max_time = 42949672
            Case 3 : max_time = 4294967295
        End Select
        Dim max_idle As Long = 65535
        Dim i As Integer
        ' Rows are read from multi_par index 0 to last_frame − first_frame, with column 1 as the
        ' preset and column 0 as the idle time. When TrigMode bits 0–1 are 00, both values are
        ' checked; when they are 01, only the preset is checked; when they are 11, no row is
        ' checked.
        If (TrigMode And &H3) = &H0 Then
            For i = 0 To last_frame - first_frame
                If multi_par(i, 1) < 1 Or multi_par(i, 1) > max_time Then
                    MsgBox("Protocol values wrong." & vbCrLf & "Preset-Value of measurement no. " & CStr(i) & " out of range!", MsgBoxStyle.Exclamation, " Invalid Parameter")
                    Return False
                End If
                If multi_par(i, 0) < 1 Or multi_par(i, 0) > max_idle Then
                    MsgBox("Protocol values wrong." & vbCrLf & "Idle-Time of measurement no. " & CStr(i) & " out of range!", MsgBoxStyle.Exclamation, " Invalid Parameter")
                    Return False
                End If
            Next i
        ElseIf (TrigMode And &H3) = &H1 Then
            For i = 0 To last_frame - first_frame
                If multi_par(i, 1) < 1 Or multi_par(i, 1) > max_time Then
                    MsgBox("Protocol values wrong." & vbCrLf & "Preset-Value of measurement no. " & CStr(i) & " out of range!", MsgBoxStyle.Exclamation, " Invalid Parameter")
                    Return False
                End If
            Next i
        End If
        ' Available memory in KB is 320, or 832 when RAM_SIZE is set.
        Dim max_ram_size As Integer = 320
        If RAM_SIZE Then max_ram_size = 832
        Dim confid As Integer = PSD1_Bins
        ' The second detector's bins count toward memory only when both detectors are active in
        ' the multiplexer.
        If mux_psd1_active > 0 And mux_psd2_active > 0 Then
            confid += PSD2_Bins
        End If
        ' Needed KB is frames / 1024 × bins × 4. For example, 10 frames with 4096 + 4096 bins need
        ' 320 and still fit, while 11 frames need 352 and fail unless RAM_SIZE raises the limit to
        ' 832.
        Dim tmp As Integer = CInt((CDbl(last_frame - first_frame + 1) / 1024) * confid * 4)
        If tmp > max_ram_size Then
            MsgBox("Not enough memory! " & vbCrLf & "   Needed: " & tmp.ToString & "KB " & vbCrLf & _
                   "   Available: " & CStr(max_ram_size) & "KB" & vbCrLf, MsgBoxStyle.Exclamation, " RAM-Size Error")
            Check_Multi = False : Exit Function
        Else
            ' Only a check that passes every step marks the multi-acquisition as active.
            MULTI_DAQ = True
            Return True
        End If
    End Function

    ''' <summary>
    ''' Shown when live time is chosen while both detectors share the multiplexer.
    ''' </summary>
    Private Sub Daq_Set_Msg1()
        MsgBox("Live-Time works only with one detector!" & vbCrLf & _
               "Deactivate a detector in the 'Mux'-Tab.", MsgBoxStyle.Exclamation, " Invalid Settings")
    End Sub
    ''' <summary>
    ''' Shown when a second detector is switched on while live time is selected.
    ''' </summary>
    Private Sub Daq_Set_Msg2()
        MsgBox("Two Detectors cannot be operated with Live-Time!" & vbCrLf & _
               "Select another Stop-Condition in the 'Daq'-Tab.", MsgBoxStyle.Exclamation, " Invalid Settings")
    End Sub
    ''' <summary>
    ''' Shown when a slider change would leave both detectors off.
    ''' </summary>
    Private Sub Daq_Set_Msg3()
        MsgBox("Both Detectors cannot be switched OFF!" & vbCrLf, MsgBoxStyle.Exclamation, " Invalid Settings")
    End Sub

    ''' <summary>
    ''' Copies the form's choices into the shared globals. Load_Click and Button_Ok_Click both call
    ''' it first, so the file dialog and Check_Multi see the current form state.
    ''' </summary>
    Private Sub Accept_Param()
        StopMode = cmb_stop_cond.SelectedIndex + 1
        Select Case StopMode
            ' An emptied preset box keeps the stored preset.
            Case 1, 2 : If IsNumeric(txt_preset.Text) Then StopTime = CUInt(txt_preset.Text)
                ' The PSD1 erase menu entry is enabled only for the two time modes.
                MdiMain.TSM_Acqu_Erase_PSD1.Enabled = True
            Case 3 : If IsNumeric(txt_preset.Text) Then StopCounts = Convert.ToDouble(txt_preset.Text)
                MdiMain.TSM_Acqu_Erase_PSD1.Enabled = False
        End Select

        Dim out_trg As Integer
        If ChkBox_OutTrg.Checked Then
            ' CInt(True) is −1 in Visual Basic, so Math.Abs turns a checked box into 1. A checked
            ' output trigger adds &H10, and a falling output edge adds &H80.
            out_trg = &H10 * Math.Abs(CInt(ChkBox_OutTrg.Checked)) + _
                      &H80 * Math.Abs(CInt(RB_OutLog2.Checked))
        Else : out_trg = 0
        End If
        If ChkBox_InpTrg1.Checked Then
            ' Subtracting CInt(True), which is −1, adds the bit. For example, the level trigger
            ' with RB_InpLog4 checked, RB_InpLog2 unchecked and output trigger on RB_OutLog2 gives
            ' 3 + 4 + 0 + &H90 = &H97. The constructor decodes this back to the same boxes.
            TrigMode = 3 - &H4 * CInt(RB_InpLog4.Checked) - &H8 * CInt(RB_InpLog2.Checked) + out_trg
        ElseIf ChkBox_InpTrg2.Checked Then
            ' The edge-start trigger sets bit 0 and can add only the start-edge bit 3; bit 2 stays
            ' clear.
            TrigMode = 1 - &H8 * CInt(RB_InpLog2.Checked) + out_trg
        Else
            TrigMode = out_trg
        End If

        ' Slider values are taken only when a multiplexer exists; otherwise the stored shares stay
        ' as they were.
        If MUX_FLG Then
            mux_psd1_active = HSc_Det1.Value
            mux_psd2_active = HSc_Det2.Value
        End If
        ' The main window's time and loss labels get tooltips matching which detectors are active;
        ' when both shares are zero, none are changed.
        If mux_psd1_active > 0 And mux_psd2_active > 0 Then
            MdiMain.lbl_Time1.ToolTipText = "Shows Real-Time of Detector 1 in seconds"
            MdiMain.lbl_Time2.ToolTipText = "Shows Real-Time of Detector 2 in seconds"
            MdiMain.lbl_Losses1.ToolTipText = "Shows Count-Losses of Detector 1"
            MdiMain.lbl_Losses2.ToolTipText = "Shows Count-Losses of Detector 2"
        ElseIf mux_psd1_active > 0 And mux_psd2_active = 0 Then
            MdiMain.lbl_Time1.ToolTipText = "Shows Real-Time of Detector 1 in seconds"
            MdiMain.lbl_Time2.ToolTipText = "Shows Live-Time of Detector 1 in seconds"
            MdiMain.lbl_Losses1.ToolTipText = "Shows Count-Losses of Detector 1"
            MdiMain.lbl_Losses2.ToolTipText = "Shows degree of capacity utilization of ADC with Detector 1"
        ElseIf mux_psd2_active > 0 And mux_psd1_active = 0 Then
            MdiMain.lbl_Time1.ToolTipText = "Shows Real-Time of Detector 2 in seconds"
            MdiMain.lbl_Time2.ToolTipText = "Shows Live-Time of Detector 2 in seconds"
            MdiMain.lbl_Losses1.ToolTipText = "Shows Count-Losses of Detector 2"
            MdiMain.lbl_Losses2.ToolTipText = "Shows degree of capacity utilization of ADC with Detector 2"
        End If

    End Sub

    ''' <summary>
    ''' Keeps the slider pair valid. Under live time (index 1), switching on a second detector is
    ''' undone, and both detectors off is replaced by a value of 5. Assigning Value raises
    ''' ValueChanged again, so the nested run labels the new value before this run continues.
    ''' </summary>
    Private Sub HSc_Det1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HSc_Det1.ValueChanged
        If cmb_stop_cond.SelectedIndex = 1 And (HSc_Det1.Value > 0 And HSc_Det2.Value > 0) Then
            Beep()
            Daq_Set_Msg2()
            HSc_Det1.Value = 0
        End If
        If HSc_Det1.Value = 0 Then
            If HSc_Det2.Value = 0 Then
                Beep()
                Daq_Set_Msg3()
                HSc_Det1.Value = 5 : lbl_muxtime1.Text = CStr(500) & " msec."
            Else
                lbl_muxtime1.Text = "OFF"
            End If
        Else
            ' Same millisecond conversion as in the constructor.
            Dim tmp As Integer = HSc_Det1.Value * 10 * rate_intgr
            If tmp < 1000 Then
                lbl_muxtime1.Text = (tmp).ToString & " msec"
            Else
                lbl_muxtime1.Text = (tmp / 1000).ToString & " sec"
            End If
        End If
        Change_Psd_Time_Cts()
        ' The global share is stored after the corrections, so it holds the value the slider
        ' finally shows.
        mux_psd1_active = HSc_Det1.Value
    End Sub

    ''' <summary>
    ''' Mirrors the detector 1 handler with the roles of the two sliders swapped.
    ''' </summary>
    Private Sub HSc_Det2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HSc_Det2.ValueChanged
        If cmb_stop_cond.SelectedIndex = 1 And (HSc_Det1.Value > 0 And HSc_Det2.Value > 0) Then
            Beep()
            Daq_Set_Msg2()
            HSc_Det2.Value = 0
        End If
        If HSc_Det2.Value = 0 Then
            If HSc_Det1.Value = 0 Then
                Beep()
                Daq_Set_Msg3()
                HSc_Det2.Value = 5 : lbl_muxtime2.Text = CStr(500) & " msec."
            Else
                lbl_muxtime2.Text = "OFF"
            End If
        Else
            Dim tmp As Integer = HSc_Det2.Value * 10 * rate_intgr
            If tmp < 1000 Then
                lbl_muxtime2.Text = (tmp).ToString & " msec"
            Else
                lbl_muxtime2.Text = (tmp / 1000).ToString & " sec"
            End If
        End If
        Change_Psd_Time_Cts()
        mux_psd2_active = HSc_Det2.Value
    End Sub

    ''' <summary>
    ''' The level-sensitive trigger and the edge-start trigger exclude each other, because each
    ''' handler clears the other box. While the level trigger is on, the stop condition is hidden
    ''' and its title is saved in stp_cnd for restoring.
    ''' </summary>
    Private Sub ChkBox_InpTrg1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkBox_InpTrg1.CheckedChanged
        If ChkBox_InpTrg1.Checked Then
            ChkBox_InpTrg2.Checked = False
            txt_preset.Visible = False
            cmb_stop_cond.Enabled = False
            stp_cnd = GpBox_StopCond.Text
            GpBox_StopCond.Text = "Define Input Trigger Logic!"
        Else
            txt_preset.Visible = True
            cmb_stop_cond.Enabled = True
            GpBox_StopCond.Text = stp_cnd
        End If
    End Sub

    Private Sub ChkBox_InpTrg2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkBox_InpTrg2.CheckedChanged
        If ChkBox_InpTrg2.Checked Then
            ChkBox_InpTrg1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the per-detector shares whenever the multiplexer tab is entered.
    ''' </summary>
    Private Sub TabMux_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TabMux.Enter
        Change_Psd_Time_Cts()
    End Sub

    ''' <summary>
    ''' Runs when the form is first shown, after the constructor, so the frame range and file name
    ''' read from the hardware appear in the text boxes. While a series is already active, the OK
    ''' button is disabled.
    ''' </summary>
    Private Sub DAQ_Settings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Multiplexer Settings
        If MUX_FLG = False Then
            ' Without a multiplexer, its tab is removed; otherwise the detectors active at opening
            ' are recorded in det_selector.
            TabCtrlDAQ.Controls.Remove(TabMux)
        Else
            GBox_Det2Bins.Enabled = True
            Dim new_selector As Byte
            If mux_psd1_active > 0 Then new_selector = new_selector Or &H1
            If mux_psd2_active > 0 Then new_selector = new_selector Or &H2
            det_selector = new_selector
        End If

        'Multi Settings
        If MULTI_DAQ Then
            txt_Multi1.Text = first_frame.ToString
            txt_Multi2.Text = last_frame.ToString
            txt_MultiFile.Text = multi_protocol
            Button_Ok.Enabled = False
        Else : Button_Ok.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Stores the current settings before the file dialog opens in mode 3. Afterwards it reads back
    ''' the shown file name, the frame range and StopMode, so the form reflects any values stored
    ''' during the dialog.
    ''' </summary>
    Private Sub Load_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MultiLoad.Click
        Accept_Param()
        fsel_mode = 3 : File_Select.ShowDialog()
        Dim tmp_strg As String = txt_MultiFile.Text
        ' An empty name reverts to the "not specified" marker, so OK skips Check_Multi. Otherwise
        ' the protocol name is taken from MultiFileName, not from the text box.
        If tmp_strg = String.Empty Then
            multi_protocol = "not specified"
            txt_MultiFile.Text = "not specified"
        Else
            If tmp_strg.Length > 42 Then
                txt_MultiFile.Text = tmp_strg
            Else : txt_MultiFile.Text = tmp_strg
            End If
            multi_protocol = MultiFileName
        End If
        txt_Multi1.Text = first_frame.ToString
        txt_Multi2.Text = last_frame.ToString
        cmb_stop_cond.SelectedIndex = StopMode - 1
    End Sub

    ''' <summary>
    ''' Tooltips on this tab and the tabs below are reassigned each time the tab is painted.
    ''' </summary>
    Private Sub TabMux_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles TabMux.Paint
        ToolTip1.SetToolTip(Label3, "Active time periode for 1st detector")
        ToolTip1.SetToolTip(Label4, "Active time periode for 2nd detector")
        ToolTip1.SetToolTip(lbl_muxtime1, "Active time periode for 1st detector")
        ToolTip1.SetToolTip(lbl_muxtime2, "Active time periode for 2nd detector")
        ToolTip1.SetToolTip(HSc_Det1, "Active time periode for 1st detector")
        ToolTip1.SetToolTip(HSc_Det2, "Active time periode for 2nd detector")
        ToolTip1.SetToolTip(lbl_mux_act1, "Integral active time for 1st detector")
        ToolTip1.SetToolTip(lbl_mux_act2, "Integral active time for 2nd detector")
    End Sub

    Private Sub TabDAQ_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles TabDAQ.Paint
        ToolTip1.SetToolTip(cmb_stop_cond, "Select the corresponding Stop-Condition")
        ToolTip1.SetToolTip(txt_preset, "Input value for Stop-Condition (use Tab for validation!)")
        ToolTip1.SetToolTip(ChkBox_InpTrg1, "DAQ active as long as the trigger signal is high (level sensitive)")
        ToolTip1.SetToolTip(ChkBox_InpTrg2, "DAQ is only started with input-trigger; ends with a defined pre-set, resp. Stop-Condition")
        ToolTip1.SetToolTip(ChkBox_OutTrg, "Generates an output-trigger signal at the end of an acquisition")
    End Sub

    Private Sub TabBins_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles TabBins.Paint
        ToolTip1.SetToolTip(GBox_Det1Bins, "Digitizing of Energy Spectrum")
        ToolTip1.SetToolTip(GBox_Det2Bins, "Digitizing of Position Spectrum")
        ToolTip1.SetToolTip(RB_PSD1_1k, "Binning energy into 512 digital channels")
        ToolTip1.SetToolTip(RB_PSD1_2k, "Binning energy into 1024 digital channels")
        ToolTip1.SetToolTip(RB_PSD1_4k, "Binning energy into 2048 digital channels")
        ToolTip1.SetToolTip(RB_PSD1_8k, "Binning energy into 4096 digital channels")
        ToolTip1.SetToolTip(RB_PSD2_1k, "Binning position into 1024 digital channels")
        ToolTip1.SetToolTip(RB_PSD2_2k, "Binning position into 2048 digital channels")
        ToolTip1.SetToolTip(RB_PSD2_4k, "Binning position into 4096 digital channels")
        ToolTip1.SetToolTip(RB_PSD2_8k, "Binning position into 8192 digital channels")
    End Sub

    Private Sub TabTrigger_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles TabTrigger.Paint
        ToolTip1.SetToolTip(RB_InpLog1, "DAQ is started on the falling edge of trigger-input signal")
        ToolTip1.SetToolTip(RB_InpLog2, "DAQ is started on the rising edge of trigger-input signal")
        ToolTip1.SetToolTip(RB_InpLog3, "DAQ is stopped on the falling edge of trigger-input signal")
        ToolTip1.SetToolTip(RB_InpLog4, "DAQ is stopped on the rising edge of trigger-input signal")
        ToolTip1.SetToolTip(RB_OutLog1, "Output-trigger produces a rising edge with the end of a DAQ")
        ToolTip1.SetToolTip(RB_OutLog2, "Output-trigger produces a falling edge with the end of a DAQ")
    End Sub

    Private Sub TabMulti_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles TabMulti.Paint
        ToolTip1.SetToolTip(GroupBox5, "Automated series of pre-programmed DAQs")
        ToolTip1.SetToolTip(Label2, "Protocol-File contains information for each single measurement")
        ToolTip1.SetToolTip(txt_MultiFile, "File-Name of protocol for pre-programmed DAQs")
        ToolTip1.SetToolTip(MultiLoad, "Import Protocol-File for pre-programmed DAQs")
        ToolTip1.SetToolTip(lbl_Multi1, "Number of first acquisition within the protocol")
        ToolTip1.SetToolTip(lbl_Multi2, "Number of last acquisition within the protocol")
        ToolTip1.SetToolTip(txt_Multi1, "First acquisition within the protocol (minimum=1)")
        ToolTip1.SetToolTip(txt_Multi2, "Last acquisition within the protocol (maximum=100)")
    End Sub

    'Only programs 'OK' if all parameters have been checked successfully
    Private Sub Button_Ok_Click(sender As Object, e As EventArgs) Handles Button_Ok.Click
        Accept_Param()
        Dim tmp_det_selector As Byte
        ' OrElse skips Check_Multi, and with it the hardware write, when no protocol is named.
        ' Otherwise the dialog closes only if every check passes.
        If multi_protocol = "not specified" OrElse Check_Multi() Then
            psd_changed = False
            If mux_psd1_active > 0 Then tmp_det_selector = tmp_det_selector Or &H1
            If mux_psd2_active > 0 Then tmp_det_selector = tmp_det_selector Or &H2
            ' psd_changed records whether the set of active detectors differs from the one
            ' captured when the form loaded.
            If tmp_det_selector <> det_selector Then psd_changed = True
            ' daq_saved is cleared on OK and set on Cancel.
            daq_saved = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        daq_saved = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' The form is disposed after cancelling, so it must be created anew before it is shown
        ' again.
        Me.Dispose()
    End Sub

    'Check for correct input values, if a new value is entered for the Stop-condition
    Private Sub Txt_Preset_GotFocus(sender As Object, e As EventArgs) Handles txt_preset.GotFocus
        ' Selecting the whole text lets a new preset be typed over the old one.
        txt_preset.SelectionStart = 0
        txt_preset.SelectionLength = txt_preset.Text.Length
    End Sub

    Private Sub Txt_Preset_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt_preset.KeyPress
        If Asc(e.KeyChar) = 8 Then Exit Sub 'ASCII for backspace
        ' Tab or Enter moves focus to OK, which triggers Validating on the preset box. The key
        ' itself is then suppressed by the digit filter below.
        If Asc(e.KeyChar) = 9 Or Asc(e.KeyChar) = 13 Then 'shift to the OK button
            Button_Ok.Focus()
        End If
        If Asc(e.KeyChar) < Asc("0") _
        Or Asc(e.KeyChar) > Asc("9") Then e.Handled = True
        ' The length check uses the text before this key, so at most 10 characters can be typed.
        If txt_preset.Text.Length > 9 Then e.Handled = True
    End Sub

    Private Sub Txt_Preset_KeyUp1(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txt_preset.KeyUp
        ' Shows a live preview of the typed value with thousands separators.
        If IsNumeric(txt_preset.Text) Then
            lbl_preset.Text = "Pre-Set Value: " & Format(CDbl(txt_preset.Text), " ##,###,###,##0")
        Else : lbl_preset.Text = "Pre-Set Value: " & "not defined"
        End If
    End Sub

    Private Sub Txt_Preset_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_preset.Validating
        ' Non-numeric text is left unchanged here. In the time modes, values below 1 fall back to
        ' StopTime, and values above 42,949,672 are clamped to that limit.
        If IsNumeric(txt_preset.Text) Then
            Dim tmp As Double = CDbl(txt_preset.Text)
            Select Case cmb_stop_cond.SelectedIndex
                Case Is < 2
                    If txt_preset.Text = " " Or tmp < 1.0 Or txt_preset.Text.Length < 1 Then
                        txt_preset.Text = Convert.ToString(StopTime)
                        lbl_preset.Text = "Pre-Set Value: " & Format(StopTime, " ##,###,###,##0")
                    End If
                    If tmp > 42949672 Then
                        txt_preset.Text = Convert.ToString(42949672L)
                        lbl_preset.Text = "Pre-Set Value: " & Format(42949672L, " ##,###,###,##0")
                    End If
                    If tmp - 42949672 > 0 Then
                        txt_preset.Text = Convert.ToString(42949672L)
                        lbl_preset.Text = "Pre-Set Value: " & Format(42949672L, " ##,###,###,##0")
                    End If
                    If tmp < 1.0 Then
                        txt_preset.Text = Convert.ToString(StopTime)
                        lbl_preset.Text = "Pre-Set Value: " & Format(StopTime, " ##,###,###,##0")
                    End If
                    ' The limit also applies to the preset multiplied by repeat_no + 1. For
                    ' example, 30,000,000 with repeat_no 1 makes 60,000,000, which is above the
                    ' limit, so the box is set to 42,949,672 with a beep.
                    If tmp * (repeat_no + 1) > 42949672 Then
                        Beep()
                        txt_preset.Text = Convert.ToString(42949672L)
                        lbl_preset.Text = "Pre-Set Value: " & Format(42949672L, " ##,###,###,##0")
                    End If

                ' Integral counts use the larger limit of 4,294,967,295 and fall back to
                ' StopCounts instead of StopTime.
                Case 2
                    If txt_preset.Text = " " Or tmp < 1.0 Or txt_preset.Text.Length < 1 Then
                        txt_preset.Text = Convert.ToString(StopCounts)
                        lbl_preset.Text = "Pre-Set Value: " & Format(StopCounts, " ##,###,###,##0")
                    End If
                    If tmp > 4294967295 Then
                        txt_preset.Text = Convert.ToString(4294967295L)
                        lbl_preset.Text = "Pre-Set Value: " & Format(4294967295L, " ##,###,###,##0")
                    End If
                    If tmp - 4294967295 > 0 Then
                        txt_preset.Text = Convert.ToString(4294967295L)
                        lbl_preset.Text = "Pre-Set Value: " & Format(4294967295L, " ##,###,###,##0")
                    End If
                    If tmp * (repeat_no + 1) > 4294967295 Then
                        Beep()
                        txt_preset.Text = Convert.ToString(4294967295L)
                        lbl_preset.Text = "Pre-Set Value: " & Format(4294967295L, " ##,###,###,##0")
                    End If
            End Select
        End If
    End Sub

    Private Sub RB_PSD1_1k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD1_1k.CheckedChanged
        ' Each detector 1 bins button writes its size into the shared PSD1_Bins. Check_Multi uses
        ' that value for its memory estimate, and the constructor reads it to preselect a button.
        PSD1_Bins = 1024
    End Sub

    Private Sub RB_PSD1_2k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD1_2k.CheckedChanged
        PSD1_Bins = 2048
    End Sub

    Private Sub RB_PSD1_4k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD1_4k.CheckedChanged
        PSD1_Bins = 4096
    End Sub

    Private Sub RB_PSD1_8k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD1_8k.CheckedChanged
        PSD1_Bins = 8192
    End Sub

    Private Sub RB_PSD2_8k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD2_8k.CheckedChanged
        ' Detector 2 buttons set PSD2_Bins, which Check_Multi counts only when both detectors are
        ' active.
        PSD2_Bins = 8192
    End Sub

    Private Sub RB_PSD2_4k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD2_4k.CheckedChanged
        PSD2_Bins = 4096
    End Sub

    Private Sub RB_PSD2_2k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD2_2k.CheckedChanged
        PSD2_Bins = 2048
    End Sub

    Private Sub RB_PSD2_1k_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_PSD2_1k.CheckedChanged
        PSD2_Bins = 1024
    End Sub

End Class
