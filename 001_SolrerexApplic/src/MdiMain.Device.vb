#Region "Imports"

Imports System.IO
Imports Microsoft.Win32
Imports Jungo.usb_lib

#End Region

Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Defines"

    ''' <summary>
    ''' Hilfsfeld, um Energieschwellen von 1 Discr. zu berechnen.
    ''' </summary>
    ''' <remarks></remarks>
    Dim egy_discr(4) As Integer

    ''' <summary>
    ''' Zeit-Interval zwischen Messages per Read-Register etc.
    ''' </summary>
    ''' <remarks></remarks>
    Dim TIME_OUT As UInt32 = 1000   '[ms]

    ''' <summary>
    ''' Alternate Setting per Default is 1
    ''' </summary>
    ''' <remarks></remarks>
    Dim my_AltSetting As UInt32 = 1
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub


#Region "Subs\Functions"


    ''' <summary>
    ''' Checks if actual Child is already used for Calculations
    ''' </summary>
    ''' <returns>Returns True if Contents-Check OK or False if already used</returns>
    ''' <remarks></remarks>
    Private Function Contents_Check() As Boolean
        Dim dummy_typ As Byte

        ' Tag is converted to Byte and used directly as the child_property index.
        dummy_typ = ActiveMdiChild.Tag
        With child_property(dummy_typ)

            ' And does not short-circuit, so both conditions are always evaluated.
            If dummy_typ > 0 And child_property(0).calc_mode > 0 Then
                Dim res As Integer = MsgBox("Actual Calculations will be lost!" & vbCrLf & _
                    "Start new Calculation without saving Date?" & vbCrLf, _
                    vbQuestion + vbYesNo + vbDefaultButton2, " Save Data")
                If res = vbYes Then                            'Berechnungen löschen und neu starten
                    Calc_Counter = 0
                    ' New Byte(32) gives 33 entries, indices 0..32.
                    Calc_Table = New Byte(32) {}
                    Return True
                Else                                            'Abbrechen der Berechnung
                    Return False
                End If

            ElseIf child_property(dummy_typ).max_y < 2 Then 'Test, ob Kanäle im Fenster
                MsgBox("Invalid content or zero-values!" & vbCrLf, _
                     MsgBoxStyle.Exclamation, " Invalid Data")
                Return False

            ElseIf Calc_Counter > 32 Then
                MsgBox("No more than " & CByte(32).ToString & " calculations are allowed on the same data?!", _
                    vbInformation, " Repetitive Calculations")
                Return False

            End If
            Return True 'Data-Set noch nicht verwendet!
        End With
    End Function

    ''' <summary>
    ''' Detaches USB-Device, Kuppelt USB-Device ab
    ''' </summary>
    ''' <param name="pDev">ID of USB-Device</param>
    ''' <remarks></remarks>
    Private Sub DeviceDetachGuiCb(ByVal pDev As UsbDevice)
        'nur wenn Solrerex ausgekuppelt wurde
        If ((pDev.GetPid = &H1003) And (pDev.GetVid = &H4B4)) Then
            'Timer ausschalten
            Timer_Refresh.Enabled = False
            ' Clearing DEV_FLG and daq_status makes the later DEV_FLG checks skip all hardware
            ' access until the device is attached again.
            DEV_FLG = False
            daq_status = 0
            TSS_lbl_info.BackColor = Color.Red
            TSS_lbl_info.ForeColor = Color.White
            TSS_lbl_USB.Text = " USB detached"
            TSS_lbl_info.Text = "Running without Hardware! "

            TSM_Set_HV.Enabled = False
            TSM_Set_Measurement.Enabled = False
            TSB_Set_Measurement.Enabled = False
            TSM_Set_FWUpdate.Enabled = False
            TSM_Set_HWReset.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Initialisiere Childbasis-Werte, um RawData zu verwalten
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitRawDataWin()
        'Definition RawDataWin
        child_property(1).min_chan = 1
        child_property(1).max_chan = PSD1_Bins
        child_property(1).Dyn_Flg = True
        child_property(1).Zoom_Idx = 17
        ' Arrays run 0..Bins while channels start at 1, so index 0 is not a channel.
        ReDim raw_data(1)(PSD1_Bins)
        ReDim child_property(1).clr_data(PSD1_Bins)
        If MUX_FLG Then
            child_property(2).min_chan = 1
            child_property(2).max_chan = PSD2_Bins
            child_property(2).Dyn_Flg = True
            child_property(2).Zoom_Idx = 17
            ReDim raw_data(2)(PSD2_Bins)
            ReDim child_property(2).clr_data(PSD2_Bins)
        End If
    End Sub

    ''' <summary>
    ''' Erzeuge Child-Fenster für RawData
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateRawDataWin()
        Child_Init(0)             'Anzeigefenster [Windowshandle as Child]
        graphs(0).Visible = False
        If MUX_FLG Then
            'Multiplexer Fliegende Fenster bei Multiplexer Modul
            ReDim Preserve graphs(2)
            child_property(1).title = "Acquired Data: PSD1"
            Child_Init(1)                                        'RawData zur Anzeige auf Bildschirm

            child_property(2).title = "Acquired Data: PSD2"
            Child_Init(2)                                        'RawData zur Anzeige auf Bildschirm

            ' DataType values other than 1 or 2 leave data_typ at the value just set by ReDim.
            If DataType = 1 Then
                child_property(1).data_typ = 1
                child_property(2).data_typ = 2
            ElseIf DataType = 2 Then
                child_property(1).data_typ = 2
                child_property(2).data_typ = 4
            End If
        Else
            ReDim Preserve graphs(1)
            'Single Fliegende-Fenster für PSD1 oder ADC
            child_property(1).title = "Acquired Data: PSD1"
            Child_Init(1)

            If DataType = 1 Then
                child_property(1).data_typ = 1
            ElseIf DataType = 2 Then
                child_property(1).data_typ = 2
            End If
        End If
        TSM_ShowData.Enabled = False
    End Sub

    ''' <summary>
    ''' Neukonfiguration der Child-Fenster bei Verbindung mit USB-Device
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Create_Children()

        If MUX_FLG Then
            ' ReDim without Preserve clears every child_property entry. InitRawDataWin must run
            ' before CreateRawDataWin to refill them. Index 0 is the hidden base window.
            ReDim child_property(2)
        Else
            ReDim child_property(1)
        End If

        InitRawDataWin()

        CreateRawDataWin()

        If MUX_FLG Then Child_ON_OFF()

        If DEV_FLG And Not DAQ_FLG Then RefreshAndPlotData()

    End Sub

    ''' <summary>
    ''' Neuverschalten des USD-Devices per Programm falls aus-und wieder angekoppelt
    ''' </summary>
    ''' <param name="pDev">USB-Device-ID</param>
    ''' <remarks></remarks>
    Private Sub UserDeviceAttach(ByVal pDev As UsbDevice)
        'Delegate
        Dim del As D_ATTACH_GUI_CALLBACK = New D_ATTACH_GUI_CALLBACK _
            (AddressOf DeviceAttachGuiCb)
        'Call on the GUI thread
        Invoke(del, New Object() {pDev})
    End Sub

    ''' <summary>
    ''' Connects USB-Device, Gerät mit richtiger Vendor-ID anschließen, config device for daq
    ''' </summary>
    ''' <param name="pDev">ID of USB-Device to connect</param>
    ''' <remarks></remarks>
    Private Sub DeviceAttachGuiCb(ByVal pDev As UsbDevice)

        Dim dev_pid As UShort = pDev.GetPid() 'get Product-ID
        Dim dev_vid As UShort = pDev.GetVid() 'get Vendor-ID

        Dim my_Method As UInt32 = 0, my_AltNo As UInt32 = 1
        ' The alternate setting is changed before the VID/PID test, so it is applied to every
        ' attached device, not only the detector.
        Dim rc As UInt32 = pDev.ChangeAlternateSetting(my_Method, my_AltNo)

        'tested the combination of the VID and the PID
        If ((dev_vid = &H4B4) And (dev_pid = &H1003)) Then
            'show the DeviceDescription
            TSS_lbl_info.Text = pDev.DeviceDescription()
            'check the change of the alternate setting
            If (Convert.ToInt64(rc) <> 0) Then
                MsgBox($"Failed to change the device's setting to the one chosen: {rc.ToString()}")
                DEV_FLG = False
            Else
                'mark Detector device found
                DEV_FLG = True

                myUsbDev = pDev

                'extract pipe handles from device
                CtrlPipe = myUsbDev.GetpPipesList().Item(0)
                DataPipe = myUsbDev.GetpPipesList().Item(1)

                dwPipeNum = CType(myUsbDev.GetpPipesList().Item(1), UsbPipe).GetPipeNum

                'Schalter reaktivieren, geht erst wenn eine Verbindung besteht.
                MenuStrip.Enabled() = True
                ToolStrip.Enabled() = True

                TSM_Set_HV.Enabled = True
                TSM_Set_Measurement.Enabled = True
                TSB_Set_Measurement.Enabled = True
                TSM_Set_FWUpdate.Enabled = True
                TSM_Set_HWReset.Enabled = True

                TSS_lbl_USB.Text = " USB attached"

                TSS_lbl_info.BackColor = SystemColors.Control
                TSS_lbl_info.ForeColor = SystemColors.ControlText
                TSS_lbl_info.Text = "Correct Device with Vendor-ID: 0x" + Hex(dev_vid).PadLeft(4, "0"c) + _
                    "; Product-ID: 0x" + Hex(dev_pid).PadLeft(4, "0"c)
                ' This blocks the GUI thread for 500 ms before the first status read.
                Threading.Thread.Sleep(500)

                'FW/SW Status auslesen!
                Get_SMEM_Status()

                'Check if Hardware-Log content!
                Dim dummy_string1 As String
                Const Get_Serial As String = "C00343BC02FD10"
                dummy_string1 = USB_Ctrl_Trans(Get_Serial, String.Empty)

                ' Hardware parameters are reloaded and the windows rebuilt only when the device
                ' returns a 32-character serial that differs from the stored one. Reattaching the
                ' same detector keeps the current windows.
                If (dummy_string1 <> USBMsg_NoHW) And _
                    (dummy_string1.Length = 32) Then
                    If Serial_No <> dummy_string1 Then
                        Get_HW_Parameter()

                        If AppRunning_FLG Then
                            ReConfig_App()
                        End If

                        ' Serial_No is stored only after ReConfig_App has run, so if
                        ' reconfiguration throws, the same serial triggers it again on the next
                        ' attach.
                        Serial_No = dummy_string1
                    End If
                End If
            End If

            ' Refreshing restarts only when the status read reported no SMEM error.
            If DEV_FLG And AppRunning_FLG Then
                'neue Daten-Messung eingeleitet vom User
                Timer_Refresh.Enabled = Not SMEM_ERR
            End If

        End If

    End Sub

 
    Private Sub ReConfig_App()
        Dim i As Byte
        Dim j As Integer

        Cursor = Cursors.WaitCursor

        Get_DAQ_Settings()

        'alte Child-Window MDI-Anzeigen wegräumen
        For i = 0 To UBound(child_property)
            With child_property(i)
                If child_property(i).Dyn_Flg Then
                    graphs(i).Close()
                End If
            End With
        Next

        Init_RateHVDisp()

        Create_Children()

        TileHorizontal()

        'zum aktiven Fenster hinschalten
        graphs(UBound(graphs)).Focus()

        ' Spectra are read back only when bit 0 of daq_status is clear and the system is not
        ' suspended (Pwr_Mode is set by PowerModeChanged).
        If (daq_status And &H1) = 0 Then
            'FW läuft nicht im DAQ-Mode
            For j = 1 To UBound(graphs)
                If Pwr_Mode = 0 And DEV_FLG Then
                    'Parameter neu lesen und an Anzeigenfenster wieder ausgegeben
                    If mux_psd1_active > 0 Then Transfer_PSD1(raw_data(1)) 'New DAQ Parameter
                    If mux_psd2_active > 0 Then Transfer_PSD2(raw_data(2)) 'New DAQ Parameter
                End If
            Next
        End If

        TSS_lbl_info.BackColor = SystemColors.Control
        TSS_lbl_info.ForeColor = SystemColors.ControlText

        ShowStatus()

        If mux_psd1_active > 0 And mux_psd2_active > 0 Then
            lbl_Time1.ToolTipText = "Shows Real-Time of Detector 1 in seconds"
            lbl_Time2.ToolTipText = "Shows Real-Time of Detector 2 in seconds"
            lbl_Losses1.ToolTipText = "Shows Count-Losses of Detector 1"
            lbl_Losses2.ToolTipText = "Shows Count-Losses of Detector 2"

        ElseIf mux_psd1_active > 0 And mux_psd2_active = 0 Then
            lbl_Time1.ToolTipText = "Shows Real-Time of Detector 1 in seconds"
            lbl_Time2.ToolTipText = "Shows Live-Time of Detector 1 in seconds"
            lbl_Losses1.ToolTipText = "Shows Count-Losses of Detector 1"
            lbl_Losses2.ToolTipText = "Shows degree of capacity utilization of ADC with Detector 1"

        ElseIf mux_psd2_active > 0 And mux_psd1_active = 0 Then
            lbl_Time1.ToolTipText = "Shows Real-Time of Detector 2 in seconds"
            lbl_Time2.ToolTipText = "Shows Live-Time of Detector 2 in seconds"
            lbl_Losses1.ToolTipText = "Shows Count-Losses of Detector 2"
            lbl_Losses2.ToolTipText = "Shows degree of capacity utilization of ADC with Detector 2"

        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Detaches USB-Device per Program
    ''' </summary>
    ''' <param name="pDev">ID of USB-Device to detach from system</param>
    ''' <remarks></remarks>
    Private Sub UserDeviceDetach(ByVal pDev As UsbDevice)

        'Delegate the method signature
        Dim del As D_DETACH_GUI_CALLBACK = New D_DETACH_GUI_CALLBACK _
            (AddressOf DeviceDetachGuiCb)
        'Call on the GUI thread
        Invoke(del, New Object() {pDev})

    End Sub

    ''' <summary>
    ''' Firmware-Datei (Hex-Format) einlesen und an das USB-Device übertragen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Do_FW_Update()
        Dim sr As New StreamReader(OpenFileDialog.FileName)
        Dim msg As String
        Dim line As String = ""
        Dim fw_data As String = ""
        Dim block As String, answer As String, checksum_hex As String, count_hex As String
        Dim hex_bytes(131072) As String
        Dim blocks As Integer, cnt As Integer, i As Integer, j As Integer
        Dim checksum As Long
        Dim byte_cnt As Integer

        Try
            line = sr.ReadLine()
            Dim rec_len As Byte
            Dim cmd As String
            Dim rev_dev As Integer, rev_new As Integer

            'Datenbytes aller Daten-Records einlesen und Prüfsumme bilden
            Do While line IsNot Nothing
                cnt += 1
                ' Reading stops after 8192 lines; any later records are ignored.
                If cnt > 8192 Then Exit Do
                ' Only Intel HEX data records (type "00") are collected; address and end-of-file
                ' records are skipped. Mid is 1-based, so the length is at 2-3, the type at 8-9
                ' and the data from 10.
                If Mid(line, 8, 2) = "00" Then
                    rec_len = Convert.ToByte(Mid(line, 2, 2), 16)
                    If rec_len > 0 Then
                        For i = 0 To rec_len - 1
                            byte_cnt += 1
                            ' hex_bytes is filled from index 1 and index 0 stays unused. After the
                            ' loop, byte_cnt is the number of data bytes, at most 131072.
                            hex_bytes(byte_cnt) = Mid(line, 10 + i * 2, 2)
                            checksum += Convert.ToByte(hex_bytes(byte_cnt), 16)
                        Next
                    End If
                End If
                line = sr.ReadLine()
            Loop
            sr.Close()

            'FW-Revision der Datei
            rev_new = Convert.ToByte(Mid(hex_bytes(byte_cnt), 2, 1), 16) * 256 + Convert.ToByte(Mid(hex_bytes(byte_cnt - 1), 1, 2), 16)

            'FW-Revision des Gerätes
            answer = USB_Ctrl_Trans("C00331CE01FE02", String.Empty)
            ' The type and revision checks only run when the device answers with exactly 4 hex
            ' characters. Any other answer lets the update go ahead unchecked.
            If answer <> String.Empty And answer <> USBMsg_NoHW And answer.Length = 4 Then
                If Convert.ToByte(Mid(answer, 1, 1), 16) <> Convert.ToByte(Mid(hex_bytes(byte_cnt), 1, 1), 16) Then
                    msg = "Different Firmware types!" & vbCrLf
                    msg &= "Download only possible with" & vbCrLf
                    msg &= "Hardware Configuration Program." & vbCrLf
                    MsgBox(msg, MsgBoxStyle.Exclamation, " Firmware Update Mismatch")
                    Return
                End If
                ' Characters 2-4 of the answer hold the device revision in the same 12-bit layout
                ' as rev_new, so the two values compare directly.
                rev_dev = Convert.ToInt16(Mid(answer, 2, 3), 16)
                If rev_new < rev_dev Then
                    msg = "Loaded Firmware Out-of-Date!" & vbCrLf
                    msg = msg & "New FW-Revision: " & Convert.ToByte(Mid(hex_bytes(byte_cnt), 2, 1), 16) & "." & Convert.ToByte(Mid(hex_bytes(byte_cnt - 1), 1, 2), 16) & vbCrLf
                    msg = msg & "FW-Revision in use: " & Convert.ToByte(Mid(answer, 2, 1), 16) & "." & Convert.ToByte(Mid(answer, 3, 2), 16) & vbCrLf
                    MsgBox(msg, MsgBoxStyle.Exclamation, " Firmware Update Mismatch")
                    Return
                End If
            End If

            ' The high-voltage state is checked before the device is flashed.
            If HVM_FLG Then Check_HV_ON()

            Threading.Thread.Sleep(200)
            TSS_lbl_info.Text = "Processing Firmware-Update..."
            My.Forms.DLGFirmware.Show()
            Delay(200)

            'Kopf: Anzahl Blöcke, Prüfsumme, Anzahl Bytes
            blocks = CInt((byte_cnt + 7) \ 64 + (byte_cnt + 7) / Fix(byte_cnt + 7))
            Dim blocks_hex As String = Hex(blocks).PadLeft(4, "0"c)
            checksum_hex = Hex(checksum).PadLeft(4, "0"c)
            count_hex = Hex(byte_cnt - 1).PadLeft(8, "0"c)
            ' The header is 16 hex characters (8 bytes): block count, the low 16 bits of the
            ' checksum and the byte count. Only the last 4 or 8 characters are kept. Example:
            ' checksum &H1A2B3 is sent as "A2B3".
            block = Mid(blocks_hex, blocks_hex.Length - 3, 4) & Mid(checksum_hex, checksum_hex.Length - 3, 4) & Mid(count_hex, count_hex.Length - 7, 8)

            'erster Block: Kopf und 56 Datenbytes
            fw_data = ""
            ' The 8 header bytes plus these 56 data bytes make the first transfer the same 64
            ' bytes as each middle block.
            For i = 1 To 56
                fw_data &= hex_bytes(i)
            Next
            fw_data = block & fw_data
            cmd = "4004B04F01FE40"
            If USB_Ctrl_Trans(cmd, fw_data) = USBMsg_Ok Then
                blocks -= 1
                ' After the first-block loop i is 57, so cnt = 56 and the next block starts at
                ' hex_bytes(57).
                cnt = i - 1
                ' blocks already excludes the first block. The loop sends blocks - 2 full blocks
                ' and leaves the rest for the final transfer.
                If blocks > 1 Then
                    For i = 1 To blocks - 1
                        block = ""
                        For j = 1 To 64
                            block &= hex_bytes(cnt + j)
                        Next
                        answer = USB_Ctrl_Trans(cmd, block)
                        cnt += 64
                        My.Forms.DLGFirmware.ProgressBar1.Value = CInt(i / (blocks - 1) * 100)
                    Next
                End If

                'letzter Block mit restlichen Bytes
                block = ""
                ' The final block starts at cnt + 1 and
                ' runs through byte_cnt.
                For i = cnt + 1 To byte_cnt
                    block &= hex_bytes(i)
                Next
                ' The last two command characters carry the byte count of this block as two hex
                ' digits.
                cmd = "4004B04F01FE" & Hex(block.Length / 2).PadLeft(2, "0"c)
                Dim result As String = USB_Ctrl_Trans(cmd, block)
                Delay(500)
                My.Forms.DLGFirmware.Close()
                If result = USBMsg_Ok Then
                    TSS_lbl_info.Text = "Firmware-Update successfully finished"
                    Delay(200)
                    ' The menus stay disabled after a successful update until the next attach
                    ' callback enables them again.
                    MenuStrip.Enabled = False
                    ToolStrip.Enabled = False
                Else
                    TSS_lbl_info.Text = "Could not finish Firmware-Update!"
                End If
            Else
                My.Forms.DLGFirmware.Close()
                TSS_lbl_info.Text = "Could not finish Firmware-Update!"
            End If

        Catch ex As Exception
            sr.Close()
            My.Forms.DLGFirmware.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, " FW-Update Error")
        End Try
    End Sub

    ''' <summary>
    ''' Prüft, ob das USB-Device das eigene Gerät ist, und richtet die Pipes ein
    ''' </summary>
    ''' <param name="pUsbDev">USB-Device</param>
    ''' <returns>True, wenn Vendor-ID und Product-ID passen</returns>
    ''' <remarks></remarks>
    Private Function My_Device(ByRef pUsbDev As UsbDevice) As Boolean
        Dim dev_pid As UShort = pUsbDev.GetPid()
        Dim dev_vid As UShort = pUsbDev.GetVid()
        Dim my_Method As UInt32 = 0, my_AltNo As UInt32 = 1

        If (dev_vid = &H4B4) And (dev_pid = &H1003) Then
            Dim rc As UInt32 = pUsbDev.ChangeAlternateSetting(my_Method, my_AltNo)
            ' Unlike DeviceAttachGuiCb, a failed setting change is only reported here. The pipes
            ' are still taken and True is returned.
            If Convert.ToInt64(rc) <> 0 Then
                MsgBox($"Failed to change the device's setting to the one chosen: {rc.ToString()}")
            End If

            'extract pipe handles from device
            CtrlPipe = pUsbDev.GetpPipesList().Item(0)
            DataPipe = pUsbDev.GetpPipesList().Item(1)
            dwPipeNum = CType(pUsbDev.GetpPipesList().Item(1), UsbPipe).GetPipeNum

            TSS_lbl_info.Text = "Correct Device with Vendor-ID: 0x" + Hex(dev_vid).PadLeft(4, "0"c) + _
                "; Product-ID: 0x" + Hex(dev_pid).PadLeft(4, "0"c)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Merkt sich den Power-Mode des Systems (Suspend/Resume)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PowerModeChanged(ByVal sender As Object, ByVal e As PowerModeChangedEventArgs)
        ' Other power modes, such as StatusChange, leave Pwr_Mode unchanged.
        Select Case e.Mode
            Case PowerModes.Resume
                Pwr_Mode = 0
            Case PowerModes.Suspend
                Pwr_Mode = 1
        End Select
    End Sub

    ''' <summary>
    ''' Ordnet alle Child-Fenster nach der gewählten Anordnung an
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ArrangeAll()
        ' If several layouts are checked, each is applied in this order and the last one wins.
        If TSM_WinAutoArrange.Checked Then
            If TSM_WinVertical.Checked Then TSB_TileVert.PerformClick()
            If TSM_WinHorizontal.Checked Then TSB_TileHor.PerformClick()
            If TSM_WinCascade.Checked Then TSB_Cascade.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Entfernt die Haken aller nicht gewählten Fit-Typen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Uncheck_Items()
        ' The item for the current Type_of_Fit keeps its check. A value with no matching item
        ' clears every check.
        If Type_of_Fit <> 1 Then TSM_FitLinearLine.Checked = False
        If Type_of_Fit <> 3 Then TSM_FitErrorPeak.Checked = False
        If Type_of_Fit <> 6 Then TSM_FitGaussLorentz.Checked = False
        If Type_of_Fit <> 5 Then TSM_FitGaussianPeak.Checked = False
        If Type_of_Fit <> 8 Then TSM_FitLaplacePeak.Checked = False
        If Type_of_Fit <> 9 Then TSM_FitLogisticPeak.Checked = False
        If Type_of_Fit <> 10 Then TSM_FitLorentzianPeak.Checked = False
        If Type_of_Fit <> 12 Then TSM_FitPearsonVIIPeak.Checked = False
        If Type_of_Fit <> 13 Then TSM_FitStudentPeak.Checked = False
        If Type_of_Fit <> 15 Then TSM_FitExtremeLeft.Checked = False
        If Type_of_Fit <> 16 Then TSM_FitExtremeRight.Checked = False
        If Type_of_Fit <> 17 Then TSM_FitLogNormalLeft.Checked = False
        If Type_of_Fit <> 18 Then TSM_FitLogNormRight.Checked = False
    End Sub


#End Region

End Class
