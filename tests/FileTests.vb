Imports System.IO
Imports Solrerex_Applic
Imports BR = Solrerex_Applic.Basic_Routines

''' <summary>
''' xUnit builds a new instance for each test, so every test gets its own GUID-named temp folder
''' from the constructor.
''' </summary>
Public Class FileTests

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    ''' <summary>
    ''' Returns the full path, which the file dialog answers need.
    ''' </summary>
    Private Function Write(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p As String = Path.Combine(dir, name)
        File.WriteAllLines(p, lines)
        Return p
    End Function

    <Fact>
    Public Sub OpenRawData_MarkedFilesOpenAsTheirType()
        Dim main As MdiMain = Main001()
        ' The leading -1 line is not data: six values give max_chan 6, fill channels 1 to 6, and
        ' the .egy file loads as data type 1.
        Dim egy As Integer = OpenFile(main.TSM_FileOpenDAQ, Write("a.egy", "-1", "10", "20", "35", "50", "35", "20"))
        Assert.StartsWith("Loaded DAQ-Data from PSD1: ", BR.graphs(egy).Text)
        Assert.Equal(6, BR.child_property(egy).max_chan)
        Assert.Equal(1, BR.child_property(egy).data_typ)
        Assert.Equal({10, 20, 35, 50, 35, 20}, BR.raw_data(egy).Skip(1).Take(6))
        ' The -2 line splits the file in two. Values after it go to the returned window, titled
        ' PSD2, and values before it go to the window just below it, pos - 1.
        Dim pos As Integer = OpenFile(main.TSM_FileOpenDAQ, Write("b.pos", "-1", "1", "2", "3", "-2", "4", "5", "6"))
        Assert.StartsWith("Loaded DAQ-Data from PSD2: ", BR.graphs(pos).Text)
        Assert.Equal({4, 5, 6}, BR.raw_data(pos).Skip(1).Take(3))
        Assert.Equal({1, 2, 3}, BR.raw_data(pos - 1).Skip(1).Take(3))
        ' A dot in a folder name does not decide the format: the values preview lists the lines.
        Dim dotted As String = Path.Combine(Directory.CreateDirectory(Path.Combine(dir, "old.b")).FullName, "d.egy")
        File.WriteAllLines(dotted, {"-1", "7"})
        File.WriteAllText(Path.ChangeExtension(dotted, ".inf"), "test spectrum")
        Dim shown As String = Nothing
        ' The File_Select step waits until its list has a selection and no message box or file
        ' dialog is open.
        Answer(Sub() main.TSM_FileOpenDAQ.PerformClick(), FileDialogAnswer(dotted),
               OnForm(Of File_Select)(Sub(fs)
                                          ' Both options are set before the info text is read; the
                                          ' preview is expected to begin with the file's first
                                          ' line, -1, and Escape closes the form without loading.
                                          fs.RB_Text.Checked = True
                                          fs.RB_Data.Checked = True
                                          shown = fs.txt_Info.Text
                                          fs.Button_ESC.PerformClick()
                                      End Sub, Function(fs) fs.FileListBox.SelectedItem IsNot Nothing AndAlso Not BoxOpen()))
        Assert.StartsWith("-1", shown)
    End Sub

    <Fact>
    Public Sub OpenRawData_UnknownExtensionTakesTheTypeChosenInExtDataDef()
        Dim main As MdiMain = Main001()
        ' .dat is not one of the marked types, so ExtDataDef asks for source and type; choosing
        ' POS gives data type 2, and the leading "0" line is not loaded as a channel.
        Dim idx As Integer = OpenFile(main.TSM_FileOpenDAQ, Write("c.dat", "0", "10", "20", "30"),
                                  OnForm(Of ExtDataDef)(Sub(x)
                                                            x.RB_Src_PSD1.Checked = True
                                                            x.RB_Typ_POS.Checked = True
                                                            x.Button_Ok.PerformClick()
                                                        End Sub))
        Assert.Equal(2, BR.child_property(idx).data_typ)
        Assert.Equal({10, 20, 30}, BR.raw_data(idx).Skip(1).Take(3))
    End Sub

    <Fact>
    Public Sub OpenRawData_UnreadableFileIsReportedAndTheDialogStays()
        Dim main As MdiMain = Main001()
        ' The "x" where a count belongs makes the file unreadable.
        Dim file As String = Write("bad.egy", "-1", "x")
        Dim caption As String = Nothing
        Dim stayed As Boolean = False
        ' Any message box is closed, and a caption starting with " Load" is kept for the check
        ' below.
        Answer(Sub() main.TSM_FileOpenDAQ.PerformClick(), FileDialogAnswer(file),
               Function(f)
                   If f.GetType().Name <> "MessageBoxForm" Then Return False
                   If f.Text.StartsWith(" Load") Then caption = f.Text
                   f.Close()
                   Return True
               End Function,
               OnForm(Of File_Select)(Sub(fs)
                                          fs.Button_Ok.PerformClick()
                                          ' After OK on the bad file the selection form is
                                          ' expected to stay open; Escape then closes it so that
                                          ' Answer can return.
                                          stayed = Not fs.IsDisposed
                                          If stayed Then fs.Button_ESC.PerformClick()
                                      End Sub, Function(fs) fs.FileListBox.SelectedItem IsNot Nothing AndAlso Not BoxOpen()))
        Assert.Equal(" Load DAQ-File", caption)
        Assert.True(stayed)
        ' A cancelled file dialog opens nothing, and the next open works.
        Answer(Sub() main.TSM_FileOpenDAQ.PerformClick(), FileDialogAnswer(Nothing))
        ' OpenFile returns -1 when no live window title names the file, so a result above 0 also
        ' rules out window 0.
        Assert.True(OpenFile(main.TSM_FileOpenDAQ, Write("good.egy", "-1", "5", "6")) > 0)
    End Sub

    <Fact>
    Public Sub SaveAs_DemoSpectrumOpensAgainUnchanged()
        Dim main As MdiMain = Main001()
        ' Channel k of window 1 gets k Mod 97, so channel 100 holds 3; that pattern must survive
        ' the save and reload.
        For k As Integer = 1 To BR.child_property(1).max_chan
            BR.raw_data(1)(k) = k Mod 97
        Next
        BR.graphs(1).Activate()
        Pump()
        ' Save As works on the active child, and Tag 1 confirms that window 1 is active.
        Assert.Equal(1, CInt(main.ActiveMdiChild.Tag))
        ' target has no extension; the save adds .inf and .egy beside it, as the checks read them.
        Dim target As String = Path.Combine(dir, "saved")
        Answer(Sub() main.TSM_FileSaveAs.PerformClick(),
               OnForm(Of File_Select)(Sub(fs)
                                          ' The comment text is expected at the end of the .inf
                                          ' file.
                                          fs.txt_Comment.Text = "User Comments: run 7"
                                          fs.Button_Ok.PerformClick()
                                      End Sub),
               FileDialogAnswer(target))
        Assert.Contains("Data-Type from INI-File is Energy", File.ReadAllText(target & ".inf"))
        Assert.EndsWith("run 7", File.ReadAllText(target & ".inf").TrimEnd())
        Dim idx As Integer = OpenFile(main.TSM_FileOpenDAQ, target & ".egy")
        Assert.Equal(BR.child_property(1).max_chan, BR.child_property(idx).max_chan)
        ' Skip(1) leaves channel 0 out, and the first 1024 channels of both windows are compared.
        Assert.Equal(BR.raw_data(1).Skip(1).Take(1024), BR.raw_data(idx).Skip(1).Take(1024))
    End Sub

    <Fact>
    Public Sub CalculatedData_OpensAtChannelOneAndSavesBackUnchanged()
        Dim main As MdiMain = Main001()
        ' The header beside t.acd gives a sum of 150, which equals 0 + 10 + 50 + 50 + 40 and is
        ' shown as sum_cts.
        Write("t.hdr", "Information on Calculated Data:", "Data are from Detector-No.:  1", "Data are of Type: Energy",
              "Minimum of Data:  0", "Maximum of Data:  50", "Sum over all Data: 150", "Calculation History:")
        ' The 32 leading zero lines are not channels: only the five values after them load, as
        ' channels 1 to 5.
        Dim acd As String = Write("t.acd", Enumerable.Repeat("0", 32).Concat({"0", "10", "50", "50", "40"}).ToArray())
        Dim idx As Integer = OpenFile(main.TSM_FileCalc, acd)
        Assert.StartsWith("Calculated Data: ", BR.graphs(idx).Text)
        Assert.Equal(5, BR.child_property(idx).max_chan)
        Assert.Equal({0, 10, 50, 50, 40}, BR.raw_data(idx).Skip(1).Take(5))
        Assert.Equal(150, BR.child_property(idx).sum_cts)
        ' Another file chosen in the list brings its own header.
        Write("u.hdr", "Information on Calculated Data:", "Data are from Detector-No.:  1", "Data are of Type: Energy",
              "Minimum of Data:  0", "Maximum of Data:  7", "Sum over all Data: 14", "Calculation History:")
        ' u.hdr's sum of 14 is 7 + 7, so it differs from t's header.
        Dim other As String = Write("u.acd", Enumerable.Repeat("0", 32).Concat({"7", "7"}).ToArray())
        ' The dialog opens on t.acd, and the list selection is moved to u.acd before OK; the
        ' window naming u.acd must carry u's header sum.
        Answer(Sub() main.TSM_FileCalc.PerformClick(), FileDialogAnswer(acd),
               OnForm(Of File_Select)(Sub(fs)
                                          fs.FileListBox.SelectedItem = other
                                          fs.Button_Ok.PerformClick()
                                      End Sub, Function(fs) fs.FileListBox.SelectedItem IsNot Nothing AndAlso Not BoxOpen()), CloseMessages)
        Pump()
        ' FindLastIndex picks the newest live window whose title names u.acd.
        Assert.Equal(14, BR.child_property(Array.FindLastIndex(BR.graphs, Function(g) g IsNot Nothing AndAlso Not g.IsDisposed AndAlso g.Text.Contains(other))).sum_cts)
        ' Window 0 holds a calculation's result; saving it writes .hdr and .acd, which open again unchanged.
        BR.graphs(idx).Activate()
        Pump()
        ' The smoothed result lands in window 0, which is then made active and saved.
        Answer(Sub() main.TSM_Smoothing.PerformClick(), OnForm(Of Smooth)(Sub(s) s.Button_Ok.PerformClick()))
        BR.graphs(0).Activate()
        Pump()
        Dim target As String = Path.Combine(dir, "calc")
        Answer(Sub()
                   main.TSM_FileSaveAs.PerformClick()
                   ' The save can finish after the click returns, so the action pumps for up to 10
                   ' seconds until the .acd file exists; Answer's timer keeps handling dialogs
                   ' during that time.
                   PumpUntil(Function() File.Exists(target & ".acd"), 10)
               End Sub,
               OnForm(Of File_Select)(Sub(fs) fs.Button_Ok.PerformClick()), FileDialogAnswer(target))
        Pump()
        Assert.Contains("Information on Calculated Data:", File.ReadAllText(target & ".hdr"))
        Dim again As Integer = OpenFile(main.TSM_FileCalc, target & ".acd")
        Assert.Equal(BR.child_property(0).max_chan, BR.child_property(again).max_chan)
        ' The first five channels of window 0 and of the reopened file must match.
        Assert.Equal(BR.raw_data(0).Skip(1).Take(5), BR.raw_data(again).Skip(1).Take(5))
    End Sub

    <Fact>
    Public Sub MultiDaq_EndSavesEveryFrame()
        Dim dev As New DeviceFile()
        ' This reply is in place before Main001 starts, so the program reads it while it starts
        ' up.
        dev.SetValue("C00353AC01FE02", "0103")
        ' Main001 sets USB_DEVICE_FILE only while starting, so this run attaches to dev instead of
        ' running in demo mode.
        Dim main As MdiMain = Main001(dev)
        Dim target As String = Path.Combine(dir, "run")
        ' The device reports a finished multi-measurement (status 20); the program asks where to save it.
        dev.SetValue("C00320DF01FE20", "0000000000000000E02E0000F82A00000429000070170000A816000014000000")
        ' The action only pumps until the third frame file exists; the program's own polling
        ' raises the dialogs, which the steps answer.
        Answer(Sub() PumpUntil(Function() File.Exists(target & "_003.egy")),
               OnForm(Of File_Select)(Sub(fs) fs.Button_Ok.PerformClick()), FileDialogAnswer(target))
        Pump()
        Assert.True(File.Exists(target & ".inf"))
        Dim frame As String() = File.ReadAllLines(target & "_003.egy")
        Assert.Equal("-1", frame(0))
        Assert.Equal("5050", frame(300))
    End Sub

End Class
