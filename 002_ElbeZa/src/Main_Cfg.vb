Imports Jungo.usb_lib

''' <summary>
''' Main form of the configurator: attaches the device, shows the hardware settings that the
''' Printing report reads and opens every dialog.
''' </summary>
Public Class Main_Cfg

    ''' <summary>
    ''' Invoke targets for the attach and detach work; each takes the device the manager reported.
    ''' </summary>
    Private Delegate Sub D_ATTACH_GUI_CALLBACK(ByVal pDev As UsbDevice)
    Private Delegate Sub D_DETACH_GUI_CALLBACK(ByVal pDev As UsbDevice)

    Private Const LICENSE_STRING As String = _
        "YOUR_WINDRIVER_LICENSE_STRING"
    Const VENDOR_ID As UInt16 = &H4B4
    Const PRODUCT_ID As UInt16 = &H1003
    Const DEFAULT_DRIVER_NAME As String = "windrvr6"

    ''' <summary>
    ''' Kept for the form's lifetime. Main_Cfg_Load creates it with the callbacks, the VID/PID
    ''' filter and the driver name below.
    ''' </summary>
    Dim uDevManager As UsbDeviceManager

    Private Sub Main_Cfg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The attach and detach callbacks are registered here, so device callbacks can only begin
        ' once the form is loading.
        uDevManager = New UsbDeviceManager(New D_USER_ATTACH_CALLBACK(AddressOf UserDeviceAttach), _
            New D_USER_DETACH_CALLBACK(AddressOf UserDeviceDetach), _
            VENDOR_ID, PRODUCT_ID, DEFAULT_DRIVER_NAME, LICENSE_STRING)
    End Sub

    ''' <summary>
    ''' Invoke waits until DeviceAttachGuiCb has finished, so the callback returns only after the
    ''' settings have been read into the form.
    ''' </summary>
    Private Sub UserDeviceAttach(ByVal pDev As UsbDevice)
        'Call on the GUI thread
        Invoke(New D_ATTACH_GUI_CALLBACK(AddressOf DeviceAttachGuiCb), New Object() {pDev})
    End Sub

    Private Sub UserDeviceDetach(ByVal pDev As UsbDevice)
        Invoke(New D_DETACH_GUI_CALLBACK(AddressOf DeviceDetachGuiCb), New Object() {pDev})
    End Sub

    Private Sub DeviceAttachGuiCb(ByVal pDev As UsbDevice)
        ' The alternate setting is changed before the VID/PID test, so it is tried on any device
        ' passed in. A non-zero result leaves DEV_FLG and the label unchanged.
        Dim rc As UInt32 = pDev.ChangeAlternateSetting(0, 1)
        If (pDev.GetVid() = VENDOR_ID) And (pDev.GetPid() = PRODUCT_ID) And (rc = 0) Then
            ' Entry 0 of the pipe list becomes CtrlPipe, and DEV_FLG is set, before
            ' Get_Device_Settings reads anything.
            CtrlPipe = pDev.GetpPipesList().Item(0)
            DEV_FLG = True
            TSS_lbl_USB.Text = " USB attached"
            Get_Device_Settings()
        End If
    End Sub

    Private Sub DeviceDetachGuiCb(ByVal pDev As UsbDevice)
        ' Detach only clears DEV_FLG and the status text. The settings from the last read stay on
        ' the form.
        If (pDev.GetVid() = VENDOR_ID) And (pDev.GetPid() = PRODUCT_ID) Then
            DEV_FLG = False
            TSS_lbl_USB.Text = " USB detached"
        End If
    End Sub

    ''' <summary>
    ''' Reads firmware, serial, stored password, memory status and hardware parameters, parsed as
    ''' the acquisition program does. A reply of the wrong length leaves its setting as it is.
    ''' </summary>
    Private Sub Get_Device_Settings()
        Dim rets As String
        Dim cfg As Byte

        ' Firmware example: a reply "0210" gives digit 2 from position 2 and "10" from positions
        ' 3-4, which is shown as "2.16".
        rets = USB_Ctrl_Trans(GET_FW_VERS)
        If rets.Length = 4 Then FW_String = CByte("&H" & Mid(rets, 2, 1)).ToString & "." & CByte("&H" & Mid(rets, 3, 2)).ToString
        rets = USB_Ctrl_Trans("C00343BC02FD10")
        If rets.Length = 32 Then Cfg_SerNo = rets
        rets = USB_Ctrl_Trans("C00343BC01FE10")
        If rets.Length = 32 Then HW_Pwd = hex_to_char(rets)
        rets = USB_Ctrl_Trans("C00330CF01FE01")
        If rets.Length = 2 Then
            ' Only the first hex digit counts. 0 to 3 clears SMEM_ERR, F sets it, and 4 to E leave
            ' it as it was.
            Select Case Convert.ToByte(Mid(rets, 1, 1), 16)
                Case 0 To 3
                    SMEM_ERR = False
                Case 15
                    SMEM_ERR = True
            End Select
        End If
        rets = USB_Ctrl_Trans("C00332CD01FE05")
        If rets.Length = 10 Then
            ' Example reply "FC180F0705": pwm_steps = 65535 - 64536 = 999, and max_hv = 15 * 100 =
            ' 1500 V, so the step is 1.502 V. cfg 07 sets MUX_FLG and HVM_FLG, and its bits 2-3 =
            ' 01 pick RBut_Mem2. The rate average is 5.
            Dim pwm_steps As Integer = 65535 - Convert.ToInt32(Mid(rets, 1, 4), 16)
            Dim max_hv As Integer = Convert.ToByte(Mid(rets, 5, 2), 16) * 100
            lbl_hvm_max.Text = max_hv & " V"
            ' A first word of FFFF gives zero steps. The test skips the division and leaves the
            ' old step text.
            If pwm_steps > 0 Then lbl_hv_step.Text = Format(max_hv / pwm_steps, "0.000") & " V"
            cfg = Convert.ToByte(Mid(rets, 7, 2), 16)
            MUX_FLG = (cfg And &H2) <> 0
            HVM_FLG = (cfg And &H1) <> 0
            ChkBox_Mux.Checked = MUX_FLG
            ChkBox_HVM.Checked = HVM_FLG
            If (cfg And &HC) = 0 Then RBut_Mem1.Checked = True Else RBut_Mem2.Checked = True
            lbl_RateAvg.Text = Convert.ToByte(Mid(rets, 9, 2), 16).ToString
        End If
        rets = USB_Ctrl_Trans("C00333CC01FE01")
        If rets.Length = 2 Then lbl_deadtime.Text = Convert.ToByte(rets, 16).ToString
        rets = USB_Ctrl_Trans("C00332CD02FD01")
        If rets.Length = 2 Then
            RTC_Clock = Convert.ToByte(rets, 16)
            ' RTC_Clock keeps the whole byte; the check box shows only bit 0.
            ChkBox_Clock.Checked = (RTC_Clock And &H1) <> 0
        End If
        rets = USB_Ctrl_Trans("C00342BD01FE01")
        If rets.Length = 2 Then
            ' Uses the second hex digit. Values other than 0 and 1 leave both radio buttons as
            ' they were.
            Select Case Convert.ToByte(Mid(rets, 2, 1), 16)
                Case 0
                    RBut_ExtRM1.Checked = True
                Case 1
                    RBut_ExtRM2.Checked = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Menu handlers from here on, except Exit, open a form's default instance with ShowDialog, so
    ''' the main form waits until that dialog closes.
    ''' </summary>
    Private Sub TSM_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Print.Click
        Printing.ShowDialog()
    End Sub

    Private Sub TSM_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Exit.Click
        Me.Close()
    End Sub

    Private Sub TSM_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Login.Click
        Login.ShowDialog()
    End Sub

    Private Sub TSM_NewLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_NewLogin.Click
        NewLogin.ShowDialog()
    End Sub

    Private Sub TSM_ChgLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_ChgLogin.Click
        ChgLogin.ShowDialog()
    End Sub

    Private Sub TSM_SerialNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_SerialNo.Click
        SerialNo.ShowDialog()
    End Sub

    Private Sub TSM_Memory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Memory.Click
        Memory.ShowDialog()
    End Sub

    Private Sub TSM_ADC_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_ADC_Test.Click
        ADC_Test.ShowDialog()
    End Sub

    Private Sub TSM_DDO_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_DDO_Test.Click
        DDO_Test.ShowDialog()
    End Sub

    Private Sub TSM_PWM_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_PWM_Test.Click
        PWM_Test.ShowDialog()
    End Sub

    Private Sub TSM_MoreParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_MoreParameters.Click
        MoreParameters.ShowDialog()
    End Sub

    Private Sub TSM_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_About.Click
        About.ShowDialog()
    End Sub

End Class
