Imports System.IO
Imports Solrerex_Applic
Imports BR = Solrerex_Applic.Basic_Routines

''' <summary>
''' Each test starts the main window through Main001, in demo mode or with a DeviceFile. The
''' DeviceFile's SetValue entries give the replies to queries, and its Log lists the commands sent.
''' The test then drives menu items and dialogs and checks the shared Basic_Routines state.
''' </summary>
Public Class AcquisitionTests

    <Fact>
    Public Sub DemoMode_StartBreakContinueAndErase()
        ' With the multiplexer on, both detectors' demo spectra grow.
        Dim main As MdiMain = Main001(Nothing, Function(ini) ini.Replace("Multiplexer=0", "Multiplexer=-1"))
        ' Start opens a question, and Answer gives Yes as the reply while the click runs.
        Answer(Sub() main.TSM_Acqu_Start.PerformClick(), Yes)
        ' Pump gives the running acquisition time to fill the spectra before their sums are
        ' checked.
        Pump(1500)
        Assert.True(BR.DAQ_FLG)
        ' Skip(1) leaves channel 0 out of the sum, so only channels from 1 upward count.
        Assert.True(BR.raw_data(1).Skip(1).Sum() > 0)
        Assert.True(BR.raw_data(2).Skip(1).Sum() > 0)
        main.TSM_Acqu_Break.PerformClick()
        ' After Break the status is 2 and Continue is enabled; a run restarted through the toolbar
        ' button shows status 1 instead.
        Assert.Equal(2, BR.daq_status)
        Assert.True(main.TSM_Acqu_Cont.Enabled)
        main.TSM_Acqu_Cont.PerformClick()
        Assert.True(BR.DAQ_FLG)
        main.TSM_Acqu_Break.PerformClick()
        Answer(Sub() main.TSM_Acqu_Erase_PSD1.PerformClick(), Yes)
        Assert.Equal(0, BR.raw_data(1).Skip(1).Sum())
    End Sub

    <Fact>
    Public Sub DemoMode_RestartButtonRestartsTheRun()
        ' Main001 without arguments starts in demo mode, with no device file.
        Dim main As MdiMain = Main001()
        Answer(Sub() main.TSM_Acqu_Start.PerformClick(), Yes)
        main.TSM_Acqu_Break.PerformClick()
        Assert.Equal(2, BR.daq_status)
        ' Restart takes two steps: the menu item, confirmed with Yes, only shows the toolbar
        ' button, and the button click starts the run again.
        Answer(Sub() main.TSM_Acqu_RestartButton.PerformClick(), Yes)
        Assert.True(main.TSB_Restart.Visible)
        main.TSB_Restart.PerformClick()
        Assert.Equal(1, BR.daq_status)
        Assert.True(BR.DAQ_FLG)
    End Sub

    <Fact>
    Public Sub Device_AttachReadsFirmwareMemoryAndHardwareParameters()
        ' Attaching a DeviceFile makes the program read the serial, the high-voltage module flag
        ' and its maximum at startup, before any menu is used.
        Dim main As MdiMain = Main001(New DeviceFile())
        Assert.True(BR.DEV_FLG)
        Assert.Equal("00000000000000002612010000118466", BR.Serial_No)
        Assert.True(BR.HVM_FLG)
        Assert.Equal(4000, BR.max_hv)
        Assert.Equal(" USB Attached", main.TSS_lbl_USB.Text)
        WithDialog(Sub() main.TSM_HelpAbout.PerformClick(),
                   Sub(f)
                       Dim about As About = DirectCast(f, About)
                       Assert.Equal("FW-Release: 2.52 (FRAM)", about.lbl_FW_revision.Text)
                       ' The about box shows the last 16 digits of the serial in four groups of
                       ' four.
                       Assert.Contains("2612-0100-0011-8466", about.lbl_serno.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Device_StartSendsItsSequenceAndShowsTheDeviceSpectrum()
        Dim dev As New DeviceFile()
        ' The device keeps a run that stops on its sum of counts, which gets the longest time preset.
        dev.SetValue("C003639C01FE01", "03")
        ' The replies must be set before Main001, because the device is read while the main window
        ' starts; the status is 0 before Start.
        Dim main As MdiMain = Main001(dev)
        Assert.Equal(0, BR.daq_status)
        ' A status reply that is no hex byte is passed over.
        dev.SetValue("C00310EF01FE01", "XX")
        Answer(Sub() main.TSM_Acqu_Start.PerformClick(), Yes)
        Pump(1500)
        ' Log returns the sent commands as text lines; each Contains below checks that a line is
        ' present, not the order of sending.
        Dim log As String() = dev.Log()
        Assert.Contains("400110EF03FC00 ", log)
        Assert.Contains("400210EF01FE00 ", log)
        Assert.Contains("400110EF01FE00 ", log)
        ' The time preset is sent as Hex(MAX_TIME), padded with zeros to eight hex digits.
        Assert.Contains("400410EF01FE04 " & Hex(BR.MAX_TIME).PadLeft(8, "0"c), log)
        ' The device now reports a running acquisition; its spectrum is read at each refresh.
        dev.SetValue("C00320DF01FE20", "0000000000000000E02E0000F82A00000429000070170000A816000001000000")
        ' In the comma-separated status for detector 1, the value 6000 is the one RealTime(0)
        ' reports below.
        dev.SetValue("PSD1_STATUS", "0,0,1000,0,0,0,12000,11000,10500,6000,5800,1")
        Pump(1500)
        Assert.True(BR.DAQ_FLG)
        Assert.Equal(5050, BR.raw_data(1)(300))
        Assert.Equal(6000, BR.RealTime(0))
        ' Replacing the bins with 600 sevens and pumping again shows that the spectrum is reread
        ' at each refresh rather than kept: channel 300 goes from 5050 to 7.
        dev.SetValue("PSD1_BINS", String.Join(",", Enumerable.Repeat("7", 600)))
        Pump(1500)
        Assert.Equal(7, BR.raw_data(1)(300))
    End Sub

    <Fact>
    Public Sub Device_MeasurementSettingsSendBinsAndMultiplexerShares()
        Dim dev As New DeviceFile()
        ' A two-detector device: multiplexer flag set, shares 3:1.
        dev.SetValue("C00332CD01FE05", "F05F28030A")
        dev.SetValue("C00350AF01FE02", "0301")
        Dim main As MdiMain = Main001(dev)
        ' Opening the measurement settings and cancelling still leaves mux_psd2_active at 1, and
        ' the 0301 shares read from the device are sent back unchanged.
        Answer(Sub() main.TSM_Set_Measurement.PerformClick(), OnForm(Of DAQ_Settings)(Sub(d) d.Button_Cancel.PerformClick()))
        Assert.Equal(1, BR.mux_psd2_active)
        Assert.Contains("400410EF02FD02 0301", dev.Log())
        ' An emptied preset box keeps the stored preset, also when a share slider moves.
        Answer(Sub() main.TSM_Set_Measurement.PerformClick(),
               OnForm(Of DAQ_Settings)(Sub(d)
                                           ' RB_PSD1_2k selects 2048 bins for detector 1.
                                           d.RB_PSD1_2k.Checked = True
                                           d.txt_preset.Text = ""
                                           d.HSc_Det2.Value = 2
                                           d.Button_Ok.PerformClick()
                                       End Sub), Yes)
        Assert.Equal(2048, BR.PSD1_Bins)
        Assert.Contains("400430CF01FE01 34", dev.Log())
        ' After Ok the display refresh timer runs again.
        Assert.True(main.Timer_Refresh.Enabled)
        Assert.Equal(100UI, BR.StopTime)
    End Sub

    ' A protocol file other than *.mtc gives the stop mode after the separator of its second line.
    <Theory>
    <InlineData("proto.mtc", 1, "No,Type,Idle,Preset", "1,1,10,500", "2,1,20,600", "3,1,30,700")>
    <InlineData("proto.txt", 2, "Protocol demo", "Stop;2", "Idle;Preset", "10;500", "20;600", "30;700")>
    Public Sub Device_ProtocolFileLoadsIntoMeasurementSettings(ByVal name As String, ByVal stopMode As Integer, ByVal ParamArray lines() As String)
        Dim dev As New DeviceFile()
        Dim main As MdiMain = Main001(dev)
        ' The protocol file is written into the device file's folder, and FileDialogAnswer later
        ' points the file dialog at it.
        Dim mtc As String = Path.Combine(Path.GetDirectoryName(dev.Path), name)
        File.WriteAllLines(mtc, lines)
        Dim frames As String = Nothing
        Answer(Sub() main.TSM_Set_Measurement.PerformClick(),
               OnForm(Of DAQ_Settings)(Sub(d)
                                           d.TabCtrlDAQ.SelectedTab = d.TabMulti
                                           d.MultiLoad.PerformClick()
                                           ' These are read while the dialog is still open:
                                           ' MultiLoad fills the first and last frame numbers, 1
                                           ' and 3 for the three data rows.
                                           frames = d.txt_Multi1.Text & "-" & d.txt_Multi2.Text
                                           d.Button_Cancel.PerformClick()
                                       End Sub),
               FileDialogAnswer(mtc),
               OnForm(Of File_Select)(Sub(fs) fs.Button_Ok.PerformClick(), Function(fs) fs.FileListBox.SelectedItem IsNot Nothing AndAlso Not BoxOpen()),
               Yes)
        Assert.Equal("1-3", frames)
        ' multi_par counts frames from 0, with column 0 for Idle and column 1 for Preset: the
        ' second frame idles 20 and the third has preset 700 in both formats. The values stay set
        ' although the dialog was cancelled.
        Assert.Equal(20, BR.multi_par(1, 0))
        Assert.Equal(700, BR.multi_par(2, 1))
        ' The .mtc file gives stop mode 1; the text file gives the 2 that follows the ';' in
        ' "Stop;2".
        Assert.Equal(stopMode, BR.StopMode)
    End Sub

    <Fact>
    Public Sub Device_MultiDaqRefusesWrongFramesAndSendsThePresetsForStartByTrigger()
        Dim dev As New DeviceFile()
        Dim main As MdiMain = Main001(dev)
        Dim mtc As String = Path.Combine(Path.GetDirectoryName(dev.Path), "proto.mtc")
        File.WriteAllLines(mtc, {"No,Type,Idle,Preset", "1,1,10,500", "2,1,20,600", "3,1,30,700"})
        Dim refused As Integer = 0
        Answer(Sub() main.TSM_Set_Measurement.PerformClick(),
               OnForm(Of DAQ_Settings)(Sub(d)
                                           d.TabCtrlDAQ.SelectedTab = d.TabMulti
                                           d.MultiLoad.PerformClick()
                                           ' The four pairs are an empty last frame, a last frame
                                           ' of 300 beyond the three rows, a first frame after the
                                           ' last, and the valid 1 to 3. Only the last pair
                                           ' passes, so three refusals are counted.
                                           For Each frames In {({"1", ""}), ({"1", "300"}), ({"3", "1"}), ({"1", "3"})}
                                               d.txt_Multi1.Text = frames(0)
                                               d.txt_Multi2.Text = frames(1)
                                               ' Trigger input 2 is checked before every Ok, so the
                                               ' accepted settings start the run by trigger.
                                               d.ChkBox_InpTrg2.Checked = True
                                               d.Button_Ok.PerformClick()
                                           Next
                                       End Sub),
               FileDialogAnswer(mtc),
               OnForm(Of File_Select)(Sub(fs) fs.Button_Ok.PerformClick(), Function(fs) fs.FileListBox.SelectedItem IsNot Nothing AndAlso Not BoxOpen()),
               Function(f)
                   ' Only message boxes captioned " Invalid Parameter" are counted and closed
                   ' here; returning False leaves any other form unhandled by this answer.
                   If f.GetType().Name <> "MessageBoxForm" OrElse f.Text <> " Invalid Parameter" Then Return False
                   refused += 1
                   f.Close()
                   Return True
               End Function,
               Yes)
        Assert.Equal(3, refused)
        ' After Start, the presets 500, 600 and 700 are sent as 50000, 60000 and 70000, each in
        ' eight hex digits: 0000C350, 0000EA60 and 00011170.
        Answer(Sub() main.TSM_Acqu_Start.PerformClick(), Yes)
        ' One preset a frame, in 1/100 s, after the 4-byte header.
        Assert.Contains(dev.Log(), Function(l) l.StartsWith("4004609F01FE10 ") AndAlso l.EndsWith("0000C3500000EA6000011170"))
    End Sub

    <Fact>
    Public Sub Device_HighVoltageIsReadAndSet()
        Dim dev As New DeviceFile()
        ' The reply holds 65535 minus the voltage, so Hex(64335) is shown as 1200 Volt.
        dev.SetValue("C003718E01FE02", Hex(65535 - 1200))
        Dim main As MdiMain = Main001(dev)
        Dim shown As String = Nothing
        Answer(Sub() main.TSM_Set_HV.PerformClick(),
               OnForm(Of HV_Adjust)(Sub(hv)
                                        shown = hv.lbl_act_hv1.Text
                                        ' The reply is changed to match 1000 V before Set, so a
                                        ' reread after setting agrees with the slider.
                                        dev.SetValue("C003718E01FE02", Hex(65535 - 1000))
                                        hv.HSC_hvs1.Value = 1000
                                        hv.Button_Set.PerformClick()
                                        hv.Button_Close.PerformClick()
                                    End Sub))
        Assert.Equal("Actual High-Voltage at: 1200 Volt", shown)
        ' Setting 1000 sends FC17, which is 64535 = 65535 − 1000, with one command and 03E8, which
        ' is 1000 itself, with another.
        Assert.Contains("4004708F01FE02 FC17", dev.Log())
        Assert.Contains("4004718E01FE02 03E8", dev.Log())
    End Sub

    ' 69968 data bytes (over 64 KB) and 100 bytes, which leave no middle block, in records of up to 16 bytes;
    ' the last byte is type 6 / major 2, the one before minor 0x40.
    <Theory>
    <InlineData(69968, 1094, "18")>
    <InlineData(100, 2, "2C")>
    Public Sub Device_FirmwareUpdateSendsTheImageBlockByBlock(ByVal size As Integer, ByVal blocks As Integer, ByVal last As String)
        Dim dev As New DeviceFile()
        ' Read the same way as 65535 minus the voltage, FFFF makes the high voltage read 0 V.
        dev.SetValue("C003718E01FE02", "FFFF")
        Dim main As MdiMain = Main001(dev)
        Dim h86 As String = Path.Combine(Path.GetDirectoryName(dev.Path), "fw.h86")
        Dim lines As New List(Of String)
        For a As Integer = 0 To size - 1 Step 16
            Dim n As Integer = Math.Min(16, size - a)
            ' Each byte is k Mod 251 in two hex digits, except the last two positions, which get
            ' 40 and 62.
            Dim data As String = String.Concat(Enumerable.Range(a, n).Select(Function(k) If(k = size - 2, "40", If(k = size - 1, "62", (k Mod 251).ToString("X2")))))
            ' Each record is ':' followed by the count, a four-digit address, type 00, the data
            ' and 00. Mod 65536 wraps the address, so byte 65536 of the 69968 starts again at
            ' 0000.
            lines.Add(":" & n.ToString("X2") & (a Mod 65536).ToString("X4") & "00" & data & "00")
        Next
        ' This is the end-of-file record of the Intel HEX format.
        lines.Add(":00000001FF")
        File.WriteAllLines(h86, lines)
        Dim progress As Integer = 0
        Answer(Sub() main.TSM_Set_FWUpdate.PerformClick(), Yes, FileDialogAnswer(h86),
               Function(f)
                   ' Samples the progress bar whenever the firmware dialog is seen and keeps the
                   ' largest value; returning False leaves the dialog running.
                   If TypeOf f Is DLGFirmware Then progress = Math.Max(progress, DirectCast(f, DLGFirmware).ProgressBar1.Value)
                   Return False
               End Function)
        ' Only the block transfer commands are kept from the log.
        Dim sent As String() = dev.Log().Where(Function(l) l.StartsWith("4004B04F01FE")).ToArray()
        Assert.Equal(blocks, sent.Length)
        ' The first block carries the block count in four hex digits: 1094 gives 0446 and 2 gives
        ' 0002.
        Assert.StartsWith("4004B04F01FE40 " & blocks.ToString("X4"), sent(0))
        Assert.StartsWith("4004B04F01FE" & last & " ", sent(blocks - 1))
        ' With only a first and a last block, as for 100 bytes, the progress bar is never seen
        ' above 0.
        Assert.Equal(blocks > 2, progress > 0)
        Assert.Equal("Firmware-Update successfully finished", main.TSS_lbl_info.Text)
    End Sub

    <Fact>
    Public Sub Device_HardwareResetSendsItsCommand()
        Dim dev As New DeviceFile()
        dev.SetValue("C003718E01FE02", "FFFF")
        Dim main As MdiMain = Main001(dev)
        Answer(Sub() main.TSM_Set_HWReset.PerformClick(), Yes)
        ' The reset command is logged with an empty data part, hence the trailing space.
        Assert.Contains("4002906F01FE00 ", dev.Log())
    End Sub

End Class
