Imports System.Math
Imports System.IO
Imports System.Threading
Imports Jungo.usb_lib
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Partial Public Class MdiMain
    Inherits Form

#Region " I2C-Master: Get Status "

    ''' <summary>
    ''' Reads the firmware string and sets DEV_FLG, status-bar texts and menu visibility from the
    ''' hardware type.
    ''' </summary>
    Private Sub Get_FW_String()
        Dim i2c_status_byte As Byte
        Dim init_state As Byte
        Dim burn_cnt As Byte
        Dim USB_Buf As String
        Dim ret_str As String
        Dim fw_str As String = Nothing
        Dim mem_str As String

        Try
            'Request response to I2C-Master Flash_Burn status
            ret_str = "C00331CE01FE02"
            USB_Buf = USB_Ctrl_Trans(ret_str, String.Empty)
            ' The expected reply length is read from the request literal, not from ret_str, so
            ' both must change together. Its last two hex digits "02" are the reply length in
            ' bytes, and two hex characters per byte gives 4 characters.
            burn_cnt = Convert.ToByte(Mid$("C00331CE01FE02", 13, 2), 16) * 2
            If USB_Buf.Length = burn_cnt Then
                ' An all-zero reply is rejected before any digit is parsed as type or version.
                If USB_Buf = "0000" Then
                    TSS_lbl_info.Text = "Hardware Problem! "
                    TSS_lbl_USB.Text = "Invalid Firmware String: " & USB_Buf
                    DEV_FLG = False
                    Exit Sub
                End If
                ' The first hex digit of the reply is the hardware type, and only type 6 is
                ' accepted below.
                init_state = Convert.ToByte(Mid$(USB_Buf, 1, 1), 16) 'Hardware-Type
                ' The second hex digit is the major version and the next two are the minor version
                ' in decimal. A reply of "6123" gives type 6 and version "1.35".
                fw_str = CByte("&H" & Mid$(USB_Buf, 2, 1)).ToString & _
                         "." & _
                         CByte("&H" & Mid$(USB_Buf, 3, 2)).ToString
                'Show USB is connected
                TSS_lbl_USB.Text = "USB-Device attached"
                'Is the connected USB-Device the correct one?
                If init_state <> 6 Then
                    mem_str = Me.Text & " cannot be used for this Hardware!" & vbCrLf
                    mem_str = mem_str & "Hardware-Type: " & init_state & "; "
                    mem_str = mem_str & "Firmware-Version: " & fw_str & vbCrLf
                    mem_str = mem_str & "Some menue items will be disabled."
                    MsgBox(mem_str, MsgBoxStyle.Critical, " Incompatible Firmware")
                    'Set the corresponding control flags
                    DEV_FLG = False
                    Exit Sub
                End If

                Select Case init_state
                    Case 0 'Hardware without silicon-detector
                        'Switch on Calibration Mode
                        CAL_FLG = True
                        'Reset start index
                        DataStart = 0
                        'Dim new lower ParByte
                        ReDim ParByte(DataStart)
                        'Set the Daq-Flag
                        DAQ_FLG = True
                    Case 6 'Solrerex-1 + Tiger-Module + Oszi
                        'disable menue item for parameter fit
                        TSM_Set_FitPara.Visible = False
                End Select

                'Set the corresponding control flags
                TSS_lbl_info.Text = " Hardware Initialized"
                ' DEV_FLG becomes True only after a reply of the right length that is not "0000"
                ' and reports hardware type 6.
                DEV_FLG = True
            Else
                MsgBox("Corresponding device could not be detected!" & vbCrLf & _
                    "Error retrieving Firmware-String.", _
                MsgBoxStyle.Exclamation, " Hardware Error")
                TSS_lbl_info.Text = "Hardware could not be detected! "
                TSS_lbl_USB.Text = "USB-Device detached"
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message).ToString, _
                    MsgBoxStyle.Exclamation, _
                    "Get Firmware String Error")
            TSS_lbl_info.Text = "No response from Hardware! "
        End Try

    End Sub

    ''' <summary>
    ''' Reads the serial-memory status and sets SMEM_ERR from it.
    ''' </summary>
    Private Sub Get_SMEM_Status()

        Dim smem_status As Byte
        Dim smem_state As Byte
        Dim ret_byte As Byte
        Dim USB_Buf As String
        Dim ret_str As String
        Dim mem_str As String

        Try
            'Request response to I2C-Master Flash_Burn status
            ret_str = "C00330CF01FE01"
            USB_Buf = USB_Ctrl_Trans(ret_str, String.Empty)
            ' Same rule as the firmware request. The last byte "01" doubles to an expected reply
            ' of 2 hex characters, and this literal must track ret_str.
            ret_byte = Convert.ToByte(Mid$("C00330CF01FE01", 13, 2), 16) * 2
            If USB_Buf.Length = ret_byte Then
                ' The first hex digit is the status and the next two are the state shown in the
                ' messages.
                smem_status = Convert.ToByte(Mid$(USB_Buf, 1, 1), 16)
                smem_state = Convert.ToByte(Mid$(USB_Buf, 2, 2), 16)
                ' Only status 15 sets SMEM_ERR; statuses 0 to 3 clear it. Any other status leaves
                ' SMEM_ERR unchanged and shows no message.
                Select Case smem_status
                    Case 0
                        mem_str = "Could not read from Serial Memory!" & vbCrLf
                        mem_str = mem_str & "I2C-Master-Write Error." & smem_status.ToString & "|" & smem_state.ToString
                        MsgBox(mem_str, MsgBoxStyle.Critical, " Memory-Error")
                        TSS_lbl_info.Text = "Could not read from Serial Memory!"
                        SMEM_ERR = False
                    Case 1
                        SMEM_ERR = False
                    Case 2
                        mem_str = "Cyclic-Redundancy-Check (CRC) mismatch!" & vbCrLf
                        mem_str = mem_str & "Serial Memory Error|State: " & smem_status.ToString & "|" & smem_state.ToString & vbCrLf
                        mem_str = mem_str & "Proceeding with default settings."
                        MsgBox(mem_str, MsgBoxStyle.Critical, " CRC-Error")
                        TSS_lbl_info.Text = "Cyclic-Redundancy-Check (CRC) mismatch!"
                        SMEM_ERR = False
                    Case 3
                        mem_str = "First-Time calculation of Cyclic-Redundancy-Check (CRC)." & vbCrLf
                        mem_str = mem_str & "Serial Memory Error|State: " & smem_status.ToString & "|" & smem_state.ToString & vbCrLf
                        mem_str = mem_str & "Proceeding with new settings."
                        MsgBox(mem_str, MsgBoxStyle.Information, " CRC-Warning")
                        TSS_lbl_info.Text = "First-Time calculation of CRC"
                        SMEM_ERR = False
                    Case 15
                        mem_str = "Serial Memory not initialized!" & vbCrLf
                        mem_str = mem_str & "Error | State: " & smem_status.ToString & " | " & smem_state.ToString & vbCrLf
                        mem_str = mem_str & "Transfer parameter and Reset Hardware!"
                        MsgBox(mem_str, MsgBoxStyle.Critical, " Memory-Error")
                        TSS_lbl_info.Text = "Serial Memory not initialized!"
                        SMEM_ERR = True
                End Select
            Else
                Beep()
                MsgBox("Unknow Serial Memory Error", MsgBoxStyle.Critical, " Hardware Error")
                TSS_lbl_info.Text = "Unknow Serial Memory Error"
                ' A reply of the wrong length clears DEV_FLG but does not touch SMEM_ERR.
                DEV_FLG = False
            End If
        Catch ex As Exception
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message).ToString, _
            MsgBoxStyle.Exclamation, _
            " Get Serial-Memory Status")
        End Try

    End Sub

#End Region

#Region " USB-Transfer: Clear Parameter "

    Private Sub Clear_Data_PSD1()
        Dim tempdat As Byte
        Dim mem_str As Boolean

        'Stop Timer-Clock
        Timer_Refresh.Enabled = False

        'Check if we have to save the Spectrum: PSD1
        tempdat = DataType
        'if module "daq_saved" & the data-window is active
        'then we know that the same data is also on the screen
        If daq_saved And (DataType And 1) Then
            'alles OK damit wir nicht aus versehen auch die andere
            'saved Flagge mit löschen.
            mem_str = True
        Else
            ' Check4Save always runs with DataType = 1. The caller's value is put back on the next
            ' line whatever the answer was.
            DataType = 1
            mem_str = Check4Save("Erase Energy Spectrum")
        End If
        DataType = tempdat

        'only if we want to save the old spectrum
        If mem_str Then
            'Peak History Buffer Zähler, zum Sichern alter Daten
            Dim temp_str As String
            temp_str = "400210EF01FE00"
            'Clear Parameter: DataType&NoDat&Digit/Counter
            USB_Ctrl_Trans(temp_str, String.Empty)
            temp_str = "400140BF01FE00"
            'Set Mask: Command&Parameter&&Power-Down&Start_DAQ
            USB_Ctrl_Trans(temp_str, String.Empty)
            'Do not erase for PSD-Running!
            If Pwr_Mode = 0 Then Transfer_PSD1(raw_data(1))
            ' StopMode 3 restarts the repeat count along with the cleared spectrum.
            If (StopMode = 3) Then repeat_no = 0
            ' Without a device, the demo data for port 1 is cleared instead.
            If DEV_FLG = False Then DummyData_Erase(1)
        End If

        'Data is saved. Spectrum cleared!
        daq_saved = False
        ' In manual refresh mode the timer stays off, and only the next redraw request is queued.
        If DAT_FLG Then
            PLOT_FLG = True
        Else
            Timer_Refresh.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Same sequence as Clear_Data_PSD1, but for port 2 and raw_data(2).
    ''' </summary>
    Private Sub Clear_Data_PSD2()
        Dim tempdat As Byte
        Dim mem_str As Boolean

        'Stop Timer-Clock
        Timer_Refresh.Enabled = False

        'Check if we have to save the Spectrum: P2
        tempdat = DataType
        'if module "daq_saved" & the data-window is active
        'then we know that the same data is also on the screen
        If daq_saved And (DataType And 1) Then
            'alles OK damit wir nicht aus versehen auch die andere
            'saved Flagge mit löschen.
            mem_str = True
        Else
            DataType = 1
            mem_str = Check4Save("Erase Spectrum")
        End If
        DataType = tempdat

        'only if we want to save the old spectrum
        If mem_str Then
            'Peak History Buffer Zähler, zum Sichern alter Daten
            Dim temp_str As String
            temp_str = "400210EF02FD00"
            'Clear Parameter: DataType&NoDat&Digit/Counter
            USB_Ctrl_Trans(temp_str, String.Empty)
            temp_str = "400140BF01FE00"
            'Set Mask: Command&Parameter&&Power-Down&Start_DAQ
            USB_Ctrl_Trans(temp_str, String.Empty)
            'Do not erase for PSD-Running!
            If Pwr_Mode = 0 Then Transfer_PSD2(raw_data(2))
            If (StopMode = 3) Then repeat_no = 0
            If DEV_FLG = False Then DummyData_Erase(2)
        End If

        'Data is saved. Spectrum cleared!
        daq_saved = False
        If DAT_FLG Then
            PLOT_FLG = True
        Else
            Timer_Refresh.Enabled = True
        End If

    End Sub

#End Region 'Spectrum löschen: Clear Parameter

#Region " MDI-Events: Form_Load / Closing "

    Private Sub MdiMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Redraw Active Windows
        PLOT_FLG = True
    End Sub

    Private Sub MdiMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        Dim CTL_STR As String

        'Stop Timer-Clock
        Timer_Refresh.Stop()

        'Request DAQ-Stop
        CTL_STR = "4004609F01FE01"
        ' The stop request goes out first and the second control transfer follows it, before the
        ' power handler is removed.
        USB_Ctrl_Trans(CTL_STR, String.Empty)
        CTL_STR = "4001807F01FE00"
        USB_Ctrl_Trans(CTL_STR, String.Empty)

        ' SystemEvents is static and keeps every handler it holds alive, so the handler added in
        ' Load must be removed here.
        RemoveHandler Microsoft.Win32.SystemEvents.PowerModeChanged, AddressOf PowerModeChanged

        'save windowpos to project's app.config file
        'its readonly at runtime, returns 0 even though if set
        'so save setting from the statet-up resultant coords
        If Me.WindowState <> FormWindowState.Minimized Then
            'save windowpos to project's app.config file
            'its readonly at runtime, returns 0 even though if set
            'so save setting from the statet-up resultant coords
            SaveSetting(My.Application.Info.Title, "Settings", "MainWidth", Me.Width.ToString)
            SaveSetting(My.Application.Info.Title, "Settings", "MainHeight", Me.Height.ToString)
        End If

    End Sub

    Private Sub MdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initialize the USB-Communication-Device:
        Dim Devices As Collection

        'Attach USB-DeviceManager With User-Callback functions
        Dim UserDeviceAttachCallback As _
            New D_USER_ATTACH_CALLBACK(AddressOf UserDeviceAttach)
        Dim UserDeviceDetachCallback As _
            New D_USER_DETACH_CALLBACK(AddressOf UserDeviceDetach)

        ' Only the given vendor and product ID are passed to the device manager together with the
        ' attach and detach callbacks.
        uDevManager = New UsbDeviceManager(UserDeviceAttachCallback, _
            UserDeviceDetachCallback, _
            Convert.ToUInt16(CUShort(&H4B4)), _
            Convert.ToUInt16(CUShort(&H1003)), _
            DEFAULT_DRIVER_NAME, _
            LICENSE_STRING)

        'The USB-D2XX driver doesn't notice power state changes of the USB bus.
        'So we add a handler for "LowerSet."
        AddHandler Microsoft.Win32.SystemEvents.PowerModeChanged, AddressOf PowerModeChanged

        Dim mdiclient_ctl As Control

        ' The last MdiClient among the form's controls is the one kept.
        For Each mdiclient_ctl In Me.Controls
            ' check if control is of type MdiClient
            If (TypeOf mdiclient_ctl Is MdiClient) Then
                ' attempt to set MDI container BackColor
                MdiClient = CType(mdiclient_ctl, MdiClient)
            End If
        Next

        'Menue Window Title
        Me.StartPosition = FormStartPosition.CenterScreen

        'use saved window size since we can't set it
        'when the window is maximised
        Me.Width = _
            GetSetting(My.Application.Info.Title, "Settings", _
            "MainWidth", 1000.ToString)
        ' GetSetting returns text that is converted to the size. 1000 is used when no size has
        ' been saved yet.
        Me.Height = _
            GetSetting(My.Application.Info.Title, "Settings", _
            "MainHeight", 1000.ToString)
        Me.Text = My.Application.Info.Title

    End Sub

#End Region 'Form-Events: Load / Closing

#Region "Firmware Update"

    Private Sub FW_Update()
        'Update the Microcontroller Firmware
        Dim fw_file As String = String.Empty

        Timer_Refresh.Enabled = False

        'Check if we have to save the Test Parameter & Calibration Data
        If Check4Save("Firmware Update") Then
            'User selects file
            OpenFileDialog.Title = "Open HEX-File"
            ' Clearing FileName first makes a cancelled dialog leave it empty. Without this, a
            ' previous selection would start an update again.
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "(*.h86)|*.h86|All files (*.*)|*.*"
            OpenFileDialog.FilterIndex = 1
            OpenFileDialog.RestoreDirectory = True
            OpenFileDialog.ShowDialog()

            fw_file = OpenFileDialog.FileName
            'Save & update if a filename has been selected
            If fw_file <> String.Empty Then
                'Now we can write the data to the uController
                Me.Cursor = Cursors.WaitCursor
                'Do the Update
                Do_FW_Update()
                Me.Cursor = Cursors.Default
            End If
        Else
            ' The timer comes back only when the user declines and a device is present. After an
            ' update it stays off.
            If DEV_FLG Then Timer_Refresh.Enabled = True
        End If

    End Sub

#End Region 'Microcontroller Firmware Update

#Region " Init PSD_Controller "

    Private Sub Get_INI_StartUp(ByVal my_path_name As String)

        Dim temp_Idx As Integer

        Try
            'INI-File-Para: Internal USB-Transfer
            TIME_OUT = CType(Get_ini_para(my_path_name, 1, _
            "USB", "TIMEOUT", &HC350, 10), UInt32)
            my_AltSetting = CType(Get_ini_para(my_path_name, 1, _
            "USB", "ALT_SETTING", 2, 0), UInt32)

            'INI-File-Para: Application
            DataType = CType(Get_ini_para(my_path_name, 1, _
            "APPLICATION", "DataTyp", 16, 0), Byte)

            'INI-File-Para: Color-Settings Back & Fore
            back(0) = Get_ini_para(my_path_name, 1, "COLORS", "back", 256, -1)
            back(1) = Get_ini_para(my_path_name, 2, "COLORS", "back", 256, -1)
            back(2) = Get_ini_para(my_path_name, 3, "COLORS", "back", 256, -1)

            fore(0) = Get_ini_para(my_path_name, 1, "COLORS", "draw", 256, -1)
            fore(1) = Get_ini_para(my_path_name, 2, "COLORS", "draw", 256, -1)
            fore(2) = Get_ini_para(my_path_name, 3, "COLORS", "draw", 256, -1)
            draw_style = CType(Get_ini_para(my_path_name, 1, "COLORS", _
                       "drawstyle", 3, 0), Byte)

            'INI-File-Para: Fit-Line-Color
            fitline_col = Get_ini_para(my_path_name, 1, _
            "FIT", "LineCol", 7, 0)
            'INI-File-Para: Gauss-Lorentz-Mixing-Factor
            temp_Idx = Get_ini_para(my_path_name, 1, _
            "FIT", "GL_MIX", 99, 1)
            ' A mix value of 30 shows "Gauss/Lorentz=70/30"; the two parts always add up to 100.
            TSM_FitGaussLorentz.Text = "Gauss/Lorentz=" & _
            LTrim((100 - temp_Idx).ToString) & "/" & LTrim(temp_Idx.ToString)
            'INI-File-Para: LogNormal-Rho
            temp_Idx = Get_ini_para(my_path_name, 1, _
            "FIT", "R_FACT", 99, 10)
            ' Left and right labels show reciprocal rho values. For example, R_FACT 20 gives
            ' 100/20 = 5.00 on the left and 20/100 = 0.20 on the right.
            TSM_FitLogNormalLeft.Text = "LOG-Normal _|\_ (rho=" & _
            LTrim(Format(100 / temp_Idx, "#0.00").ToString) & ")"
            TSM_FitLogNormRight.Text = "LOG-Normal _/|_ (rho=" & _
            LTrim(Format(temp_Idx / 100, "#0.00").ToString) & ")"
            'INI-File-Para: Fit-Array-Index
            temp_Idx = Get_ini_para(my_path_name, 1, _
            "FIT", "E_FACT", 200, 50)
            ' E_FACT and M_FACT are shown divided by 100, so 150 reads as 1.5. S_FACT is shown as
            ' stored.
            TSM_FitErrorPeak.Text = "Error Peak (Const=" & _
                (temp_Idx / 100).ToString & ")"
            temp_Idx = Get_ini_para(my_path_name, 1, _
            "FIT", "M_FACT", 1000, 10)
            TSM_FitPearsonVIIPeak.Text = "Pearson VII (Const=" & _
            (temp_Idx / 100).ToString & ")"
            temp_Idx = Get_ini_para(my_path_name, 1, _
            "FIT", "S_FACT", 1000, 1)
            TSM_FitStudentPeak.Text = "Student's Approx. (Const=" & _
                temp_Idx.ToString & ")"

            'INI-File-Para: Activate Startup-Refresh-Timer
            temp_Idx = 10 * Get_ini_para(my_path_name, 1, "APPLICATION", _
            "refrate", 1000, 0)
            If temp_Idx > 0 Then
                Timer_Refresh.Interval = temp_Idx
                DAT_FLG = False
            Else
                TSB_Refresh.Visible = True
                ' With DAT_FLG set, the clear routines and the tick handler only raise PLOT_FLG or
                ' redraw everything; they do not restart the timer.
                DAT_FLG = True
            End If

        Catch ex As Exception
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message).ToString, _
                    MsgBoxStyle.Exclamation, _
                    " Get INI-Start-Up")
        End Try

    End Sub

    Private Sub Get_INI_Parameter(ByVal my_path_name As String)

        Dim temp_Idx As Integer

        Try
            'INI-File-Para: Multiplexer activated?
            MUX_FLG = (Get_ini_para(my_path_name, 1, _
                        "APPLICATION", "Multiplexer", 0, -1) <> 0)
            'INI-File-Para: HV-Module activated?
            HVM_FLG = (Get_ini_para(my_path_name, 1, _
                        "APPLICATION", "HV-Module", 0, -1) <> 0)

            'INI-File-Para: Energy Spectrum Stop-Condition
            StopMode = Get_ini_para(my_path_name, 1, _
                    "APPLICATION", "StopMode", 16, 0)
            StopTime = Get_ini_para(my_path_name, 1, _
                    "APPLICATION", "StopTime", 9999999, 1)
            StopCounts = Get_ini_para(my_path_name, 1, _
                    "APPLICATION", "stopcounts", UInt32.MaxValue, 0)
            daq_saved = False
            'INI-File-Para: DeadTime, Rate-Intg
            deadtime = 28
            rate_intgr = 10
            'INI-File-Para: No-of-Channels
            PSD1_Bins = Get_ini_para(my_path_name, 1, _
                            "APPLICATION", "EGY_Bins", 8192, 2 ^ 4)
            PSD2_Bins = Get_ini_para(my_path_name, 1, _
                            "APPLICATION", "POS_Bins", 8192, 2 ^ 4)
            'INI-File-Para: Discriminator-Value
            egy_discr(1) = Get_ini_para(my_path_name, 1, _
                            "APPLICATION", "Disc_Lims1", 8192, 1)
            ' Index 2 of the same key holds the port 2 discriminator.
            egy_discr(2) = Get_ini_para(my_path_name, 2, _
                            "APPLICATION", "Disc_Lims1", 8192, 1)
            'INI-File-Para: MUX-Active
            If MUX_FLG Then
                mux_psd1_active = Get_ini_para(my_path_name, 1, _
                                "APPLICATION", "MUX_Time", 255, 0)
                mux_psd2_active = Get_ini_para(my_path_name, 2, _
                                "APPLICATION", "MUX_Time", 255, 0)
            Else
                ' Without the multiplexer, port 2 is kept inactive (0). The demo clock only
                ' advances ports whose value is above 0.
                mux_psd1_active = Get_ini_para(my_path_name, 1, _
                                "APPLICATION", "MUX_Time", 2000, 10)
                mux_psd2_active = 0
            End If

        Catch ex As Exception
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message).ToString, _
                    MsgBoxStyle.Exclamation, _
                    " Get INI-Parameter")
        End Try

    End Sub

#End Region 'PSD_Controller parameter

#Region " MDI-Windows: Tile & Cascade "

    Public Sub TileVertical()
        'Arrange Children side by side
        TSM_WinHorizontal.CheckState = CheckState.Unchecked
        TSM_WinCascade.CheckState = CheckState.Unchecked
        TSM_WinVertical.CheckState = CheckState.Checked
        TSB_Cascade.CheckState = CheckState.Unchecked
        TSB_TileHor.CheckState = CheckState.Unchecked
        TSB_TileVert.CheckState = CheckState.Checked
        ' LayoutMdi changes child sizes, so PLOT_FLG makes the next tick redraw them. The menu and
        ' toolbar checks are kept in step with each other.
        Me.LayoutMdi(MdiLayout.TileVertical)
        PLOT_FLG = True
    End Sub
    Private Sub TileHorizontal()
        'Arrange children on top of each other
        TSM_WinCascade.CheckState = CheckState.Unchecked
        TSM_WinVertical.CheckState = CheckState.Unchecked
        TSM_WinHorizontal.CheckState = CheckState.Checked
        TSB_Cascade.CheckState = CheckState.Unchecked
        TSB_TileVert.CheckState = CheckState.Unchecked
        TSB_TileHor.CheckState = CheckState.Checked
        Me.LayoutMdi(MdiLayout.TileHorizontal)
        PLOT_FLG = True
    End Sub
    Private Sub Cascade()
        'Restores all MDI child forms to their original/default/normal state
        TSM_WinHorizontal.CheckState = CheckState.Unchecked
        TSM_WinVertical.CheckState = CheckState.Unchecked
        TSM_WinCascade.CheckState = CheckState.Checked
        TSB_TileVert.CheckState = CheckState.Unchecked
        TSB_TileHor.CheckState = CheckState.Unchecked
        TSB_Cascade.CheckState = CheckState.Checked
        Me.LayoutMdi(MdiLayout.Cascade)
        PLOT_FLG = True
    End Sub
    Private Sub TSB_TileHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_TileHor.Click
        TileHorizontal()
    End Sub
    Private Sub TSB_TileVert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_TileVert.Click
        TileVertical()
    End Sub
    Private Sub TSB_Cascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Cascade.Click
        Cascade()
    End Sub

#End Region 'Tile & Cascade Windows

#Region " Program Exit "

    Private Sub TSB_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Exit.Click
        Me.Close()
    End Sub

#End Region 'Programm beenden: Exit_Click

#Region " Measurements from Lab to Screen "

    Private Sub Timer_Refresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Refresh.Tick

        If WIN_FLG Then
            'Update ActiveTimes and rate from DAQ
            RefreshAndPlotData()
            RefreshTimesRateHVC()
            If PLOT_FLG Then
                ' A full redraw happens in manual mode or before the first DAQ start. Otherwise
                ' only non-minimized children with a data type are replotted.
                If DAT_FLG Or Not DAQ_FLG Then
                    'Redraw All data from USB-DAQ
                    ReDrawAll()
                Else
                    Dim child_no As Byte
                    Dim child_type As Byte
                    For child_no = 0 To CType(UBound(graphs), Byte)
                        child_type = child_property(child_no).data_typ
                        If Not graphs(child_no).WindowState = FormWindowState.Minimized And (child_type > 0) Then
                            Plot_Child_Only(child_no)
                            Draw_X_Scale(child_no)
                        End If
                    Next child_no
                End If
                ' Cleared after drawing, so later ticks skip plotting until something raises
                ' PLOT_FLG again.
                PLOT_FLG = False
            End If
        Else
            'Read Parameter from DAQ. Parameter is updated.
            ReadDAQPara()
            RefreshTimesRateHVC()
        End If

    End Sub

#End Region 'Write Measurement to Screen: Centeral Timer_Click

#Region " Measurement Settings "

    Private Sub MeasurementSettings()

        Dim new_bins(3) As Integer
        Dim old_bins1 As Integer
        Dim old_bins2 As Integer
        Dim psd_mux_active As Byte
        Dim child_no As Byte
        Dim child_psd As Byte
        Dim new_dat As String
        Dim mem_str As Boolean = True

        Timer_Refresh.Enabled = False

        ' The bin counts from before the dialog are kept, so a change can be detected after it.
        old_bins1 = PSD1_Bins
        old_bins2 = PSD2_Bins

        'Get DAQ-Setting-Parameter from User
        DAQ_Settings.ShowDialog()

        'Check if we have to save the Parameter: daq_saved
        If daq_saved = False Then mem_str = Check4Save("Start New Measurement")
        'Get the New Settings?
        If mem_str = False Then
            'Restore the old parameter
            Get_DAQ_Settings()
            psd_changed = False
            Timer_Refresh.Enabled = True
            Exit Sub
        End If

        'Check if we have to update the Chileren's psd-assignment
        If psd_changed Then Child_ON_OFF()

        'We need a new data-palette is for new Channel-Numbers
        If (old_bins1 <> PSD1_Bins) Or (old_bins2 <> PSD2_Bins) Then

            'Transfer the new parameter setting
            'Refresh it when the A/D Converter ist Stopped
            'PSD_Bins for DAQ-Control: &128/&192/&224
            new_dat = Hex(CByte(CInt(14 - (Log(PSD1_Bins) / Log(2))) * 16) + _
                            CByte(CInt(14 - (Log(PSD2_Bins) / Log(2))))).PadLeft(2, "0")

            Dim temp_str As String
            temp_str = "400430CF01FE01"
            'SetUp DAQ-PSD-Bins
            USB_Ctrl_Trans(temp_str, new_dat)

            'Set new data-palette
            InitRawDataWin()

            'If psd-Port multiplexed, then close its spectrum.
            'The mux'ed psd-Port will be activated automatically
            'at the next daq-restart. PSD-Mux means:
            'At least 1 Channel is assigned to a Port.
            If mux_psd1_active > 0 Then
                'Delete all Graph-Children
                For child_no = 1 To CType(UBound(child_property), Byte)
                    'a) child_no must be bigger then 16
                    '   if a mux-child is present
                    'b) child_type must match psd_mux_active
                    'Then disable the child-window
                    If child_property(child_no).Zoom_Idx < 17 Then
                        If child_property(child_no).data_typ = 1 Then
                            graphs(child_no).Close()
                        End If
                    End If
                Next child_no
                Child_Change(1)
            End If
            If mux_psd2_active > 0 Then
                'Delete all Graph-Children
                For child_no = 1 To CType(UBound(child_property), Byte)
                    'a) child_no must be bigger then 16
                    '   if a mux-child is present
                    'b) child_type must match psd_mux_active
                    'Then disable the child-window
                    If child_property(child_no).Zoom_Idx < 17 Then
                        If child_property(child_no).data_typ = 2 Then
                            graphs(child_no).Close()
                        End If
                    End If
                Next child_no
                Child_Change(2)
            End If
        End If

        'Transfer New daq_para to DAQ and start the daq
        DAQ_Restart()
        If WIN_FLG Then ReDrawAll()

    End Sub

#End Region 'DAQ_Settings: Start new Measurement

#Region " MainTimer & Clock_Tick "

    Private Sub Timer_Clock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Clock.Tick

        Dim datnü As Byte
        Dim chnü As Byte
        Dim typ As Byte

        Try
            ' With no active child this throws before the clock labels update, and the empty Catch
            ' swallows it for that tick.
            datnü = CType(ActiveMdiChild.Tag, Byte)
            'Current Time
            TSS_lbl_date.Text = Now.ToShortDateString
            TSS_lbl_time.Text = Now.ToLongTimeString

            'Dummy Realtime for DemoMode
            If Not DEV_FLG Then
                ' Demo time advances only while bit 0 of daq_status is set.
                If (daq_status And 1) = 1 Then
                    If mux_psd1_active > 0 Then RealTime(0) += 100
                    If mux_psd2_active > 0 Then RealTime(1) += 100
                End If
            End If

            ' The marked child is replotted from here only while bit 0 of daq_status is clear.
            If mrk_windx = datnü And (daq_status And 1) = 0 Then
                Plot_Child_Data(datnü)
            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region 'Timer: Current_Time / Save_Status_Update

#Region " Open & Save Data "

    Private Sub OpenRawData()

        fsel_mode = 1

        'Show Active State for ToolStrip-Icon
        TSB_Open.Checked = True

        'Create new child form from file
        File_Select.ShowDialog()

        'File Loaded ->Uncheck the Menue
        TSB_Open.CheckState = CheckState.Unchecked

        'Focus MDI-Child
        graphs(UBound(graphs)).Focus()

    End Sub

    Private Sub TSB_DAQStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DAQStart.Click
        ' A daq_status of 2 resumes. Otherwise DAQ_FLG decides between a first start and a
        ' restart.
        If daq_status = 2 Then
            'Resume send new Start-Mask to USB
            DAQ_Continue()
        Else
            'Check if it's the first run. If yes then send Initialize-Parameter to DAQ
            'and start data acquisition. If no then only send new Start-Mask to USB
            If DAQ_FLG = False Then
                'Set new data-palette and start the daq
                DAQ_Start()
            Else
                'Transfer New daq_para to DAQ and start the daq
                DAQ_Restart()
                ' Only the restart path re-enables the refresh timer here.
                Timer_Refresh.Enabled = True
            End If
        End If
    End Sub

    Private Sub TSB_DAQPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DAQPause.Click
        'Pause daq by sending Pause-Mask to USB
        TSB_DAQPause.Enabled = False
        TSB_DAQStart.Enabled = True
        DAQ_Break()
    End Sub

    Private Sub TSB_DAQRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DAQRepeat.Click
        'Set Repeat Mask-Flags
        TSB_DAQPause.Enabled = True
        TSB_DAQRepeat.Enabled = False
        DAQ_Repeat()
    End Sub

#End Region 'Raw-Data File-Open

#Region " Increment / Decrement Scaling "

    Private Sub TSB_Inc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Inc.Click
        If WIN_FLG Then Y_ScaleIncrement()
    End Sub

    Private Sub TSB_Dec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Dec.Click
        If WIN_FLG Then Y_ScaleDecrement()
    End Sub

    Private Sub TSB_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Auto.Click
        If WIN_FLG Then Y_ScaleAutomatic()
    End Sub

#End Region 'Change Range of Energy-Scaling

#Region " Save Data File-Save / Raw Data "

    Private Sub SaveFile()
        Dim datnü As Byte

        ' Requires an active MDI child whose Tag holds its index into child_property.
        datnü = CType(ActiveMdiChild.Tag, Byte)
        If child_property(datnü).Dyn_Flg Then
            'For Daq-Data File-Save menue appears
            fsel_mode = 2
            'Show Active State for ToolStrip-Icon
            TSB_Save.Checked = True
            'Check if file is changed and needs to be saved
            File_Select.ShowDialog()
        Else
            'For already stored data-files the file-save menue is disabled
            If datnü = 0 Then
                fsel_mode = 6
                TSB_Save.Checked = True
                'Save DAQ-Parameter
                File_Select.Show()
            Else
                MsgBox("Do not save same data type again!" & vbCrLf & _
                       "Click on the corresponding Data-Window for activation.", _
                        MsgBoxStyle.Information, _
                        " Warning Save")
            End If
        End If

        'Check if we have to change the Menue-CheckButton
        TSB_Save.Checked = False

        'Redraw windows and restart Refresh-Timer
        PLOT_FLG = True
        Timer_Refresh.Enabled = True

    End Sub

    Private Sub TSB_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Open.Click
        OpenRawData()
    End Sub

#End Region 'Save Data into displayable ASCII-File

#Region " Mdi-Resize "

    Private Sub MdiMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Every resize while maximized rearranges the children. The return to Normal is handled
        ' once through MDIMaximized.
        If Me.WindowState = FormWindowState.Maximized Then
            ArrangeAll()
            MDIMaximized = True
        End If
        If MDIMaximized And Me.WindowState = FormWindowState.Normal Then
            MDIMaximized = False
            ArrangeAll()
        End If

    End Sub

    Private Sub MdiMain_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

        ' The timer is stopped here, and this handler does not restart it.
        Timer_Refresh.Enabled = False

    End Sub

#End Region 'Arrange All MDI-Children

End Class
