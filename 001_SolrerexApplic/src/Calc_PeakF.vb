''' <summary>
''' Finds peaks in the active child window's spectrum and marks them on its plot. Load records that
''' window's index and channel range, which every later handler reads. Calculate passes the doubled
''' width and the slope from the scrollbars to PEAK_FIND, which fills the shared peak_pos array. The
''' results are listed in text and drawn as vertical lines. Earlier markers are erased by redrawing
''' them in the background colour, both before a new search and on Cancel.
''' </summary>
Public Class Calc_PeakF
    Dim windx As Byte
    Dim min_x, max_x As Integer

    Private Sub HSc_PeakW_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HSc_PeakW.ValueChanged
        ' Shows the width actually used: a scrollbar value of 5 gives a peak width of 10, matching
        ' the doubling in the Calculate handler.
        lbl_PW_val.Text = (2 * HSc_PeakW.Value).ToString
    End Sub

    Private Sub Button_Calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Calc.Click
        Dim Zoom, ZOOM_IDX, Full_range As Byte
        Dim i, PW, SL, N_P, max_chan, min_chan, H_Count As Integer
        Dim tmp_str As String = Nothing

        min_chan = child_property(windx).min_chan
        max_chan = child_property(windx).max_chan
        ZOOM_IDX = child_property(windx).Zoom_Idx
        PW = 2 * HSc_PeakW.Value
        SL = HScB_Slope.Value

        Me.Cursor = Cursors.WaitCursor

        ' A zoom index below 17 selects that index's raw_data entry; otherwise the window's own
        ' data is searched.
        If ZOOM_IDX < 17 Then Zoom = ZOOM_IDX Else Zoom = windx

        ' Old markers must be erased before PEAK_FIND replaces peak_pos, or their positions are
        ' lost.
        If peak_pos(1) <> 0 Then PlotPeaks(False)

        PEAK_FIND(min_chan, max_chan, raw_data(Zoom), PW, SL)

        ' The last array element is excluded, so an upper bound of 5 gives four peaks.
        N_P = UBound(peak_pos) - 1

        Me.Cursor = Cursors.Default

        For i = 1 To N_P
            ' Entries of zero or less are left out of the list but still counted in N_P.
            If peak_pos(i) > 0 Then _
            tmp_str = tmp_str & "Peak No.: " & i & " at Position: " & peak_pos(i) & " / Intensity: " & raw_data(Zoom)(peak_pos(i)) & vbCrLf

        Next
        txt_results.Text = tmp_str
        lbl_Result.Text = "Found " & N_P.ToString & " Peaks in Spectrum"

        PlotPeaks(True)

    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click

        If peak_pos(1) <> 0 Then PlotPeaks(False)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub PlotPeaks(ByVal Switch As Boolean)

        Dim i, x_pos As Integer
        Dim offset, height As Integer
        Dim X_scaler, Y_scaler As Double
        Dim b_color As Color
        Dim t_color As Color
        Dim DC As Graphics
        Dim tmp_pen As System.Drawing.Pen

        offset = graphs(windx).Panel_Info.Height
        height = graphs(windx).PB_Plot.Height + offset

        ' Maps channels to pixels: a 500-pixel plot over channels 0 to 1000 gives 0.5, so a peak
        ' at channel 400 is drawn at x = 200.
        X_scaler = graphs(windx).PB_Plot.Width / (max_x - min_x)
        Y_scaler = height / child_property(windx).max_y

        ' The inverted background colour makes markers visible, and t_color equals the background,
        ' so drawing with it erases them.
        b_color = System.Drawing.Color.FromArgb(back(0) Xor 255, back(1) Xor 255, back(2) Xor 255)
        t_color = System.Drawing.Color.FromArgb(back(0), back(1), back(2))

        DC = graphs(windx).PB_Plot.CreateGraphics 'intialize pbscreen graphicsobject for plotting

        If Switch Then
            Plot_Child_Only(windx)
            Draw_X_Scale(windx)
            tmp_pen = New System.Drawing.Pen(b_color)
        Else
            tmp_pen = New System.Drawing.Pen(t_color)
        End If

        For i = 1 To ((UBound(peak_pos)) - 1)
            x_pos = CInt((peak_pos(i) - min_x) * X_scaler)
            DC.DrawLine(tmp_pen, x_pos, 0, x_pos, height)
        Next
        tmp_pen.Dispose()
        DC.Dispose()

        ' After erasing, Refresh repaints whatever the erased lines covered.
        If Not Switch Then graphs(windx).Refresh()


    End Sub

    Private Sub Calc_PeakF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The active child's Tag supplies the window index that every other handler reads.
        windx = CByte(MdiMain.ActiveMdiChild.Tag)
        min_x = child_property(windx).min_chan
        max_x = child_property(windx).max_chan
    End Sub

    Private Sub HScB_Slope_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_Slope.Scroll
        lbl_Slope.Text = HScB_Slope.Value.ToString
    End Sub
End Class
