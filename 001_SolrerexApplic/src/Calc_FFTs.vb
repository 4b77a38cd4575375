' Computes a Fourier transform of the active plot window's channel region and stores the scaled
' result as a new data window in slot 0. The Load handler records the active window and its point
' count, and the OK handler relies on both, so Load must run first. OK checks the range entry,
' calls FastFourier, and scales the spectrum into integer counts. It then fills slot 0's
' properties and raw data, and sets the shared x-axis factor.
Option Strict Off
Option Explicit On
Public Class Calc_FFTs
    ''' <summary>
    ''' Index of the active MDI child, read from its Tag when the form loads.
    ''' </summary>
    Dim windx As Byte
    Dim calcdata() As Single
    Dim Coefficent As Single
    Dim n As Integer
    Dim switch As Integer
    ''' <summary>
    ''' Channel count of the selected region, counting both ends; channels 0 to 1023 give 1024.
    ''' </summary>
    Dim NPts As Integer
    Dim lft As Integer


    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        ' Calculate FFT  
        Dim idx As Byte ' Idx to window to be transformed
        If Not IsNumeric(Txt_Range.Text) Then
            MsgBox("The range must be a number!", MsgBoxStyle.Exclamation, " Invalid Parameter")
            Exit Sub
        End If
        ' Arrays are declared with upper bound NPts, so valid indices run from 0 to NPts.
        Dim base2data(NPts) As Single
        Dim d(NPts) As Integer
        ' Results written by this form get Zoom_Idx 17 below, so for those windows, and any index
        ' of 17 or more, the window's own index is used.
        If child_property(windx).Zoom_Idx < 17 Then
            idx = child_property(windx).Zoom_Idx
        Else
            idx = windx
        End If
        Dim max_amp As Single
        FastFourier(NPts, idx, windx, base2data, max_amp)
        Dim max_val As Single
        ' Without normalising, the divisor also grows by NPts/2, which is 512 for 1024 points.
        If ChkBox_Norm.Checked Then
            max_val = max_amp / child_property(windx).max_y
        Else
            max_val = max_amp / (child_property(windx).max_y * NPts / 2)
        End If
        Dim max_count As Double
        Dim sum_ct As Double
        Dim title As String
        Dim j As Integer
        ' Bin j reads base2data(j+1), so element 1 is skipped; with 1024 points the half view
        ' fills d(1) to d(511). The full view also fills the upper half, but max_count and sum_ct
        ' come from the lower half only. Storing into the Integer array rounds each value.
        If ChkBox_Half.Checked Then
            For j = 1 To (NPts / 2 - 1)
                d(j) = base2data(j + 1) / max_val
                child_property(0).min_chan = 1
                child_property(0).max_chan = NPts / 2
                If d(j) > max_count Then max_count = d(j)
                sum_ct = sum_ct + d(j)
            Next j
        Else
            For j = 1 To (NPts / 2 - 1)
                d(j) = base2data(j + 1) / max_val
                d(NPts / 2 + j) = base2data(NPts / 2 + j + 1) / max_val
                child_property(0).min_chan = 1
                child_property(0).max_chan = NPts
                If d(j) > max_count Then max_count = d(j)
                sum_ct = sum_ct + d(j)
            Next j
        End If
        If RB_Phase.Checked Then child_property(0).min_y = -180
        If RB_Unwrap.Checked Then child_property(0).min_y = -360
        child_property(0).max_y = max_count
        child_property(0).sum_cts = sum_ct
        ' InStr returns 0 when there is no colon, so the whole title is kept.
        title = Mid$(child_property(windx).title, InStr(1, child_property(windx).title, ":") + 1, Len(child_property(windx).title))
        child_property(0).title = "Calculated Data:" & title
        Child_Init(0)   ' Generate Window
        child_property(0).data_typ = child_property(windx).data_typ
        child_property(0).Dyn_Flg = False
        child_property(0).Zoom_Idx = 17
        ReDim child_property(0).clr_data(child_property(0).max_chan)
        raw_data(0) = d
        ' The entered range is spread over NPts bins; 1000 over 1024 gives about 0.977 per bin.
        fft_x_fact = Convert.ToDouble(Txt_Range.Text) / NPts

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Plot_Result()

    End Sub

    Private Sub Calc_FFTs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As Integer
        windx = MdiMain.ActiveMdiChild.Tag
        NPts = (child_property(windx).max_chan - child_property(windx).min_chan) + 1
        Dim x As String
        x = child_property(windx).title
        ' InStrRev returns 0 when there is no backslash, so p is 1 and the whole title is shown.
        p = InStrRev(x, "\") + 1
        lbl_Wname.Text = Mid(x, p, (x.Length - (p - 1)))
        lbl_region.Text = child_property(windx).min_chan.ToString & " to " & child_property(windx).max_chan.ToString
    End Sub
End Class
