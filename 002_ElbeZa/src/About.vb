Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim rets As String
        Dim cmd As String
        Dim HW_id, FW_id As Byte
        Dim fw_vers As Byte
        Dim fw_source As String

        ' Retrieve Program Info from VS
        lbl_title.Text = My.Application.Info.Title
        lbl_SW_revision.Text = "SW-Release: " & My.Application.Info.Version.ToString
        lbl_copyright.Text = "Copyright ©: " & My.Application.Info.Copyright


        ' Get FW-Release
        cmd = "C00331CE01FE02"
        rets = General.USB_Ctrl_Trans(cmd, String.Empty)
        ' The 4-character reply is read as hex digits: the first is the hardware id, the second
        ' the firmware id, and the last two the firmware version. For example, "4A0C" gives
        ' hardware 4, firmware 10 and version 12, shown as "FW-Release: 10.12 (FRAM)".
        If rets <> General.USBMsg_NoHW And Len(rets) = 4 Then
            HW_id = Convert.ToByte(Mid(rets, 1, 1), 16)
            FW_id = Convert.ToByte(Mid(rets, 2, 1), 16)
            fw_vers = Convert.ToByte(Mid(rets, 3, 2), 16)

            ' A hardware id above 6 matches no case, so lbl_purpose keeps the text it already had.
            Select Case HW_id
                Case 0
                    lbl_purpose.Text = "For DAQ-Calibration only"
                Case 1
                    lbl_purpose.Text = "For Position Sensitive Detectors"
                Case 2
                    lbl_purpose.Text = "For Digitizing Units (e.g TDCs)"
                Case 3
                    lbl_purpose.Text = "For Mixed Mode with TDCs or ADCs"
                Case 4
                    lbl_purpose.Text = "For Delay-Line Detectors"
                Case 5
                    lbl_purpose.Text = "For Diffractometer Operation"
                Case 6
                    lbl_purpose.Text = "For INEL Curved PSDs"
            End Select

            ' Firmware id 0 is reported as EEPROM; any nonzero id is reported as FRAM.
            If FW_id < 1 Then
                fw_source = "(EEPROM)"
            Else
                fw_source = "(FRAM)"
            End If
            lbl_FW_revision.Text = "FW-Release: " & FW_id.ToString & "." & fw_vers.ToString & " " & fw_source

        Else
            lbl_purpose.Text = "Demo Operation"
            lbl_FW_revision.Text = "FW-Release: None"
        End If

        ' Get Serial-No.
        cmd = "C00343BC02FD10"
        rets = General.USB_Ctrl_Trans(cmd, String.Empty)
        ' Only characters 17 to 32 of the 32-character reply are shown, as four groups of four
        ' joined by hyphens; the first 16 characters are not displayed.
        If rets <> General.USBMsg_NoHW And Len(rets) = 32 Then
            lbl_serno.Text = "Serial-No.: " & Mid(rets, 17, 4)

            lbl_serno.Text = lbl_serno.Text & "-" & Mid(rets, 21, 4)

            lbl_serno.Text = lbl_serno.Text & "-" & Mid(rets, 25, 4)

            lbl_serno.Text = lbl_serno.Text & "-" & Mid(rets, 29, 4)

        Else
            lbl_serno.Text = "Serial-No.: not found"
        End If

    End Sub

    Private Sub lbl_type_Click(sender As Object, e As EventArgs) Handles lbl_type.Click

    End Sub
End Class
