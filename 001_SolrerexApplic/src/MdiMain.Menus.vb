' Maps the main MDI window's toolbar buttons and menu items onto plotting, calculation,
' acquisition and hardware routines held elsewhere in the class. Most handlers act only when
' WIN_FLG is set, or DEV_FLG for device items. Per-window state lives in child_property and
' graphs, indexed by the Byte stored in ActiveMdiChild.Tag. The marker, flatness and fit modes
' each record one window index in mrk_windx, hom_windx or fit_windx, with 17 as the cleared value.
' Modal calculation dialogs run with Timer_Refresh stopped, and device commands go through
' USB_Ctrl_Trans with replies compared to USBMsg_Ok.
Imports System.IO
Imports System.Threading

Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form

#Region " Options.ToolStrip Buttons"

    Private Sub TSB_LIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_LIN.Click

        ' Switches the active child's Y axis to linear scaling; the click is ignored unless
        ' WIN_FLG is set.
        If WIN_FLG Then Y_ScaleLinear()

    End Sub

    Private Sub TSB_LOG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_LOG.Click

        If WIN_FLG Then Y_ScaleLOG()

    End Sub

    ''' <summary>
    ''' Toggles markers on the active child, with the menu item's current check state as the source
    ''' of truth. It keeps the menu item and the toolbar button in step. It then redraws either the
    ''' dynamic view or only that child.
    ''' </summary>
    Private Sub Set_Marker()

        ' The new state is the inverse of the menu check, so one routine serves both the menu item
        ' and the toolbar button.
        Dim marker_on As Boolean = Not TSM_Disp_Markers.Checked
        ' Reads the child index from the active MDI child's Tag; every later lookup in
        ' child_property uses this value.
        Dim actual As Byte = CByte(ActiveMdiChild.Tag)

        TSM_Disp_Markers.Checked = marker_on
        TSB_Marker.Checked = marker_on
        ' Marker_Select runs before Marker_Init and only when switching on, so the selection index
        ' mark_idx is applied to this child first.
        If marker_on Then Marker_Select(mark_idx, actual)
        Marker_Init(marker_on, actual)
        If marker_on Then
            mrk_windx = actual
            ' The marker is drawn straight away only when no flatness window is active, that is
            ' when hom_windx still holds 17.
            If hom_windx = 17 Then Marker_Show(actual)
        Else
            ' 17 marks that no window owns the marker; other handlers compare window indices
            ' against this value.
            mrk_windx = 17
        End If
        If child_property(actual).Dyn_Flg Then
            ' Not binds tighter than Or, so the dynamic refresh runs when DAQ_FLG is clear or
            ' DAT_FLG is set; when acquiring without data, nothing is redrawn here.
            If Not DAQ_FLG Or DAT_FLG Then RefreshDynamic()
        Else
            ' Static children are redrawn on their own instead of through the dynamic refresh.
            Plot_Child_Only(actual)
        End If

    End Sub

    Private Sub TSB_Marker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Marker.Click

        If WIN_FLG Then Set_Marker()

    End Sub

    Private Sub TSB_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Save.Click

        SaveFile()

    End Sub

    Private Sub TSB_Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Help.Click

        ' The About box is modal; plots are redrawn after it closes so the area it covered is
        ' painted again.
        About.ShowDialog(Me)

        If WIN_FLG Then
            ReDrawAll()
        End If

    End Sub

    Private Sub TSB_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Print.Click

        Printing.ShowDialog(Me)

        If WIN_FLG Then
            ReDrawAll()
        End If

    End Sub

    Private Sub TSB_MultiStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_MultiStop.Click

        ' Stops multi-acquisition directly; the menu's Break item only takes this path when
        ' MULTI_DAQ is set.
        Multi_DAQ_Stop()

    End Sub

    Private Sub TSB_Restart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Restart.Click

        DAQ_Restart()
        ShowStatus()
        ' And binds tighter than Or, so this reads (WIN_FLG And DAT_FLG) Or Not DAQ_FLG: it
        ' redraws when there is data in open windows, or whenever no acquisition is running.
        If WIN_FLG And DAT_FLG Or Not DAQ_FLG Then ReDrawAll()
        ' The refresh timer is always restarted after a restart, whether or not a redraw happened.
        Timer_Refresh.Enabled = True

    End Sub

    Private Sub TSB_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Refresh.Click

        RefreshDynamic()

    End Sub

#End Region

#Region " Options.Menus.File Options"

    Private Sub TSM_FileSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FileSaveAs.Click

        SaveFile()

    End Sub

    Private Sub TSM_FilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FilePrint.Click

        ' The wait cursor stays on for the whole modal print dialog and is put back once the
        ' dialog returns.
        Me.Cursor = Cursors.WaitCursor

        Printing.ShowDialog(Me)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub TSM_FileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FileExit.Click

        ' Stops refresh ticks before Close so the timer does not fire while the form is shutting
        ' down.
        Timer_Refresh.Enabled = False
        If Me.WindowState = FormWindowState.Normal Then
            Me.Close()
        Else
            Me.Close()
        End If

    End Sub

#End Region

#Region " Options.Menus.Mathematics Options"

    Private Sub TSM_SimpleMath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_SimpleMath.Click

        If WIN_FLG Then
            ' Stopping Timer_Refresh keeps its ticks from running while the modal dialog is open;
            ' it is restarted whatever Contents_Check returns.
            Timer_Refresh.Enabled = False
            If Contents_Check() Then GenCalc.ShowDialog()
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_Smoothing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Smoothing.Click

        If WIN_FLG Then
            Timer_Refresh.Enabled = False
            If Contents_Check() Then Smooth.ShowDialog()
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_DifferentiateSmooth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_DifferentiateSmooth.Click

        If WIN_FLG Then
            Timer_Refresh.Enabled = False
            ' Same stop, check and restart pattern as simple maths, used for the combined
            ' differentiate and smooth dialog.
            If Contents_Check() Then CalcDiff.ShowDialog()
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_Differentiate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Differentiate.Click

        If WIN_FLG Then
            Timer_Refresh.Enabled = False
            ' Here the calculation runs directly through Diff_Calc and no dialog is shown.
            If Contents_Check() Then Diff_Calc()
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_Indexing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Indexing.Click

        If WIN_FLG Then
            ' The Tag conversion needs an active child; WIN_FLG is checked first.
            Dim actual As Byte = CByte(ActiveMdiChild.Tag)
            Timer_Refresh.Enabled = False
            ' Indexing is limited to children whose data_typ is 2; other types only get the
            ' warning.
            If child_property(actual).data_typ = 2 Then
                ' For child 0 the user must confirm through Check4Save first; declining restarts
                ' the timer and leaves without calculating.
                If actual = 0 AndAlso Not Check4Save("Start Calculation") Then
                    Timer_Refresh.Enabled = True
                    Exit Sub
                End If
                ' Indexing needs a marker on a peak, so the dialog opens only while marker display
                ' is checked.
                If TSM_Disp_Markers.Checked = True Then
                    Indexing.ShowDialog(Me)
                Else
                    MsgBox("Assign a marker on a certain peak prior to this calculation!",
                           MsgBoxStyle.Exclamation, " Invalid Parameter")
                End If
            Else
                MsgBox("This calculation is only possible for Small-Angle X-ray Scatttering (SAXS) data!",
                       MsgBoxStyle.Exclamation, " Invalid Data Type")
            End If
            ' Reached on every path except the declined save, so the timer is always running again
            ' when the handler ends.
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_PeakFinder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_PeakFinder.Click

        If WIN_FLG Then
            Timer_Refresh.Enabled = False
            If Contents_Check() Then Calc_PeakF.ShowDialog()
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_ConvoluteACFCCF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_ConvoluteACFCCF.Click

        If WIN_FLG Then
            Timer_Refresh.Enabled = False
            If Contents_Check() Then CalcCorr.ShowDialog()
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_FourierFFTIFFT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FourierFFTIFFT.Click

        If WIN_FLG Then
            Timer_Refresh.Enabled = False
            If Contents_Check() Then Calc_FFTs.ShowDialog()
            Timer_Refresh.Enabled = True
        End If

    End Sub

#End Region

#Region " Options.Menus.Window Options"

    Private Sub TSM_WinCascade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_WinCascade.Click

        Cascade()

    End Sub

    Private Sub TSM_WinHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_WinHorizontal.Click

        TileHorizontal()

    End Sub

    Private Sub TSM_WinVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_WinVertical.Click

        TileVertical()

    End Sub

    Private Sub TSM_WinAutoArrange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_WinAutoArrange.Click

        ' Checking auto-arrange triggers an immediate ArrangeAll; unchecking only clears the mark,
        ' and windows stay where they are.
        If TSM_WinAutoArrange.Checked = True Then
            TSM_WinAutoArrange.CheckState = CheckState.Unchecked
        Else
            TSM_WinAutoArrange.CheckState = CheckState.Checked
            ArrangeAll()
        End If

    End Sub

#End Region

#Region " Options.Menus.Measurements Options"

    Private Sub TSM_Acqu_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Acqu_Start.Click

        DAQ_Start()

    End Sub

    Private Sub TSM_Acqu_Repeat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Acqu_Repeat.Click

        DAQ_Repeat()

    End Sub

    Private Sub TSM_Acqu_Cont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Acqu_Cont.Click

        DAQ_Continue()

    End Sub

    Private Sub TSM_Acqu_Break_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Acqu_Break.Click

        ' Break routes to the multi-acquisition stop when MULTI_DAQ is set and to a single
        ' DAQ_Break otherwise.
        If MULTI_DAQ Then
            Multi_DAQ_Stop()
        Else
            DAQ_Break()
        End If

    End Sub

    Private Sub TSM_Acqu_RestartButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Acqu_RestartButton.Click

        Timer_Refresh.Enabled = False
        ' The first activation shows the no-save warning before the restart button appears; a
        ' second click hides the button again without a prompt.
        If TSM_Acqu_RestartButton.CheckState = CheckState.Unchecked Then
            MsgBox("Use button for immediate re-start of acquisitions." & vbNewLine &
                   "DATA WILL NOT BE SAVED!",
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Information, " Restart Button Information")
            TSM_Acqu_RestartButton.CheckState = CheckState.Checked
            TSB_Restart.Visible = True
        Else
            TSM_Acqu_RestartButton.CheckState = CheckState.Unchecked
            TSB_Restart.Visible = False
        End If
        Timer_Refresh.Enabled = True

    End Sub

#End Region

#Region " Options.Menus.Settings Options"

    Private Sub TSM_Set_Measurement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Set_Measurement.Click

        ' Measurement settings need an attached device; the timer is re-enabled only on that path.
        If DEV_FLG Then
            MeasurementSettings()
            Timer_Refresh.Enabled = True
        End If

    End Sub

    Private Sub TSM_Set_CalibMarker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Set_CalibMarker.Click

        If WIN_FLG Then
            ' After marker calibration all plots are redrawn so axes and markers use the new
            ' calibration.
            Marker_Cal.ShowDialog(Me)
            ReDrawAll()
        End If

    End Sub

    Private Sub TSM_Set_FitPara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Set_FitPara.Click

        FitParameter.ShowDialog(Me)
        If WIN_FLG Then ReDrawAll()

    End Sub

    Private Sub TSM_Set_HV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Set_HV.Click

        HV_Adjust.ShowDialog()
        ' The HV dialog may be used with no windows open, so only the timer is restarted and
        ' nothing is redrawn.
        Timer_Refresh.Enabled = True

    End Sub

    Private Sub TSM_Set_FWUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Set_FWUpdate.Click

        FW_Update()
        If WIN_FLG Then ReDrawAll()

    End Sub

    ''' <summary>
    ''' Ramps detector high voltage down before a hardware reset, first for detector 1 and then for
    ''' detector 2, each only when its mux_psd*_active value is positive. For each detector it reads
    ''' the status and sends the off command when the computed duty value is positive. It then polls
    ''' every 100 ms until the value reaches zero or the counter passes 100. The info label is shown
    ''' in orange-red for the whole ramp.
    ''' </summary>
    Private Sub Check_HV_ON()

        Dim hvstring As String
        Dim x, i As Integer
        Dim USBData As String = String.Empty

        TSS_lbl_info.BackColor = Color.OrangeRed
        TSS_lbl_info.ForeColor = Color.White

        'Check if PSD-1 HV enabled
        If mux_psd1_active > 0 Then
            hvstring = "C003718E01FE02"
            USBData = USB_Ctrl_Trans(hvstring, String.Empty)    'Check HV_ON_PSD1 status
            If USBData.Length = 4 Then
                ' The reply must be exactly four hex digits; the value is inverted against 65535
                ' and scaled by max_pwm. For example, a reply of FFFF gives (65535 - 65535) *
                ' max_pwm = 0, so no ramp-down is needed.
                x = CInt((65535 - Convert.ToInt32(USBData, 16)) * max_pwm)
                If x > 0 Then
                    TSS_lbl_info.Text = " Decreasing High-Voltage of Detector 1"
                    hvstring = "400221DE01FE00"
                    USBData = USB_Ctrl_Trans(hvstring, String.Empty)    'HV_OFF_PSD1 bits from 1 -> 0
                    ' Polling only starts if the off command is acknowledged with USBMsg_Ok;
                    ' otherwise the detector is left as it is.
                    If USBData = USBMsg_Ok Then
                        Do While x > 0    'Wait until PWM duty cycle has reached 0%
                            hvstring = "C003718E01FE02"
                            USBData = USB_Ctrl_Trans(hvstring, String.Empty)    'Check HV_ON_PSD1 status
                            Delay(100)
                            ' A reply that is not four characters long leaves x at its previous
                            ' value, so the loop goes on until the counter limit ends it.
                            If USBData.Length = 4 Then x = CInt((65535 - Convert.ToInt32(USBData, 16)) * max_pwm)
                            i += 1
                            If i > 100 Then Exit Do ' try not more than 1 minute ...
                        Loop
                    End If
                End If
            End If
        End If

        'Check if PSD-2 HV enabled
        If mux_psd2_active > 0 Then
            ' The counter is reset because the detector 1 loop may already have raised it toward
            ' its limit.
            i = 0
            hvstring = "C003718E02FD02"
            USBData = USB_Ctrl_Trans(hvstring, String.Empty)    'Check HV_ON_PSD2 status
            If USBData.Length = 4 Then
                x = CInt((65535 - Convert.ToInt32(USBData, 16)) * max_pwm)
                If x > 0 Then
                    TSS_lbl_info.Text = " Decreasing High-Voltage of Detector 2"
                    hvstring = "400221DE02FD00"
                    USBData = USB_Ctrl_Trans(hvstring, String.Empty)    'HV_OFF_PSD2 bits from 1 -> 0
                    If USBData = USBMsg_Ok Then
                        Do While x > 0
                            hvstring = "C003718E02FD02"
                            USBData = USB_Ctrl_Trans(hvstring, String.Empty)    'Check HV_ON_PSD2 status
                            Delay(100)
                            If USBData.Length = 4 Then x = CInt((65535 - Convert.ToInt32(USBData, 16)) * max_pwm)
                            i += 1
                            If i > 100 Then Exit Do ' try not more than 1 minute ...
                        Loop
                    End If
                End If
            End If
        End If

        ' The label colours go back to system defaults on every path, including when neither
        ' detector was active.
        TSS_lbl_info.BackColor = SystemColors.Control
        TSS_lbl_info.ForeColor = SystemColors.ControlText

    End Sub

    ''' <summary>
    ''' Resets the acquisition board once Check4Save agrees. It first sets daq_status to 0, locks
    ''' the menu and tool strips, and ramps down the high voltage when HVM_FLG is set. Then it sends
    ''' the reset command. This handler leaves MenuStrip, ToolStrip and Timer_Refresh disabled on
    ''' the reset path.
    ''' </summary>
    Private Sub TSM_Set_HWReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Set_HWReset.Click

        Dim InStr As String = String.Empty

        'USB to stop measurement and reset acquisition electronics
        If DEV_FLG Then
            Timer_Refresh.Enabled = False
            If Check4Save("Reset Solrerex Board") Then
                Cursor = Cursors.WaitCursor
                daq_status = 0
                MenuStrip.Enabled = False
                ToolStrip.Enabled = False
                ' The voltage is brought down before the reset command so the detectors are not
                ' reset while high voltage is applied.
                If HVM_FLG Then Check_HV_ON()
                TSS_lbl_info.Text = " Resetting Hardware ..."
                InStr = "4002906F01FE00"
                ' The 500 ms pause runs only after an acknowledged reset; a failed command returns
                ' at once.
                If (USB_Ctrl_Trans(InStr, String.Empty) = USBMsg_Ok) Then Thread.Sleep(500)
                Cursor = Cursors.Default
            Else
                Timer_Refresh.Enabled = True
            End If
        End If

    End Sub

#End Region

#Region " Options.Menus.Display Options"

    Private Sub TSM_Disp_ColStyle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Disp_ColStyle.Click

        DLGColor.ShowDialog()
        If WIN_FLG Then ReDrawAll()

    End Sub

    Private Sub TSM_Disp_Markers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Disp_Markers.Click

        ' The menu item shares Set_Marker with the toolbar button, so both controls toggle the
        ' same state.
        If WIN_FLG Then Set_Marker()

    End Sub

    Private Sub TSM_Disp_OnLineData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Disp_OnLineData.Click

        Timer_Refresh.Enabled = False
        OnlineData.ShowDialog()
        Timer_Refresh.Enabled = True

    End Sub

    Private Sub TSM_Disp_Zoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Disp_Zoom.Click

        If WIN_FLG Then Zoom.ShowDialog(Me)

    End Sub

    Private Sub TSM_ShowData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_ShowData.Click

        ' Both operands of And are evaluated, unlike AndAlso. Child 1 is initialised only when its
        ' data_typ is still 0 and detector 1 is active, and setting data_typ afterwards keeps it
        ' from being initialised twice.
        If child_property(1).data_typ = 0 And mux_psd1_active > 0 Then
            Child_Init(1)
            Show_ChildInfo(1)
            child_property(1).data_typ = 1
        End If
        ' Child 2 needs MUX_FLG as well; AndAlso skips the inner test when MUX_FLG is clear.
        If MUX_FLG AndAlso (child_property(2).data_typ = 0 And mux_psd2_active > 0) Then
            Child_Init(2)
            Show_ChildInfo(2)
            child_property(2).data_typ = 2
        End If
        ' Disabling the item makes this a one-time action.
        TSM_ShowData.Enabled = False
        ' PLOT_FLG is raised only when DAT_FLG shows data is present; the timer is restarted
        ' either way.
        If DAT_FLG Then PLOT_FLG = True
        Timer_Refresh.Enabled = True

    End Sub

    Private Sub TSM_ShowPosition_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Uses child 2 for detector 1 and child 4 for detector 2, and stores each child's own
        ' index as its data_typ.
        If child_property(2).data_typ = 0 And mux_psd1_active > 0 Then
            Child_Init(2)
            Show_ChildInfo(2)
            child_property(2).data_typ = 2
        End If
        If MUX_FLG AndAlso (child_property(4).data_typ = 0 And mux_psd2_active > 0) Then
            Child_Init(4)
            Show_ChildInfo(4)
            child_property(4).data_typ = 4
        End If
        If DAT_FLG Then PLOT_FLG = True
        Timer_Refresh.Enabled = True

    End Sub

#End Region

    Private Sub TSM_Disp_AutoScale_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If WIN_FLG Then Y_ScaleAutomatic()

    End Sub

    Private Sub TSM_Disp_LinLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Disp_LinLog.Click

        Dim actual As Byte

        If WIN_FLG Then
            actual = CByte(ActiveMdiChild.Tag)
            ' Switches to whichever scale the active child is not using now, based on its Log_Flg.
            If child_property(actual).Log_Flg Then Y_ScaleLinear() Else Y_ScaleLOG()
        End If

    End Sub

    ''' <summary>
    ''' Toggles flatness mode for one window. Switching on needs a zoomed region, meaning min_chan
    ''' of at least 2, and stores the window in hom_windx. Switching off repaints that window and
    ''' resets hom_windx to 17.
    ''' </summary>
    Private Sub TSM_Disp_Flatness_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Disp_Flatness.Click

        Dim actual As Byte

        If WIN_FLG Then
            Timer_Refresh.Enabled = False
            actual = CByte(ActiveMdiChild.Tag)
            If Not TSM_Disp_Flatness.Checked Then
                ' A min_chan below 2 counts as an unzoomed spectrum: with min_chan 0 or 1 the
                ' message is shown, the timer restarts, and nothing changes.
                If child_property(actual).min_chan < 2 Then
                    MsgBox("The entire spectrum cannot be processed!" & vbNewLine &
                           "Zoom in and select a region of interest.",
                           MsgBoxStyle.Exclamation, " Invalid Range")
                    Timer_Refresh.Enabled = True
                    Exit Sub
                Else
                    TSM_Disp_Flatness.Checked = True
                    hom_windx = actual
                End If
            Else
                TSM_Disp_Flatness.Checked = False
                ' The window that held flatness mode is repainted using the stored hom_windx,
                ' which may differ from the active child, before the index is cleared.
                graphs(hom_windx).PB_Plot.Refresh()
                hom_windx = 17
            End If
            ' The redraw choice matches Set_Marker: dynamic children go through RefreshDynamic
            ' when not acquiring or when data is present, and others are replotted on their own.
            If child_property(actual).Dyn_Flg Then
                If Not DAQ_FLG Or DAT_FLG Then RefreshDynamic()
            Else
                Plot_Child_Only(actual)
            End If
            Timer_Refresh.Enabled = True
        End If

    End Sub

#Region " Options.Menus.Help Options"

    Private Sub TSM_HelpAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_HelpAbout.Click

        About.ShowDialog(Me)

        If WIN_FLG Then
            ReDrawAll()
        End If

    End Sub

    Private Sub TSM_EMailToSupport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_EMailToSupport.Click

        Dim supp_adr As String = "mailto: support@vendor.example?subject=Support on Solrerex-Application software needed!"

        ' The mailto string is handed to Process.Start, which passes it to the system's handler
        ' for that scheme.
        Process.Start(supp_adr)

    End Sub

    Private Sub TSM_HelpHomepage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_HelpHomepage.Click

        Dim web_adr As String = "www.vendor.example"

        Process.Start(web_adr)

    End Sub

#End Region

#Region " Curve Fitting Options"

    ''' <summary>
    ''' Every fit item below follows one pattern. While the item reads checked, its fit code goes
    ''' into Type_of_Fit and Uncheck_Items is called. Otherwise Type_of_Fit returns to 0 and the fit
    ''' window, if any, is repainted. That window also gets its Dyn_Flg back from Fit_Dyn_FLG,
    ''' fit_windx is reset to 17 and PLOT_FLG is raised.
    ''' </summary>
    Private Sub TSM_FitLinearLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitLinearLine.Click

        If TSM_FitLinearLine.Checked = True Then
            ' Code 1 selects the linear line fit.
            Type_of_Fit = 1
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            ' Only an index below 17 refers to a real window, so the repaint and the Dyn_Flg
            ' restore are skipped when no fit is active.
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                ' Restores the dynamic flag saved in Fit_Dyn_FLG so the window goes back to the
                ' update mode it had before fitting.
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitStudentPeak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitStudentPeak.Click

        If TSM_FitStudentPeak.Checked = True Then
            ' Code 13 selects the Student peak fit; the clear path matches the linear fit.
            Type_of_Fit = 13
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitPearsonVIIPeak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitPearsonVIIPeak.Click

        If TSM_FitPearsonVIIPeak.Checked = True Then
            ' Code 12 selects the Pearson VII peak.
            Type_of_Fit = 12
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitLorentzianPeak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitLorentzianPeak.Click

        If TSM_FitLorentzianPeak.Checked = True Then
            ' Code 10 selects the Lorentzian peak.
            Type_of_Fit = 10
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitLogisticPeak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitLogisticPeak.Click

        If TSM_FitLogisticPeak.Checked = True Then
            ' Code 9 selects the logistic peak.
            Type_of_Fit = 9
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitLaplacePeak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitLaplacePeak.Click

        If TSM_FitLaplacePeak.Checked = True Then
            ' Code 8 selects the Laplace peak.
            Type_of_Fit = 8
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitGaussLorentz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitGaussLorentz.Click

        If TSM_FitGaussLorentz.Checked = True Then
            ' Code 6 selects the combined Gauss-Lorentz peak.
            Type_of_Fit = 6
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitGaussianPeak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitGaussianPeak.Click

        If TSM_FitGaussianPeak.Checked = True Then
            ' Code 5 selects the Gaussian peak.
            Type_of_Fit = 5
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitErrorPeak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitErrorPeak.Click

        If TSM_FitErrorPeak.Checked = True Then
            ' Code 3 selects the error-function peak.
            Type_of_Fit = 3
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitExtremeLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitExtremeLeft.Click

        If TSM_FitExtremeLeft.Checked = True Then
            ' Codes 15 and 16 select the left and right extreme-value fits.
            Type_of_Fit = 15
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitExtremeRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitExtremeRight.Click

        If TSM_FitExtremeRight.Checked = True Then
            Type_of_Fit = 16
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitLogNormalLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitLogNormalLeft.Click

        If TSM_FitLogNormalLeft.Checked = True Then
            ' Codes 17 and 18 select the left and right log-normal fits. Type_of_Fit 17 is a fit
            ' code here, not the 17 used for window indices.
            Type_of_Fit = 17
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

    Private Sub TSM_FitLogNormRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_FitLogNormRight.Click

        If TSM_FitLogNormRight.Checked = True Then
            Type_of_Fit = 18
            Uncheck_Items()
        Else
            Type_of_Fit = 0
            If fit_windx < 17 Then
                graphs(fit_windx).PB_Plot.Refresh()
                child_property(fit_windx).Dyn_Flg = Fit_Dyn_FLG
            End If
            fit_windx = 17
            PLOT_FLG = True
        End If

    End Sub

#End Region

#Region " Miscellaneous Functions"

    Private Sub TSM_IntADCRate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_IntADCRate.Click

        ' The three rate items act as a radio group: the other two are cleared before this one is
        ' checked. Both detector labels are then renamed to match.
        TSM_IntDataRate.Checked = False
        TSM_IntTriggerRate.Checked = False
        TSM_IntADCRate.Checked = True
        lbl_RM_Int1.Text = "ADC-Rate of Det.1:"
        lbl_RM_Int1.ToolTipText = "Displaying actual ADC-Rate of Detector 1"
        lbl_RM_Int2.Text = "ADC-Rate of Det.2:"
        lbl_RM_Int2.ToolTipText = "Displaying actual ADC-Rate of Detector 2"

    End Sub

#End Region

#Region " Control Panel Related Functions"

    Private Sub MdiMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        ' With auto-arrange on, resizing re-tiles the windows; otherwise it redraws under the same
        ' precedence rule as the restart button. The refresh timer is re-enabled in both cases.
        If TSM_WinAutoArrange.Checked Then
            ArrangeAll()
        ElseIf WIN_FLG And DAT_FLG Or Not DAQ_FLG Then
            ReDrawAll()
        End If
        Timer_Refresh.Enabled = True

    End Sub

    Private Sub MdiMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'All USB comm. will appear at form Shown event
        Dim ini_file As String = Nothing

        ' This static property turns off the cross-thread access check for every control in the
        ' process, not just this form.
        Control.CheckForIllegalCrossThreadCalls = False

        'Get file location & read out initialization file
        ini_file = ini_path & "Solrerex.ini"
        ' Without the INI file the program shows a critical message and End stops the whole
        ' process at once.
        If Not File.Exists(ini_file) Then
            Beep()
            MsgBox("Solrerex.ini not found!" & vbNewLine &
                   "Expected file in directory:" & vbNewLine &
                   UCase$(ini_path) & vbNewLine &
                   "Program will terminate here !",
                   CType(MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, MsgBoxStyle),
                   " Initialization Error")
            End
        End If

        'Get last GUI settings from INI-File
        Get_INI_StartUp(ini_file)
        ' Device menus are enabled only when DEV_FLG is set after reading the startup settings.
        ' Without a device, the stored parameters are read from the INI file.
        If DEV_FLG Then
            Get_FW_String()
            TSS_lbl_USB.Text = " USB Attached"
            TSM_Set_Measurement.Enabled = True
            TSB_Set_Measurement.Enabled = True
            TSM_Set_FWUpdate.Enabled = True
            TSM_Set_HWReset.Enabled = True
        Else
            Get_INI_Parameter(ini_file)
        End If
        ' Reconfiguration runs before the timers start, and AppRunning_FLG is set last so it only
        ' becomes true once startup has finished.
        ReConfig_App()
        Timer_Clock.Enabled = True
        Timer_Refresh.Enabled = True
        AppRunning_FLG = True

    End Sub

#End Region

End Class
