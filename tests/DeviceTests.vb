Imports Solrerex_Applic
Imports BR = Solrerex_Applic.Basic_Routines

Public Class DeviceTests

    <Fact>
    Public Sub Solrerex_UsbCtrlTrans_ReadsRepliesAndLogsWrites()
        ' Each DeviceFile is a fresh copy of the example device file in its own temp folder, so
        ' values and the write log from other tests don't carry over.
        Dim dev As New DeviceFile()
        BR.CtrlPipe = dev.Device().GetpPipesList()(0)
        ' DEV_FLG is shared module state, so it is set only inside the Try and cleared in Finally;
        ' a failing assertion then can't leave later tests running against the device.
        BR.DEV_FLG = True
        Try
            Assert.Equal("6234", BR.USB_Ctrl_Trans("C00331CE01FE02", ""))
            Assert.Equal("0000", BR.USB_Ctrl_Trans("C00399AA01FE02", ""))
            Assert.Equal("Ok", BR.USB_Ctrl_Trans("400430CF01FE01", "43"))
            ' The same write with empty data is expected to fail, and it leaves nothing in the
            ' log.
            Assert.Equal("Ctrl_Error", BR.USB_Ctrl_Trans("400430CF01FE01", ""))
        Finally
            BR.DEV_FLG = False
        End Try
        ' Only the successful write is logged, as its request string and its data joined by a
        ' space.
        Assert.Equal({"400430CF01FE01 43"}, dev.Log())
        ' With DEV_FLG cleared, the same read answers "No_HW" instead of reaching the pipe.
        Assert.Equal("No_HW", BR.USB_Ctrl_Trans("C00331CE01FE02", ""))
    End Sub

    <Fact>
    Public Sub ElbeZa_UsbCtrlTrans_ReadsRepliesAndLogsWrites()
        Dim dev As New DeviceFile()
        ElbeZa.General.CtrlPipe = dev.Device().GetpPipesList()(0)
        ElbeZa.General.DEV_FLG = True
        Try
            Assert.Equal("00000000000000002612010000118466", ElbeZa.General.USB_Ctrl_Trans("C00343BC02FD10"))
            Assert.Equal("Ok", ElbeZa.General.USB_Ctrl_Trans("4004C03F01FE02", "00FF"))
        Finally
            ElbeZa.General.DEV_FLG = False
        End Try
        Assert.Equal({"4004C03F01FE02 00FF"}, dev.Log())
    End Sub

    <Fact>
    Public Sub TransferPsd1_TurnsTheDataBlockIntoStatusWordsAndBins()
        Main001()
        Dim dev As New DeviceFile()
        ' Word 5: 3 frames, frame field 200 (the upper half of its byte) and idle time 40000.
        dev.SetValue("PSD1_STATUS", "0,0,5,1," & (3 * 2 ^ 24 + 200 * 2 ^ 16 + 40000) & ",0,12000,11000,10500,6000,5800,1")
        Dim pipes = dev.Device().GetpPipesList()
        BR.CtrlPipe = pipes(0)
        BR.DataPipe = pipes(1)
        BR.DEV_FLG = True
        ' The array runs from 0 to window 1's max_chan, so it can hold every channel of that
        ' window.
        Dim data(BR.child_property(1).max_chan) As Integer
        Try
            BR.Transfer_PSD1(data)
        Finally
            BR.DEV_FLG = False
        End Try
        ' Before its read, Transfer_PSD1 sends exactly one control write, and that write carries
        ' empty data.
        Assert.Equal({"400120DF01FE00 "}, dev.Log())
        Assert.Equal(0, data(12))
        Assert.Equal(50, data(13))
        Assert.Equal(5050, data(300))
        Assert.Equal(5050, BR.child_property(1).max_y)
        Assert.Equal(6000, BR.RealTime(0))
        Assert.Equal(12000, BR.ADC_Rate(0))
        Assert.Equal(1, BR.daq_status)
        ' The expected frame number 201 is one more than the frame field of 200 packed into word
        ' 5.
        Assert.Equal({3, 201, 40000}, {BR.TotalNoFrames, BR.ActFrameNo, BR.IdleTime})
        Assert.Equal(4294967296.0, CDbl(BR.child_property(1).sum_cts))
    End Sub

End Class
