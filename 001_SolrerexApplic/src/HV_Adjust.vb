Public Class HV_Adjust
    ''' <summary>
    ''' Holds the reading of whichever detector was read last; switching tabs re-reads it, so it is
    ''' shared by both detectors.
    ''' </summary>
    Private hv_act As Int32 ' High Voltage actual
    Private hv_set As Int32 ' High Voltage set

    ''' <summary>
    ''' Set before each Adj_HighVoltage call so that both commands address the same detector as its
    ''' idx argument.
    ''' </summary>
    Private GET_HV_ACT As String = String.Empty
    Private SET_NEW_HV As String = String.Empty

    ''' <summary>
    ''' Also moves the scroll bar, whose ValueChanged handler copies the reading into hv_set, so Set
    ''' does nothing until the slider is moved.
    ''' </summary>
    Private Sub Show_HV_Act(ByVal idx As Byte) ' Print the actual set High Voltage to the Progress Bar and the Scroll Bar
        Try
            ' request command to get the active high-voltage value 
            If idx = 1 Then GET_HV_ACT = "C003718E01FE02" ' detector #1
            If idx = 2 Then GET_HV_ACT = "C003718E02FD02" ' detector #2

            Dim value As String = Basic_Routines.USB_Ctrl_Trans(GET_HV_ACT, String.Empty)

            ' Any reply that is not exactly four hex digits leaves the display unchanged.
            If value.Length = 4 Then

                ' The controller reports the voltage inverted. For example, "FFFF" gives 0 V, and
                ' "FC17" (64535) gives (65535 - 64535) * max_pwm = 1000 * max_pwm.
                hv_act = CInt(((UInt16.MaxValue - CInt("&h" & value)) * max_pwm))
                ' Clamped so the progress bar and scroll bar, whose maximum is max_hv, accept the
                ' value.
                If hv_act > max_hv Then hv_act = max_hv

                ' The label turns red above 90 % of max_hv.
                If hv_act > (max_hv * 0.9) Then
                    If idx = 1 Then lbl_act_hv1.ForeColor = Color.Red
                    If idx = 2 Then lbl_act_hv2.ForeColor = Color.Red
                Else
                    If idx = 1 Then lbl_act_hv1.ForeColor = Color.Black
                    If idx = 2 Then lbl_act_hv2.ForeColor = Color.Black
                End If

                If idx = 1 Then
                    lbl_act_hv1.Text = "Actual High-Voltage at: " & hv_act & " Volt"
                    ProgBar_HV1.Value = hv_act
                    HSC_hvs1.Value = hv_act
                    lbl_hvs1.Text = hv_act.ToString & " Volt"
                ElseIf idx = 2 Then
                    lbl_act_hv2.Text = "Actual High-Voltage at: " & hv_act & " Volt"
                    ProgBar_HV2.Value = hv_act
                    HSC_hvs2.Value = hv_act
                    lbl_hvs2.Text = hv_act.ToString & " Volt"
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, " Exceptional Error in 'GET_HV_ACT'")
        End Try
    End Sub

    Private Sub Adj_HighVoltage(ByVal idx As Byte)
        Dim temp_string As String = String.Empty ' Temporary variable
        Dim dptr As Int32

        Try

            ' Kept disabled while polling so that no second command starts.
            Button_Set.Enabled = False
            Button_Off.Enabled = False
            Button_Close.Enabled = False

            Me.Cursor = Cursors.WaitCursor

            ' This is the inverse of the readback scaling: 0 V becomes "FFFF". CInt rounds the
            ' quotient to a whole number.
            temp_string = Hex(CInt(UInt16.MaxValue - (hv_set / max_pwm))).PadLeft(4, "0"c)

            If UCase(USB_Ctrl_Trans(SET_NEW_HV, temp_string)) = "OK" Then ' write to USB so set high voltage

                ' Needs an exact match. Polls every 100 ms and gives up after 101 passes, which is
                ' roughly 10 s plus transfer time.
                While hv_set <> hv_act

                    Delay(100)

                    temp_string = USB_Ctrl_Trans(GET_HV_ACT, String.Empty)

                    If temp_string <> USBMsg_NoHW And temp_string.Length = 4 Then ' in case no response from USB close the form
                        hv_act = CInt(((UInt16.MaxValue - CInt("&h" & temp_string)) * max_pwm))
                        If hv_act > max_hv Then hv_act = max_hv
                    Else
                        Me.Dispose()
                        Exit Sub
                    End If

                    If hv_act > (max_hv * 0.9) Then
                        If idx = 1 Then lbl_act_hv1.ForeColor = Color.Red
                        If idx = 2 Then lbl_act_hv2.ForeColor = Color.Red
                    Else
                        If idx = 1 Then lbl_act_hv1.ForeColor = Color.Black
                        If idx = 2 Then lbl_act_hv2.ForeColor = Color.Black
                    End If

                    If idx = 1 Then lbl_act_hv1.Text = "Actual High-Voltage at: " & hv_act & " Volt"
                    ' Forces a repaint, because this loop keeps the UI thread busy.
                    If idx = 1 Then lbl_act_hv1.Refresh()
                    If idx = 2 Then lbl_act_hv2.Text = "Actual High-Voltage at: " & hv_act & " Volt"
                    If idx = 2 Then lbl_act_hv2.Refresh()

                    If idx = 1 Then ProgBar_HV1.Value = hv_act
                    If idx = 2 Then ProgBar_HV2.Value = hv_act

                    dptr += 1
                    If dptr > 100 Then Exit While ' break if more then 100 loops appear

                End While

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, " Exceptional Error in 'HV-Adjust'")
        Finally
            If Not Me.IsDisposed Then
                Button_Off.Enabled = True
                Button_Close.Enabled = True
                Button_Set.Enabled = True

                Me.Cursor = Cursors.Default
            End If
        End Try
    End Sub

    Private Sub High_Volt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.ToolTipText = "High-Voltage setting for detector 1"

        If MUX_FLG Then
            ' A scroll bar only reaches Maximum - LargeChange + 1. The designer value 5009 with
            ' the default LargeChange of 10 reaches 5000.
            HSC_hvs1.Maximum = max_hv + HSC_hvs1.LargeChange - HSC_hvs1.SmallChange ' Set the maximum value of the scroll bar to "max_hv"

            HSC_hvs2.Maximum = max_hv + HSC_hvs2.LargeChange - HSC_hvs2.SmallChange ' Set the maximum value of the scroll bar to "max_hv"

            ProgBar_HV1.Maximum = max_hv ' Maximum value of the progress bar defines the scale in "Volt"

            ProgBar_HV2.Maximum = max_hv ' Maximum value of the progress bar defines the scale in "Volt"

            TabPage1.ToolTipText = "High-Voltage setting for detector 1"
            TabPage2.ToolTipText = "High-Voltage setting for detector 2"

            ' Detector 1 is read last, so its tab ends up selected when both are active.
            If mux_psd2_active > 0 Then
                Show_HV_Act(2) ' Print the actual High Voltage to the Progress Bar and the Scroll Bar

                TabCtrl_HV.SelectedTab = TabPage2
            End If

            If mux_psd1_active > 0 Then
                Show_HV_Act(1) ' Print the actual High Voltage to the Progress Bar and the Scroll Bar

                TabCtrl_HV.SelectedTab = TabPage1
            End If
        Else
            ' With one detector, only tab index 0 can be selected.
            TabCtrl_HV.Controls.Remove(TabPage2)

            ProgBar_HV1.Maximum = max_hv ' Maximum value of the progress bar defines the scale in "Volt"

            HSC_hvs1.Maximum = max_hv + HSC_hvs1.LargeChange - HSC_hvs1.SmallChange ' Set the maximum value of the scroll bar to "max_hv"

            Show_HV_Act(1) ' Print the actual High Voltage to the Progress Bar and the Scroll Bar
        End If
    End Sub

    Private Sub cmd_old_HV1_Click(sender As Object, e As EventArgs) Handles cmd_old_HV1.Click
        Dim value As String = String.Empty
        Dim v As Int32
        Dim wr_str As String = "C003738C01FE02" ' request command to get last stored high-voltage value from EEPROM 
        value = USB_Ctrl_Trans(wr_str, String.Empty)

        If value <> USBMsg_NoHW And value.Length = 4 Then

            ' The stored value is plain volts in hex, not inverted. For example, "1388" is 5000 V.
            v = CInt("&H" & value)

            ' Zero is ignored, so a restore never switches the detector off.
            If v > 0 And v < (max_hv * 10) Then HSC_hvs1.Value = v
        End If
    End Sub

    Private Sub cmd_old_HV2_Click(sender As Object, e As EventArgs) Handles cmd_old_HV2.Click
        Dim value As String = String.Empty
        Dim v As Int32
        Dim wr_str As String = "C003738C02FD02" ' request command to get last stored high-voltage value from EEPROM 
        value = USB_Ctrl_Trans(wr_str, String.Empty)

        If value <> USBMsg_NoHW And value.Length = 4 Then

            v = CInt("&H" & value)

            If v > 0 And v < (max_hv * 10) Then HSC_hvs2.Value = v
        End If
    End Sub

    Private Sub HSC_hvs1_ValueChanged(sender As Object, e As EventArgs) Handles HSC_hvs1.ValueChanged
        hv_set = HSC_hvs1.Value
        lbl_hvs1.Text = hv_set.ToString & " Volt"
    End Sub

    Private Sub HSC_hvs2_ValueChanged(sender As Object, e As EventArgs) Handles HSC_hvs2.ValueChanged
        hv_set = HSC_hvs2.Value
        lbl_hvs2.Text = hv_set.ToString & " Volt"
    End Sub

    Private Sub TabCtrl_HV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabCtrl_HV.SelectedIndexChanged
        ' switch detector

        Dim detector As Byte = CByte(TabCtrl_HV.SelectedIndex + 1)
        Show_HV_Act(detector) ' Print the actual set High Voltage to the Progress Bar and the Scroll Bar

    End Sub

    Private Sub Button_Set_Click(sender As Object, e As EventArgs) Handles Button_Set.Click
        Dim setHv As String = String.Empty

        Dim get_hv As String = String.Empty

        ' Paused while this dialog talks to the controller. It is re-enabled at the end even when
        ' no adjustment ran.
        MdiMain.Timer_Refresh.Enabled = False

        If TabCtrl_HV.SelectedIndex = 0 Then ' detector 1

            cmd_old_HV1.Enabled = False

            GET_HV_ACT = "C003718E01FE02" ' request command get high-voltage
            SET_NEW_HV = "4004708F01FE02" ' request command set new high-voltage
            get_hv = "4004718E01FE02"
            hv_set = HSC_hvs1.Value


            If hv_act <> hv_set Then Call Adj_HighVoltage(1)

            cmd_old_HV1.Enabled = True

        ElseIf TabCtrl_HV.SelectedIndex = 1 Then ' detector 2

            cmd_old_HV2.Enabled = False

            GET_HV_ACT = "C003718E02FD02" ' request command get high-voltage
            SET_NEW_HV = "4004708F02FD02" ' request command set new high-voltage
            get_hv = "4004718E02FD02"
            hv_set = HSC_hvs2.Value


            If hv_act <> hv_set Then Call Adj_HighVoltage(2)

            cmd_old_HV2.Enabled = True

        End If

        MdiMain.Timer_Refresh.Enabled = True

        ' Zero is never stored, so after Off the stored value is still the last non-zero setting.
        If hv_set > 0 Then
            ' For example, 1200 V becomes "04B0".
            setHv = Hex(hv_set).PadLeft(4, "0"c) ' make 4-digit hex

            ' store last high-voltage in EEPROM for cold start
            USB_Ctrl_Trans(get_hv, setHv)
        End If
    End Sub

    Private Sub Button_Off_Click(sender As Object, e As EventArgs) Handles Button_Off.Click
        MdiMain.Timer_Refresh.Enabled = False

        If TabCtrl_HV.SelectedIndex = 0 Then ' detector 1

            cmd_old_HV1.Enabled = False

            GET_HV_ACT = "C003718E01FE02" ' request command get high-voltage
            SET_NEW_HV = "4004708F01FE02" ' request command set new high-voltage
            ' Writes "FFFF" through Adj_HighVoltage.
            hv_set = 0
            If hv_act <> hv_set Then Call Adj_HighVoltage(1)

            ' This fires ValueChanged, which writes "0 Volt". The next line must follow to show
            ' "OFF".
            HSC_hvs1.Value = 0
            lbl_hvs1.Text = "OFF"

            cmd_old_HV1.Enabled = True

        ElseIf TabCtrl_HV.SelectedIndex = 1 Then ' detector 2

            cmd_old_HV2.Enabled = False

            GET_HV_ACT = "C003718E02FD02" ' request command get high-voltage
            SET_NEW_HV = "4004708F02FD02" ' request command set new high-voltage
            hv_set = 0
            If hv_act <> hv_set Then Call Adj_HighVoltage(2)

            HSC_hvs2.Value = 0
            lbl_hvs2.Text = "OFF"

            cmd_old_HV2.Enabled = True

        End If
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub
End Class
