Imports ElbeZa

''' <summary>
''' Each test starts the configuration window through Main002, with a DeviceFile or Nothing. It
''' drives the dialogs and checks the General module's flags, the window's controls and the commands
''' in the device log.
''' </summary>
Public Class ConfigTests

    <Fact>
    Public Sub MainCfg_ShowsTheDeviceSettings()
        ' The device is read while Main002 starts, so the flags and labels below are already set.
        Dim cfg As Main_Cfg = Main002(New DeviceFile())
        Assert.True(General.DEV_FLG)
        Assert.Equal("2.52", General.FW_String)
        Assert.Equal("00000000000000002612010000118466", General.Cfg_SerNo)
        ' HW_Pwd is compared with what hex_to_char makes of that hex text, not with the hex
        ' itself.
        Assert.Equal(General.hex_to_char("0000000000000000A3D1557E9C0B4F62"), General.HW_Pwd)
        Assert.False(General.SMEM_ERR)
        Assert.False(cfg.ChkBox_Mux.Checked)
        Assert.True(cfg.ChkBox_HVM.Checked)
        Assert.True(cfg.ChkBox_Clock.Checked)
        Assert.True(cfg.RBut_Mem1.Checked)
        Assert.True(cfg.RBut_ExtRM1.Checked)
        ' These labels show the device values as read at startup.
        Assert.Equal("50", cfg.lbl_deadtime.Text)
        Assert.Equal("10", cfg.lbl_RateAvg.Text)
        Assert.Equal("4000 V", cfg.lbl_hvm_max.Text)
        Assert.Equal("1.000 V", cfg.lbl_hv_step.Text)
    End Sub

    <Fact>
    Public Sub WithoutDevice_DialogsReportNoHardware()
        ' Nothing as device leaves DEV_FLG false, and the status label shows the detached state.
        Dim cfg As Main_Cfg = Main002(Nothing)
        Assert.False(General.DEV_FLG)
        Assert.Equal(" USB detached", cfg.TSS_lbl_USB.Text)
        WithDialog(Sub() cfg.TSM_About.PerformClick(),
                   Sub(f) Assert.Equal("FW-Release: None", DirectCast(f, About).lbl_FW_revision.Text))
        WithDialog(Sub() cfg.TSM_SerialNo.PerformClick(),
                   Sub(f) Assert.False(DirectCast(f, SerialNo).cmd_transfer.Enabled))
        ' A new password that no device stored unlocks nothing.
        Dim caption As String = Nothing
        WithDialog(Sub() cfg.TSM_NewLogin.PerformClick(),
                   Sub(f)
                       Dim dlg As NewLogin = DirectCast(f, NewLogin)
                       dlg.txt_PwdNew.Text = "secret1"
                       dlg.txt_PwdConf.Text = "secret1"
                       ' MessageOf runs the click and returns the caption of the message box it
                       ' raises.
                       caption = MessageOf(Sub() dlg.cmd_ok.PerformClick())
                   End Sub)
        Assert.Equal(" New Password", caption)
        Assert.False(General.PWD_FLG)
    End Sub

    <Fact>
    Public Sub PrintReport_ListsSerialFirmwareAndSettings()
        Dim cfg As Main_Cfg = Main002(New DeviceFile())
        Dim report As String = Nothing
        WithDialog(Sub() cfg.TSM_Print.PerformClick(), Sub(f) report = DirectCast(f, Printing).txt_report.Text)
        Assert.Contains("Serial No.: 00000000000000002612010000118466", report)
        Assert.Contains("Firmware Revision: 6234", report)
        Assert.Contains("High-Voltage Module: True", report)
        Assert.Contains("Real-Time-Clock Source: external 32kHz oscillator", report)
        Assert.Contains("Installed Memory: 512 kByte SRAM", report)
        Assert.Contains("High-Voltage Maximum: 4000 V", report)
    End Sub

    <Fact>
    Public Sub Login_RefusesAWrongPassword()
        Dim cfg As Main_Cfg = Main002(New DeviceFile())
        Dim caption As String = Nothing
        WithDialog(Sub() cfg.TSM_Login.PerformClick(),
                   Sub(f)
                       Dim login As Login = DirectCast(f, Login)
                       login.txt_passwd.Text = "wrong"
                       ' A wrong password shows a box captioned " Login" and leaves PWD_FLG false.
                       caption = MessageOf(Sub() login.cmd_ok.PerformClick())
                   End Sub)
        Assert.Equal(" Login", caption)
        Assert.False(General.PWD_FLG)
    End Sub

    <Fact>
    Public Sub NewPassword_IsWrittenAndUnlocksWritingTheSerial()
        Dim dev As New DeviceFile()
        Dim cfg As Main_Cfg = Main002(dev)
        WithDialog(Sub() cfg.TSM_NewLogin.PerformClick(),
                   Sub(f)
                       Dim dlg As NewLogin = DirectCast(f, NewLogin)
                       dlg.txt_PwdNew.Text = "secret1"
                       dlg.txt_PwdConf.Text = "secret1"
                       dlg.cmd_ok.PerformClick()
                   End Sub)
        Assert.True(General.PWD_FLG)
        ' The log is checked by position: the new password goes first as 32 hex digits, then a
        ' command with data 01.
        Assert.Matches("^4004966901FE10 [0-9A-F]{32}$", dev.Log()(0))
        Assert.Equal("4004956A01FE01 01", dev.Log()(1))
        WithDialog(Sub() cfg.TSM_SerialNo.PerformClick(),
                   Sub(f)
                       Dim sn As SerialNo = DirectCast(f, SerialNo)
                       ' The date field takes 2612 from the device's serial.
                       Assert.Equal("2612", sn.txt_SN_date.Text)
                       ' Gas 1, memory 1 and HV 2 are built into the serial by create, and
                       ' transfer sends it as the third log entry.
                       sn.cmb_gas_cfg.SelectedIndex = 1 : sn.cmb_MEM_cfg.SelectedIndex = 1 : sn.cmb_HV_cfg.SelectedIndex = 2
                       sn.cmd_create.PerformClick()
                       sn.cmd_transfer.PerformClick()
                       Assert.Matches("^4004966902FD10 0{16}\d{4}01001120\d{4}$", dev.Log()(2))
                       ' With the written number as the device's reply, Read S/N shows the same choices.
                       dev.SetValue("C00343BC02FD10", dev.Log()(2).Split(" "c)(1))
                       ' The choices are reset to 0, so receive has to set them back to 1, 1 and 2
                       ' from the reply.
                       sn.cmb_gas_cfg.SelectedIndex = 0 : sn.cmb_MEM_cfg.SelectedIndex = 0 : sn.cmb_HV_cfg.SelectedIndex = 0
                       sn.cmd_receive.PerformClick()
                       Assert.Equal({1, 1, 2}, {sn.cmb_gas_cfg.SelectedIndex, sn.cmb_MEM_cfg.SelectedIndex, sn.cmb_HV_cfg.SelectedIndex})
                       ' A configuration digit beyond a list leaves that choice, and the rest is read.
                       dev.SetValue("C00343BC02FD10", "00000000000000002612010080118467")
                       sn.cmd_receive.PerformClick()
                       Assert.Equal(1, sn.cmb_gas_cfg.SelectedIndex)
                       Assert.Equal("2", sn.lbl_inc_no.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Memory_ReadsAndSendsItsCommands()
        Dim dev As New DeviceFile()
        Dim cfg As Main_Cfg = Main002(dev)
        Dim caption As String = Nothing
        WithDialog(Sub() cfg.TSM_Memory.PerformClick(),
                   Sub(f)
                       Dim mem As Memory = DirectCast(f, Memory)
                       ' Address 0002 and address 2 read the same byte, 30, so a shorter address
                       ' is accepted too.
                       mem.txt_addr_rd.Text = "0002"
                       mem.cmd_read.PerformClick()
                       Assert.Equal("30", mem.txt_Byte.Text)
                       mem.txt_addr_rd.Text = "2"
                       mem.cmd_read.PerformClick()
                       Assert.Equal("30", mem.txt_Byte.Text)
                       ' Write sends the address and the byte together as 0012A5; Fill sends A5
                       ' alone.
                       mem.txt_addr_wr.Text = "12"
                       mem.xfer_Byte.Text = "A5"
                       mem.cmd_write.PerformClick()
                       mem.cmd_Fill.PerformClick()
                       caption = MessageOf(Sub() mem.cmd_Test.PerformClick())
                   End Sub)
        Assert.Equal(" Serial-Memory Test", caption)
        ' The reads leave no entry, so the log holds exactly four sent commands in this order, the
        ' last two from the memory test.
        Assert.Equal({"4004956A02FD03 0012A5", "4004956A03FC01 A5", "4004956A02FD03 0002FF", "4002B04F01FE00 "}, dev.Log())
    End Sub

    <Fact>
    Public Sub TestDialogs_ReadAndSendAsTheirCodeSays()
        Dim dev As New DeviceFile()
        Dim cfg As Main_Cfg = Main002(dev)
        WithDialog(Sub() cfg.TSM_ADC_Test.PerformClick(),
                   Sub(f)
                       Dim adc As ADC_Test = DirectCast(f, ADC_Test)
                       ' The first read uses the device file's default reply.
                       adc.cmd_read_14.PerformClick()
                       Assert.Equal("0123ABCD", adc.lbl_ADC_digval.Text)
                       ' One block and one byte: the final read returns fewer than eight characters.
                       dev.SetValue("C003906F01FE02", "0041")
                       adc.cmd_read_14.PerformClick()
                       Assert.Equal("00", adc.lbl_ADC_digval.Text)
                       adc.cmd_SR_Cfg.PerformClick()
                   End Sub)
        WithDialog(Sub() cfg.TSM_DDO_Test.PerformClick(),
                   Sub(f) Assert.Equal("Mode: 01", DirectCast(f, DDO_Test).lbl_mode.Text))
        WithDialog(Sub() cfg.TSM_PWM_Test.PerformClick(),
                   Sub(f)
                       Dim pwm As PWM_Test = DirectCast(f, PWM_Test)
                       ' The PWM slider minimum and the label are set from the device as the
                       ' dialog opens.
                       Assert.Equal(256, pwm.HSc_PWM1.Minimum)
                       Assert.Equal("64535", pwm.lbl_PWM1.Text)
                   End Sub)
        ' Among the sent commands are data 0000, which is Hex(0) padded to four digits, and a
        ' command with an empty data part.
        Assert.Contains("400450AF01FE02 " & Hex(0).PadLeft(4, "0"c), dev.Log())
        Assert.Contains("4001906F01FE00 ", dev.Log())
    End Sub

End Class
