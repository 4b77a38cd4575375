Imports System.IO
Imports Solrerex_Applic
Imports BR = Solrerex_Applic.Basic_Routines

''' <summary>
''' Each test starts the program through Main001, opens made-up spectra and works an analysis dialog
''' or fit mode. It then checks result labels, the ini file or the shared arrays of Basic_Routines
''' and Math_Defs.
''' </summary>
Public Class AnalysisTests

    ''' <summary>512 channels of 500 + 400 sin(2 pi k / 32): period 32 channels.</summary>
    Private Function Sine() As IEnumerable(Of Integer)
        ' CInt rounds each value, so counts run from 100 to 900. Maxima fall where sin is 1, at k
        ' = 8 + 32n: 8, 40, 72 and so on up to 488, the last below 512.
        Return Enumerable.Range(1, 512).Select(Function(k) CInt(500 + 400 * Math.Sin(2 * Math.PI * k / 32)))
    End Function

    <Fact>
    Public Sub SavitzkyGolay_RightPointsLookAhead()
        Dim main As MdiMain = Main001()
        ' A step from 0 to 30 at channel 100.
        OpenSpectrum(main, Enumerable.Range(1, 200).Select(Function(k) If(k < 100, 0, 30)))
        Answer(Sub() main.TSM_Smoothing.PerformClick(),
               OnForm(Of Smooth)(Sub(s)
                                     ' Tab 2 holds the Savitzky-Golay settings. With 0 points on
                                     ' the left and 2 on the right, each result uses only its own
                                     ' channel and the next two.
                                     s.TabControl1.SelectedIndex = 2
                                     s.CmB_Order.SelectedIndex = 0
                                     s.HScB_SG_PtsL.Value = 0
                                     s.HScB_SG_PtsR.Value = 2
                                     s.Button_Ok.PerformClick()
                                 End Sub))
        ' The smoothed data open in a new window that becomes graphs(0), and raw_data(0) then
        ' holds them.
        Assert.StartsWith("Calculated Data:", BR.graphs(0).Text)
        ' Only a smoothing over the following channels rises before the step.
        Assert.True(BR.raw_data(0)(99) > BR.raw_data(0)(97))
        ' Channels 96 and 97 look ahead only into zeros, so they stay equal.
        Assert.Equal(BR.raw_data(0)(96), BR.raw_data(0)(97))
    End Sub

    <Fact>
    Public Sub CalibrateMarker_ReopensWithTheChosenUnitAndValue()
        Dim main As MdiMain = Main001()
        ' A wavelength typed and confirmed with Ok is saved.
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m)
                                         m.RB_Wavelen.Checked = True
                                         m.Text_Egy_Wlen.Text = "0.2"
                                         m.Button_Ok.PerformClick()
                                     End Sub))
        ' The value is read back from the ini file, not from the form, to show that Ok saved it.
        Assert.Equal(200000, Get_ini_para(BR.ini_path & "Solrerex.ini", 1, "ABSCISSA", "Lambda", 100000000, 1000))
        ' An energy left by validation keeps its decimals when the unit is chosen again.
        Dim shown As String = Nothing
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m)
                                         m.RB_Energy.Checked = True
                                         m.Text_Egy_Wlen.Text = "8.1"
                                         ' ValidateChildren runs the text box's validation, which
                                         ' formats 8.1 as 8.100; switching the unit to wavelength
                                         ' and back must not reformat it.
                                         m.ValidateChildren()
                                         m.RB_Wavelen.Checked = True
                                         m.RB_Energy.Checked = True
                                         shown = m.Text_Egy_Wlen.Text
                                         m.Button_Ok.PerformClick()
                                     End Sub))
        Assert.Equal("8.100", shown)
        Assert.Equal(5, BR.mark_mode)
        Dim unit As Boolean = False
        Dim value As String = Nothing
        ' Opening once and cancelling must not change what the next opening shows.
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m) m.Button_Cancel.PerformClick()))
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m)
                                         unit = m.RB_Energy.Checked
                                         value = m.Text_Egy_Wlen.Text
                                         m.Button_Ok.PerformClick()
                                     End Sub))
        Assert.True(unit)
        Assert.Equal("8.100", value)
        Assert.Equal(5, BR.mark_mode)
        ' The EgyPeak entry in the ini file matches the 8.100 kept through the cancel and the
        ' reopening.
        Assert.Equal(8100, Get_ini_para(BR.ini_path & "Solrerex.ini", 1, "ABSCISSA", "EgyPeak", 100000000, 100))
    End Sub

    ' Distance 100 mm over channel width 200 µm is a ratio below 1: OK asks for each detector, and
    ' only Yes to every question saves and closes.
    <Theory>
    <InlineData(True, False, "No", False)>
    <InlineData(False, True, "No", False)>
    <InlineData(True, True, "Yes", True)>
    Public Sub CalibrateMarker_AnOutlyingRatioIsSavedOnlyWhenConfirmed(ByVal low1 As Boolean, ByVal low2 As Boolean, ByVal reply As String, ByVal saved As Boolean)
        Dim main As MdiMain = Main001()
        Dim ini As String = BR.ini_path & "Solrerex.ini"
        Dim before As String = File.ReadAllText(ini)
        Dim asked As Integer = 0
        Dim stayed As Boolean
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m)
                                         ' In a single-line If, every statement after the colon
                                         ' also belongs to the If, so both sliders move only when
                                         ' low1 is set.
                                         If low1 Then m.HScB_Dist1.Value = 1000 : m.HScB_ChWdth1.Value = 20000
                                         If low2 Then m.HScB_Dist2.Value = 1000 : m.HScB_ChWdth2.Value = 20000
                                         m.Button_Ok.PerformClick()
                                         ' Reading Visible right after Ok tells whether Ok closed
                                         ' the form; if it stayed open, Cancel closes it.
                                         stayed = m.Visible
                                         If stayed Then m.Button_Cancel.PerformClick()
                                     End Sub),
               Function(f)
                   If f.GetType().Name <> "MessageBoxForm" Then Return False
                   asked += 1
                   ' The reply button is found by its text with the '&' mnemonic removed. Its
                   ' click is posted with BeginInvoke, so it runs after this function has returned
                   ' True.
                   f.BeginInvoke(Sub() f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = reply).PerformClick())
                   Return True
               End Function)
        ' With both ratios low the question is asked twice; with one low ratio it is asked once.
        Assert.Equal(If(low1 And low2, 2, 1), asked)
        ' The whole ini text is compared before and after to tell whether anything was saved.
        Assert.Equal(saved, File.ReadAllText(ini) <> before)
        Assert.Equal(Not saved, stayed)
    End Sub

    ''' <summary>
    ''' Drags with the given mouse button over the plot of a window from one channel to another;
    ''' the same channel twice is a click without a move.
    ''' </summary>
    Private Sub Drag(ByVal idx As Integer, ByVal button As MouseButtons, ByVal chan1 As Integer, ByVal chan2 As Integer)
        Dim child As Child = BR.graphs(idx)
        ' The channel maps linearly onto the plot width: with min_chan 0, max_chan 500 and a
        ' 1000-pixel plot, channel 150 lands at x = 300.
        Dim x = Function(chan As Integer) CInt((chan - BR.child_property(idx).min_chan) * child.PB_Plot.Width / (BR.child_property(idx).max_chan - BR.child_property(idx).min_chan))
        ' Down, move and up are sent in that order, with the move and the up at chan2.
        For Each ev In {New KeyValuePair(Of String, Integer)("PB_Plot_MouseDown", chan1), New KeyValuePair(Of String, Integer)("PB_Plot_MouseMove", chan2), New KeyValuePair(Of String, Integer)("PB_Plot_MouseUp", chan2)}
            If chan1 = chan2 AndAlso ev.Key = "PB_Plot_MouseMove" Then Continue For
            ' The mouse handlers of Child are not public, so they are called by reflection with
            ' PB_Plot as sender; y is fixed at 10.
            GetType(Child).GetMethod(ev.Key, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(child, {child.PB_Plot, New MouseEventArgs(button, 1, x(ev.Value), 10, 0)})
        Next
        ' Pump lets the events take effect before the caller reads the window's labels.
        Pump()
    End Sub

    <Fact>
    Public Sub FitData_PeakFunctionsFindTheCentre()
        ' Pearson VII with exponent 10, and no more than 20 iterations: a derivative off by a
        ' constant factor no longer converges in time.
        Dim main As MdiMain = Main001(edit:=Function(ini) ini.Replace("M_FACT=100", "M_FACT=1000").Replace("MAX_ITER=100", "MAX_ITER=20"))
        ' Five times the usual peak without its background: a Log-Normal width slope off by the width
        ' no longer converges there, and the Gauss fit is close enough for gammq's series branch.
        Dim idx As Integer = OpenSpectrum(main, Peak().Select(Function(v) (v - 20) * 5))
        ' The first six models are the symmetric ones; the two Log-Normal items are added only for
        ' the loop.
        Dim symmetric = {main.TSM_FitGaussianPeak, main.TSM_FitLorentzianPeak, main.TSM_FitGaussLorentz, main.TSM_FitLaplacePeak, main.TSM_FitLogisticPeak, main.TSM_FitPearsonVIIPeak}
        For Each item In symmetric.Concat({main.TSM_FitLogNormalLeft, main.TSM_FitLogNormRight})
            item.PerformClick()
            ' A right drag from channel 150 to 250 sets the fit range around the peak expected at
            ' 200.
            Drag(idx, MouseButtons.Right, 150, 250)
            Dim result As String = BR.graphs(idx).lbl_info3.Text
            ' The centre is the number after " at " in the info label, parsed with the invariant
            ' culture so that a '.' decimal point reads the same in any locale.
            Dim centre As Double = Double.Parse(Text.RegularExpressions.Regex.Match(result, " at ([0-9.]+)").Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
            ' The skewed Log-Normal models put their maximum a few channels beside a symmetric peak.
            Dim tolerance As Double = If(symmetric.Contains(item), 0.5, 5)
            Assert.InRange(centre, 200 - tolerance, 200 + tolerance)
            ' The data follow a Gauss peak, so that fit's goodness q is near 1.
            If item Is main.TSM_FitGaussianPeak Then Assert.Contains("q=100.0%", result)
            item.PerformClick()
        Next
        ' A straight line over the positive counts of a peak is a poor weighted fit: q near 0.
        main.TSM_FitLinearLine.PerformClick()
        ' The line fit uses the narrower range 185 to 215 around the peak top.
        Drag(idx, MouseButtons.Right, 185, 215)
        Assert.Contains("Goodness-of-Fit: 0.00", BR.graphs(idx).lbl_info3.Text)
        ' A right click without a drag fits nothing, and the display refresh goes on.
        Drag(idx, MouseButtons.Right, 200, 200)
        Assert.True(main.Timer_Refresh.Enabled)
        main.TSM_FitLinearLine.PerformClick()
    End Sub

    <Fact>
    Public Sub PeakFinder_ListsThePeaksUpToTheLastChannel()
        Dim main As MdiMain = Main001()
        OpenSpectrum(main, Sine())
        Dim found As String = Nothing
        Answer(Sub() main.TSM_PeakFinder.PerformClick(),
               OnForm(Of Calc_PeakF)(Sub(pf)
                                         pf.HSc_PeakW.Value = 16
                                         pf.Button_Calc.PerformClick()
                                         found = pf.lbl_Result.Text
                                         pf.Button_Cancel.PerformClick()
                                     End Sub))
        ' Only positive entries of peak_pos are counted, so entries of 0 are not peaks.
        Assert.Equal("Found " & Math_Defs.peak_pos.Count(Function(p) p > 0) & " Peaks in Spectrum", found)
        Assert.Contains(40, Math_Defs.peak_pos)
        Assert.Contains(488, Math_Defs.peak_pos)
        ' A higher shoulder that is no peak does not hide the peak beside it.
        OpenSpectrum(main, Peak().Select(Function(v, k) If(k >= 499, 2000, v)))
        Answer(Sub() main.TSM_PeakFinder.PerformClick(),
               OnForm(Of Calc_PeakF)(Sub(pf)
                                         pf.HSc_PeakW.Value = 16
                                         pf.Button_Calc.PerformClick()
                                         pf.Button_Cancel.PerformClick()
                                     End Sub))
        Assert.Contains(200, Math_Defs.peak_pos)
    End Sub

    <Fact>
    Public Sub Fourier_PeriodicInputPeaksAtItsFrequencyAndPhaseIsShown()
        Dim main As MdiMain = Main001()
        Dim idx As Integer = OpenSpectrum(main, Sine())
        ' The transform opens as graphs(0). 512 channels with a period of 32 hold 16 periods,
        ' which puts the largest value at 16.
        Answer(Sub() main.TSM_FourierFFTIFFT.PerformClick(), OnForm(Of Calc_FFTs)(Sub(f) f.Button_Ok.PerformClick()))
        Dim spectrum0 As Integer() = BR.raw_data(0)
        ' The search starts at channel 2 and covers max_chan − 1 channels, so channels 0 and 1 are
        ' left out.
        Assert.Equal(16, Enumerable.Range(2, BR.child_property(0).max_chan - 1).OrderByDescending(Function(j) spectrum0(j)).First())
        ' The sine window is activated again so that the phase run works on it, not on the
        ' transform.
        BR.graphs(idx).Activate()
        Pump()
        Answer(Sub() main.TSM_FourierFFTIFFT.PerformClick(),
               OnForm(Of Calc_FFTs)(Sub(f)
                                        f.RB_Phase.Checked = True
                                        f.Button_Ok.PerformClick()
                                    End Sub))
        Assert.True(main.Visible)
        Assert.StartsWith("Calculated Data:", BR.graphs(0).Text)
        ' A range that is no number is refused.
        Dim caption As String = Nothing
        Answer(Sub() main.TSM_FourierFFTIFFT.PerformClick(),
               OnForm(Of Calc_FFTs)(Sub(f)
                                        ' An empty range box holds no number; CloseMessage records
                                        ' the message box caption and closes it.
                                        f.Txt_Range.Text = ""
                                        f.Button_Ok.PerformClick()
                                    End Sub),
               CloseMessage(Sub(c) caption = c))
        Assert.Equal(" Invalid Parameter", caption)
    End Sub

    <Fact>
    Public Sub FitParameter_ShowsTheEquationImage()
        Dim main As MdiMain = Main001()
        Dim image As System.Drawing.Image = Nothing
        Answer(Sub() main.TSM_Set_FitPara.PerformClick(),
               OnForm(Of FitParameter)(Sub(fp)
                                           fp.RB_Equation.Checked = True
                                           fp.RB_Gauss.Checked = True
                                           image = fp.pic_graf.Image
                                           fp.Button_Cancel.PerformClick()
                                       End Sub))
        Assert.NotNull(image)
        ' The main window still has an active child after the dialog closes.
        Assert.NotNull(main.ActiveMdiChild)
    End Sub

    <Fact>
    Public Sub LatticeSpacing_FromTheMarkedPeak()
        Dim main As MdiMain = Main001()
        ' A new folder under the temp path, named by a fresh GUID, keeps the file apart from other
        ' runs.
        Dim file As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "saxs.pos")
        ' The first line is -1, followed by 512 counts. Each count is a base of 10 plus four
        ' Gaussians of height 500 and width 3 channels at 160, 210, 260 and 310, which are 50
        ' channels apart.
        IO.File.WriteAllLines(file, {"-1"}.Concat(Enumerable.Range(1, 512).Select(Function(k) CInt(10 + {160, 210, 260, 310}.Sum(Function(c) 500 * Math.Exp(-((k - c) / 3.0) ^ 2 / 2))).ToString())))
        ' Path.ChangeExtension gives saxs.inf beside the data file, holding the text lamellar.
        IO.File.WriteAllText(Path.ChangeExtension(file, ".inf"), "lamellar")
        ' OpenFile opens the file through the given menu item and returns the index of its window.
        Dim idx As Integer = OpenFile(main.TSM_FileOpenDAQ, file)
        BR.graphs(idx).Activate()
        Pump()
        main.TSM_Disp_Markers.PerformClick()
        ' With markers shown, a right click without a move at channel 160 sets marker 1 there.
        Drag(idx, MouseButtons.Right, 160, 160)
        Assert.Equal(160, BR.child_property(idx).marker(1))
        Dim spacing As String = Nothing
        Answer(Sub() main.TSM_Indexing.PerformClick(),
               OnForm(Of Indexing)(Sub(ix)
                                       ' The first lattice and the first order in each list are
                                       ' chosen.
                                       ix.ComBox_Lattice.SelectedIndex = 0
                                       ix.ComBox_Order.SelectedIndex = 0
                                       ix.Button_Ok.PerformClick()
                                       spacing = ix.lbl_DSpacing.Text
                                       ix.Button_Cancel.PerformClick()
                                   End Sub), CloseMessages)
        Assert.Equal("8.351nm", spacing)
    End Sub

End Class
