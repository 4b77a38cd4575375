''' <summary>
''' Dialog that computes, for the active window's channel range, either its auto-correlation or its
''' cross-correlation or convolution with a second data set loaded through File_Select, and stores
''' the result in data slot 0 as a calculated window. The Load handler records the active window
''' index in windx and shows its name and range, and the radio-button handlers enable loading and OK
''' as each mode needs. The OK handler reads and writes the shared child_property, raw_data and
''' ref_data arrays and the RefData_* values. In the two-set modes OK stays disabled until a second
''' file is chosen. Data are divided by a norm before Correlation is called and multiplied back
''' afterwards.
''' </summary>
Public Class CalcCorr
    ''' <summary>
    ''' Index into child_property of the window that was active when the dialog loaded; it is set in
    ''' CalcCorr_Load and read by the OK handler.
    ''' </summary>
    Dim windx As Byte

    ' -------------------------------------------------------------------------------------------
    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        Dim i, k As Int32
        Dim nx As New Byte
        Dim Norm As Double
        Dim IRF_Norm As Double
        Dim minx, maxx As Int32
        Dim range As Int32
        Dim dat_array() As Int32
        Dim x_data() As Double
        Dim y_data() As Double

        ' ----------------------------------------------
        minx = child_property(windx).min_chan
        maxx = child_property(windx).max_chan
        ' Number of channels in the window, e.g. min_chan 10 and max_chan 19 give range 10; x_data
        ' uses indices 1..range, and y_data has room for 2*range correlation points.
        range = maxx - minx + 1
        ReDim x_data(range)
        ReDim y_data(2 * range)
        ' If no mode branch below replaces dat_array, slot 0 gets its own array back at the end.
        dat_array = raw_data(0)

        ' get zoomed window 
        If child_property(windx).Zoom_Idx < 17 Then
            nx = child_property(windx).Zoom_Idx
        Else
            nx = windx
        End If

        ' normalize window array before calculations
        If ChkBox_Area.Checked Then
            Norm = child_property(windx).sum_cts
        Else
            Norm = child_property(windx).max_y
        End If
        Dim sum As Double = 0
        Dim ymax As Int32 = 0
        For i = minx To maxx
            ' Channel minx goes to x_data(1), e.g. minx 10 puts raw_data(nx)(10)/Norm in
            ' x_data(1).
            x_data(i - minx + 1) = raw_data(nx)(i) / Norm
        Next

        ' ++++++++++++++++ auto-correlation px. -------------------------------------------------------
        If RB_ACF.Checked Then
            Correlation.AutoCorrelate(minx, maxx, x_data, y_data)

            ' Shifted output is the first range points of y_data in reverse order, e.g. range 10
            ' puts y_data(10) in channel 1 and y_data(1) in channel 10.
            If ChkBox_Shift.Checked Then                 ' shift                 
                ReDim dat_array(1 + range)       ' everything will be shifted by (i-1)
                For i = range To 1 Step -1
                    ' The product is stored in an Int32 array, so the rescaled value is rounded to
                    ' a whole count.
                    dat_array(range + 1 - i) = y_data(i) * Norm
                    sum = sum + dat_array(range + 1 - i)
                    If dat_array(range + 1 - i) > ymax Then ymax = dat_array(range + 1 - i)
                Next
                child_property(0).max_chan = range
            Else
                ReDim dat_array(2 * range + 1)
                ' mirror function
                For k = 1 To range - 1
                    ' Reflects the curve about channel range, e.g. range 10 copies y_data(9) to
                    ' y_data(11) and y_data(1) to y_data(19), giving a symmetric result of 2*range
                    ' channels.
                    y_data(range + k) = y_data(range - k)
                Next
                ReDim dat_array(2 * range)
                For i = 1 To 2 * range
                    dat_array(i) = y_data(i) * Norm
                    sum = sum + dat_array(i)
                    If dat_array(i) > ymax Then ymax = dat_array(i)
                Next
                child_property(0).max_chan = 2 * range
            End If
        End If

        ' ++++++++++++++++ 1st data is convoluted with 2nd data set ++++++++++++++++++++++++++++++++++
        ' ++++++++++++++++ .. for convolution the 2nd data are normalized to the same area as the x.data ...
        If RB_CCF.Checked Or RB_Convolute.Checked Then              ' cross-correlation function / convolution
            ' A zero RefData_ymax means no usable second set; the handler then exits before slot 0
            ' or DialogResult are touched.
            If RefData_ymax > 0 Then                                 ' data have to be loaded and checked
                If ChkBox_Area.Checked Then
                    IRF_Norm = RefData_sum                         ' normalize on max-value / sum
                Else
                    IRF_Norm = RefData_ymax
                End If

                ' ReDim Preserve below makes new arrays, so ref_keep still holds the loaded
                ' reference at its loaded length when it is put back.
                Dim ref_keep() As Int32 = ref_data
                ' for convolution (realy the CRC*) the data must be flipped
                If RB_Convolute.Checked Then
                    ReDim dat_array(RefData_xmax)
                    For i = 1 To RefData_xmax
                        ' Reverses the reference, e.g. RefData_xmax 5 gives dat_array(1) =
                        ' ref_data(5) and dat_array(5) = ref_data(1).
                        dat_array(i) = ref_data(RefData_xmax - i + 1)
                    Next
                    ' The module-level ref_data is replaced for this calculation only; the loaded
                    ' order is put back afterwards.
                    ref_data = dat_array
                End If

                ' different lengths
                If range < RefData_xmax Then
                    ReDim x_data(2 * RefData_xmax)
                    ReDim y_data(2 * RefData_xmax)                      ' for loaded data                   
                    ReDim Preserve ref_data(2 * RefData_xmax)              ' bigger lenght 
                    ' The window fills the first range points and the rest up to RefData_xmax are
                    ' zero, e.g. range 10 and RefData_xmax 16 leave x_data(11..16) at 0.
                    For i = 1 To RefData_xmax
                        If i <= range Then
                            x_data(i) = (raw_data(nx)(i + minx - 1)) / Norm
                        Else
                            x_data(i) = 0
                        End If
                    Next
                    Correlation.CrossCorrelate(1, RefData_xmax, IRF_Norm, x_data, y_data)

                    ReDim dat_array(2 * RefData_xmax)
                    For i = 1 To 2 * RefData_xmax
                        ' Multiplying by both norms undoes the scaling of the window data and of
                        ' the reference.
                        dat_array(i) = y_data(i) * Norm * IRF_Norm
                        sum = sum + dat_array(i)
                        If dat_array(i) > ymax Then ymax = dat_array(i)
                    Next
                    child_property(0).max_chan = 2 * RefData_xmax

                Else                                                        ' data have to be expanded
                    ReDim x_data(2 * range)
                    ReDim y_data(2 * range)                                 ' for loaded data
                    ReDim Preserve ref_data(2 * range)                      ' bigger lenght 
                    For i = 1 To 2 * range
                        If i < range + 1 Then
                            x_data(i) = (raw_data(nx)(i + minx - 1)) / Norm
                        Else
                            x_data(i) = 0
                        End If

                        k = k + 1
                        ' k steps with i, so reference entries past RefData_xmax up to 2*range are
                        ' set to zero and act as padding.
                        If k > RefData_xmax Then ref_data(k) = 0            ' fill Ref.array with 0 if wider than x-window
                    Next
                    Correlation.CrossCorrelate(1, range, IRF_Norm, x_data, y_data)

                    ReDim dat_array(2 * range)
                    For i = 1 To 2 * range
                        dat_array(i) = y_data(i) * Norm * IRF_Norm
                        sum = sum + dat_array(i)
                        If dat_array(i) > ymax Then ymax = dat_array(i)
                    Next
                    child_property(0).max_chan = 2 * range
                End If
                ' Restores the loaded reference, so the flip and padding affect only this
                ' calculation.
                ref_data = ref_keep
            Else
                MsgBox("Maximum value of data is Zero!", MsgBoxStyle.Exclamation, " Invalid Data")
                Exit Sub
            End If
        End If

        ' +++++++++++++++++++++++++++ final settings +++++++++++++++++++++++++++++++++++++++++++++++++++
        child_property(0).min_chan = 1
        child_property(0).max_y = ymax
        child_property(0).sum_cts = sum
        child_property(0).min_y = 1

        ' Keeps the text after the first colon, e.g. "Data:run1.dat" gives "run1.dat"; with no
        ' colon InStr returns 0 and the whole title is kept.
        Dim file_nam As String = Mid(child_property(windx).title, InStr(1, child_property(windx).title, ":") + 1, Len(child_property(windx).title))
        child_property(0).title = "Calculated Data:" & file_nam
        Child_Init(0)

        ' +++++++++++++++++++++++++++++++  read and refresh data array +++++++++++++++++++++++++++++++++
        ' Display will be drawn by main.mdi for child_property(Zoom_Idx) = 17 only ......
        child_property(0).data_typ = child_property(windx).data_typ
        child_property(0).Dyn_Flg = False                        ' undefined as active window 
        ' Zoom_Idx 17 marks slot 0 as showing its own data, which the display needs to draw it.
        child_property(0).Zoom_Idx = 17
        ' One colour entry per result channel, sized to the new max_chan.
        ReDim child_property(0).clr_data(child_property(0).max_chan)
        raw_data(0) = dat_array

        ' Reports OK to the caller only after slot 0 holds the result.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    '--------------------------------------------------------
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub

    ' -----------------------------------------------------------------------------------
    Private Sub CalcCorr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim pos As Int32
        Dim file_name As String
        ' The active MDI child's Tag holds its index into child_property.
        windx = MdiMain.ActiveMdiChild.Tag
        file_name = child_property(windx).title

        ' get data properties
        pos = 1 + InStrRev(file_name, "\")
        lbl_Wname.Text = Mid(file_name, pos, (file_name.Length - pos) + 1)
        lbl_region.Text = child_property(windx).min_chan.ToString & " to " & _
        child_property(windx).max_chan.ToString
    End Sub

    ' --------------------------------------------------------------------------------------------------
    Private Sub Button_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Load.Click
        Dim pos As Int32
        fsel_mode = 7                      ' data for cross-correlation 
        File_Select.ShowDialog()
        ' dat_name is read after the dialog closes to tell whether a file was chosen, and OK is
        ' enabled only then.
        If dat_name <> "" Then             ' File selected & loaded
            pos = 1 + InStrRev(dat_name, "\")
            lbl_Fname.Text = Mid(dat_name, pos, (dat_name.Length - pos) + 1)
            Button_Ok.Enabled = True
        End If
    End Sub

    '--------------------------------------------------------------------------------------------------
    Private Sub RB_CCF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_CCF.CheckedChanged
        Button_Load.Enabled = True
        lbl_File.Enabled = True
        lbl_Fname.Enabled = True
        ' The label still has its initial text until a second file is chosen, so OK stays off
        ' until a reference exists.
        If lbl_Fname.Text = "2nd-Data-Set" Then Button_Ok.Enabled = False
        ChkBox_Shift.Enabled = False
    End Sub

    Private Sub RB_ACF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_ACF.CheckedChanged
        Button_Load.Enabled = False
        lbl_File.Enabled = False
        lbl_Fname.Enabled = False
        ' Auto-correlation needs no second file, so OK is enabled directly and the shift option is
        ' offered only in this mode.
        Button_Ok.Enabled = True
        ChkBox_Shift.Enabled = True
    End Sub

    Private Sub RB_Convolute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Convolute.CheckedChanged
        Button_Load.Enabled = True
        lbl_File.Enabled = True
        lbl_Fname.Enabled = True
        If lbl_Fname.Text = "2nd-Data-Set" Then Button_Ok.Enabled = False
        ChkBox_Shift.Enabled = False
    End Sub

End Class
