Imports System.IO
Imports Solrerex_Applic
Imports BR = Solrerex_Applic.Basic_Routines

Public Class DisplayTests

    <Fact>
    Public Sub DerivativeAndConvolution_GoToWindowZero()
        ' Main001 restarts the main form in demo mode with the shipped INI, so each test starts
        ' from the same windows.
        Dim main As MdiMain = Main001()
        Dim idx As Integer = OpenSpectrum(main, Peak())
        ' Answer clicks the menu item while a timer confirms the CalcDiff dialog, so the modal
        ' dialog doesn't block the test; the result is read from window 0.
        Answer(Sub() main.TSM_DifferentiateSmooth.PerformClick(), OnForm(Of CalcDiff)(Sub(d) d.Button_Ok.PerformClick()))
        ' The first derivative rises before the peak and falls after it.
        Assert.True(BR.raw_data(0)(190) > BR.raw_data(0)(210))
        ' Activating the peak window and pumping lets the main form see it as the active child
        ' before the next menu click.
        BR.graphs(idx).Activate()
        Pump()
        Answer(Sub() main.TSM_ConvoluteACFCCF.PerformClick(),
               OnForm(Of CalcCorr)(Sub(c)
                                       c.RB_ACF.Checked = True
                                       c.Button_Ok.PerformClick()
                                   End Sub), Yes)
        Dim acf As Integer() = BR.raw_data(0)
        ' The channel holding the largest autocorrelation value; on ties, OrderByDescending keeps
        ' the lowest channel first.
        Dim top As Integer = Enumerable.Range(1, BR.child_property(0).max_chan).OrderByDescending(Function(j) acf(j)).First()
        ' An autocorrelation is symmetric about its maximum, so channels 20 either side of it must
        ' hold the same value.
        Assert.Equal(acf(top - 20), acf(top + 20))
    End Sub

    <Fact>
    Public Sub ZoomFlatnessAndLogScale_ChangeTheWindow()
        Dim main As MdiMain = Main001()
        Dim idx As Integer = OpenSpectrum(main, Peak())
        Answer(Sub() main.TSM_Disp_Zoom.PerformClick(),
               OnForm(Of Zoom)(Sub(z)
                                   z.txt_zoom_from.Text = "150"
                                   z.txt_zoom_to.Text = "250"
                                   z.Button_Ok.PerformClick()
                               End Sub))
        ' The zoom opens a new active child whose Tag holds its index into child_property and
        ' graphs.
        Dim zoomed As Integer = CInt(main.ActiveMdiChild.Tag)
        Assert.Equal(150, BR.child_property(zoomed).min_chan)
        Assert.Equal(250, BR.child_property(zoomed).max_chan)
        main.TSM_Disp_Flatness.PerformClick()
        ' Flatness is clicked once to check that it attaches to the zoomed window, then clicked
        ' again before the log scale is tested.
        Assert.Equal(zoomed, CInt(BR.hom_windx))
        Assert.NotEqual("", BR.graphs(zoomed).lbl_info3.Text)
        main.TSM_Disp_Flatness.PerformClick()
        main.TSM_Disp_LinLog.PerformClick()
        Assert.True(BR.child_property(zoomed).Log_Flg)
        ' A maximum of 1 gives the auto exponent 0; one step down keeps the lowest full scale.
        Dim flat As Integer = OpenSpectrum(main, Enumerable.Repeat(1, 64))
        main.TSB_Dec.PerformClick()
        Assert.Equal(1, BR.child_property(flat).manu_Y)
        ' Log columns draw a positive bin beside an empty one.
        Answer(Sub() main.TSM_Disp_ColStyle.PerformClick(),
               OnForm(Of DLGColor)(Sub(d)
                                       d.CmB_Style.SelectedIndex = 2
                                       d.Button_Ok.PerformClick()
                                   End Sub))
        ' Values 8, 0, 8 put an empty channel between two positive ones.
        Dim gaps As Integer = OpenSpectrum(main, {8, 0, 8})
        main.TSM_Disp_LinLog.PerformClick()
        ' Pumping lets the redraw run before clr_data is read.
        Pump()
        Assert.True(BR.child_property(gaps).clr_data(2) > 0)
        ' With every window slot taken, a zoom is refused and leaves window 0 as it was.
        Dim title As String = BR.child_property(0).title
        ' refused stays Nothing until a message box shows up; each pass opens another zoom of the
        ' peak window until no slot is left, with at most 20 tries.
        Dim refused As String = Nothing
        For k As Integer = 1 To 20
            BR.graphs(idx).Activate()
            Pump()
            Answer(Sub() main.TSM_Disp_Zoom.PerformClick(),
                   OnForm(Of Zoom)(Sub(z)
                                       z.txt_zoom_from.Text = "150"
                                       z.txt_zoom_to.Text = "250"
                                       z.Button_Ok.PerformClick()
                                   End Sub),
                   CloseMessage(Sub(c) refused = c))
            ' The loop stops at the first captured caption.
            If refused IsNot Nothing Then Exit For
        Next
        Assert.Equal(" Window Error", refused)
        ' The refused zoom must not have written its title into window 0.
        Assert.Equal(title, BR.child_property(0).title)
    End Sub

    <Fact>
    Public Sub MarkersStatusBarAndRateMeter_FollowTheMenus()
        Dim main As MdiMain = Main001()
        Dim idx As Integer = OpenSpectrum(main, Peak())
        main.TSM_Disp_Markers.PerformClick()
        ' mrk_windx records the window in which the markers were turned on.
        Assert.Equal(idx, CInt(BR.mrk_windx))
        Assert.True(BR.graphs(idx).lbl_mark1.Visible)
        main.TSM_Disp_Markers.PerformClick()
        main.TSM_Disp_StatusBar.PerformClick()
        ' One click on the status bar item hides the strip; the second click follows before the
        ' rate items are tried.
        Assert.False(main.StatusStrip.Visible)
        main.TSM_Disp_StatusBar.PerformClick()
        main.TSM_IntTriggerRate.PerformClick()
        main.TSM_IntDataRate.PerformClick()
        ' Picking a rate source is expected to uncheck the others: after trigger and then data,
        ' only data stays checked.
        Assert.Equal({False, True, False}, {main.TSM_IntADCRate.Checked, main.TSM_IntDataRate.Checked, main.TSM_IntTriggerRate.Checked})
    End Sub

    <Fact>
    Public Sub OnlineData_ManualRefreshShowsTheRefreshButton()
        Dim main As MdiMain = Main001()
        Answer(Sub() main.TSM_Disp_OnLineData.PerformClick(),
               OnForm(Of OnlineData)(Sub(o)
                                         o.RBut_Manu.Checked = True
                                         o.Button_Ok.PerformClick()
                                     End Sub), CloseMessages)
        Assert.True(BR.DAT_FLG)
        Assert.True(main.TSB_Refresh.Visible)
    End Sub

    <Fact>
    Public Sub WindowArrangement_TilesTheDataWindows()
        Dim main As MdiMain = Main001()
        OpenSpectrum(main, Peak())
        main.TSM_WinVertical.PerformClick()
        Pump()
        ' Only visible children count, and the same array is used for both layouts.
        Dim children As Form() = main.MdiChildren.Where(Function(c) c.Visible).ToArray()
        ' Vertical tiling must give every visible child its own Left; horizontal tiling must give
        ' each its own Top.
        Assert.Equal(children.Length, children.Select(Function(c) c.Left).Distinct().Count())
        main.TSM_WinHorizontal.PerformClick()
        Pump()
        Assert.Equal(children.Length, children.Select(Function(c) c.Top).Distinct().Count())
    End Sub

    <Fact>
    Public Sub Print_WritesAJobToThePrinter()
        Dim main As MdiMain = Main001()
        OpenSpectrum(main, Peak())
        ' cups-pdf writes each job as a PDF into ~/PDF.
        Dim pdfs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Counting files first lets the test spot the new job even when the folder already holds
        ' PDFs; a missing folder counts as zero.
        Dim before As Integer = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
        Answer(Sub() main.TSM_FilePrint.PerformClick(),
               OnForm(Of Printing)(Sub(p)
                                       p.Button_Print.PerformClick()
                                       ' The close button is looked up by name through the whole
                                       ' control tree, not through a field.
                                       DirectCast(p.Controls.Find("Button_Close", True)(0), Button).PerformClick()
                                   End Sub), CloseMessages)
        ' The job appears after the click returns, so the test pumps for up to the default 15
        ' seconds until a new file exists.
        PumpUntil(Function() If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0) > before)
        Assert.True(Directory.GetFiles(pdfs).Length > before)
    End Sub

End Class
