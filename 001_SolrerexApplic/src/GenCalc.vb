' A dialog that previews one spectrum from the active child window, bin by bin, divided by,
' multiplied by, or reduced by either a linear term (slope times bin number plus offset, set by
' two scroll bars) or a loaded reference array ref_data. Load reads the child's bin range and y
' span, then scales the scroll bars to suit that span. Each option or slider change updates ampl
' and slope. While the plot pane is open, each change also redraws through Preview, which computes
' every value, tracks the integer minimum and maximum, and draws connected segments. OK only sets
' DialogResult.
Option Explicit On

Public Class GenCalc

    ''' <summary>
    ''' Index into raw_data and child_property, read from the active child's Tag when the form
    ''' loads.
    ''' </summary>
    Dim windx As Byte

    ''' <summary>
    ''' Bin range of the child, shown read-only and used as the loop bounds in Preview.
    ''' </summary>
    Dim min_x, max_x As Integer
    ''' <summary>
    ''' Integer y range of the last preview; the min and max labels and the vertical scaling use it.
    ''' </summary>
    Dim c_ymin, c_ymax As Integer
    ''' <summary>
    ''' Scroll-bar units to offset (factor1) and to slope (factor2), fixed at load.
    ''' </summary>
    Dim factor1, factor2 As Double
    ''' <summary>
    ''' Current offset and slope used in constant mode.
    ''' </summary>
    Dim ampl, slope As Double

    ''' <summary>
    ''' Standard width hides the plot area; the extended width shows it.
    ''' </summary>
    Const FORM_STD_WDTH = 322
    Const FORM_EXT_WDTH = 644

    Private Sub Preview()

        Dim x_min, y_min, x_max, y_max, x As Integer

        Dim fact_x As Double
        ' Sized 0 to max_x so the bin number is the index directly; bins below min_x stay zero.
        Dim value(max_x) As Double
        Dim maxheight As Integer
        With PB_Plot
            Dim g As Graphics = .CreateGraphics

            Try
                ' Both start at zero, so the range always includes zero: values 5 to 9 give c_ymin
                ' 0 and c_ymax 9.
                c_ymax = 0
                c_ymin = 0
                If RB_Division.Checked = True Then
                    If RB_Constant.Checked = True Then
                        For x = min_x To max_x
                            ' With a zero slope or offset the bin is skipped and left at zero.
                            If (slope <> 0) And (ampl <> 0) Then
                                value(x) = CSng(raw_data(windx)(x) / (slope * x + ampl))
                                ' The test uses the unrounded value but stores it rounded: 3.6
                                ' makes c_ymax 4.
                                If c_ymax < value(x) Then c_ymax = CInt(value(x))
                                If c_ymin > value(x) Then c_ymin = CInt(value(x))
                            End If
                        Next
                    ElseIf RB_File.Checked = True Then
                        For x = min_x To max_x
                            ' The +1 keeps a bin of zero from becoming the divisor.
                            If CBox_Reverse.Checked = True Then
                                value(x) = CSng(CDbl(ref_data(x)) / CDbl(raw_data(windx)(x) + 1))
                            Else
                                value(x) = CSng(CDbl(raw_data(windx)(x)) / CDbl(ref_data(x) + 1))
                            End If
                            If c_ymax < value(x) Then c_ymax = CInt(value(x))
                            If c_ymin > value(x) Then c_ymin = CInt(value(x))
                        Next
                    End If
                ElseIf RB_Multiply.Checked = True Then
                    If RB_Constant.Checked = True Then
                        For x = min_x To max_x
                            value(x) = CSng(raw_data(windx)(x) * (slope * x + ampl))
                            If c_ymax < value(x) Then c_ymax = CInt(value(x))
                            If c_ymin > value(x) Then c_ymin = CInt(value(x))
                        Next
                    ElseIf RB_File.Checked = True Then
                        For x = min_x To max_x
                            ' The product goes straight into the Double array, with no Single
                            ' rounding as in the other branches.
                            value(x) = raw_data(windx)(x) * ref_data(x)
                            If c_ymax < value(x) Then c_ymax = CInt(value(x))
                            If c_ymin > value(x) Then c_ymin = CInt(value(x))
                        Next
                    End If
                ElseIf RB_Subtract.Checked = True Then
                    If RB_Constant.Checked = True Then
                        For x = min_x To max_x
                            value(x) = CSng(raw_data(windx)(x) - (slope * x + ampl))
                            If c_ymax < value(x) Then c_ymax = CInt(value(x))
                            If c_ymin > value(x) Then c_ymin = CInt(value(x))
                        Next
                    ElseIf RB_File.Checked = True Then
                        For x = min_x To max_x
                            If CBox_Reverse.Checked = True Then
                                ' Reverse swaps the operand order, as for division.
                                value(x) = ref_data(x) - raw_data(windx)(x)
                            Else
                                value(x) = raw_data(windx)(x) - ref_data(x)
                            End If
                            If c_ymax < value(x) Then c_ymax = CInt(value(x))
                            If c_ymin > value(x) Then c_ymin = CInt(value(x))
                        Next
                    End If
                End If

                lbl_minval.Text = "Min. y-value: " + Format(c_ymin, "Standard")
                lbl_maxval.Text = "Max. y-value: " + Format(c_ymax, "Standard")
                ' A flat range draws nothing and only clears the box; with both at zero, the
                ' scaling below would divide by zero.
                If c_ymax = c_ymin Then
                    .Refresh()
                    Exit Sub
                End If

                ' clear plot
                .Refresh()

                ' Height of the zero baseline, 15% below the box bottom. With Height 200, zero
                ' maps to pixel 230, out of view, and c_ymax maps to pixel 30.
                maxheight = CInt(1.15 * .Height)

                ' Pixels per bin: width 300 and max_x 1024 give about 0.29, so many bins share one
                ' pixel column.
                fact_x = CDbl(.Width / max_x)

                ' Each pass joins bin x to bin x+1, from bin 1 up to max_x whatever min_x is.
                For x = 1 To max_x - 1

                    ' compute lines
                    x_min = CInt(x * fact_x)
                    y_min = CInt(value(x) / c_ymax * .Height)
                    x_max = CInt((x + 1) * fact_x)
                    y_max = CInt(value(x + 1) / c_ymax * .Height)
                    ' draw lines
                    g.DrawLine(Pens.Red, x_min, maxheight - y_min, x_max, maxheight - y_max)
                Next

            Catch ex As Exception
                ' Any error while computing or drawing ends the preview with a beep and a message
                ' box; Finally still frees the Graphics object.
                Beep()
                MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "Basic Calculation Error")
            Finally
                g.Dispose()
            End Try
        End With
    End Sub


    Private Sub GenCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The child window's Tag holds its index as a number.
        windx = CByte(MdiMain.ActiveMdiChild.Tag)
        Dim file As String = child_property(windx).title
        min_x = child_property(windx).min_chan
        max_x = child_property(windx).max_chan
        ' Y span of the data; it sets how large the offset and slope can become.
        Dim ampl_ratio As Double = child_property(windx).max_y - child_property(windx).min_y
        Dim pos As Integer
        Dim temp, temp2 As Double
        Dim len As Integer = file.Length
        Dim i As Integer
        Dim str As String

        Width = FORM_STD_WDTH

        'User defined bins in graph
        Txt_LoBin.Text = min_x.ToString
        Txt_HiBin.Text = max_x.ToString
        Txt_LoBin.Enabled = False
        Txt_HiBin.Enabled = False
        RB_NormArea.Enabled = False
        RB_NormMax.Enabled = False
        ChkBox_ROI.Enabled = False

        'File Box
        lbl_File.Text = "not defined"

        ' Keeps only the text after the last backslash, so "dir\sub\run.dat" becomes "run.dat".
        pos = InStr(file, "\")
        Do While pos > 0
            file = Mid(file, pos + 1, file.Length - pos)
            pos = InStr(file, "\")
        Loop
        GBox_Source.Text = file


        str = "The following calculation is performed: Data - (Factor * Bin-No + Offset)"
        ToolTip1.SetToolTip(RB_Subtract, str)
        str = "The following calculation is performed: Data * (Factor * Bin-No + Offset)"
        ToolTip1.SetToolTip(RB_Multiply, str)
        str = "The following calculation is performed: Data / (Factor * Bin-No + Offset)"
        ToolTip1.SetToolTip(RB_Division, str)

        ' Tries the span divided by 1, 10, 100 and so on, up to the digit count of its text form.
        ' It stops at the first candidate for which span plus slope times max_x plus offset stays
        ' below 2^32-1. Example: span 5000 over bins 0 to 1000 gives temp 5000 and temp2 5, a
        ' total of 15000, so it stops at once. If no candidate fits, the last one is kept.
        For i = 0 To ampl_ratio.ToString.Length - 1
            temp = CSng(ampl_ratio / (10 ^ i))
            temp2 = temp / (max_x - min_x)
            If ampl_ratio + temp2 * max_x + temp < 2 ^ 32 - 1 Then Exit For
        Next
        ' Scales the bars so their maximum positions give offset temp and slope temp2.
        factor1 = temp / HScB_Offset.Maximum
        factor2 = temp2 / HScB_Slope.Maximum

        ' Starting at 1 gives the smallest nonzero offset and slope. The handlers ignore these
        ' changes outside constant mode, so ampl and slope are also set directly.
        HScB_Offset.Value = 1
        HScB_Slope.Value = 1
        ampl = HScB_Offset.Value * factor1
        slope = HScB_Slope.Value * factor2
        lbl_offset.Text = Format(ampl, "Scientific")
        lbl_slope.Text = Format(slope, "Scientific")

    End Sub

    ''' <summary>
    ''' Switches the inputs to the reference file. The handler does not test Checked, so it also
    ''' runs when the button is cleared.
    ''' </summary>
    Private Sub RB_File_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_File.CheckedChanged

        But_File.Enabled = True
        HScB_Offset.Enabled = False
        HScB_Slope.Enabled = False

        lbl_offset.Enabled = False
        lbl_slope.Enabled = False
    End Sub

    Private Sub RB_Constant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Constant.CheckedChanged

        But_File.Enabled = False
        HScB_Offset.Enabled = True
        HScB_Slope.Enabled = True

        lbl_offset.Enabled = True
        lbl_slope.Enabled = True
    End Sub

    Private Sub But_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_File.Click

        ' Sets the shared fsel_mode before showing File_Select modally.
        fsel_mode = 7
        File_Select.ShowDialog()
    End Sub

    Private Sub CBox_Reverse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBox_Reverse.CheckedChanged


        If CBox_Reverse.Checked = True Then
            ToolTip1.SetToolTip(RB_Division, "Division: Loaded-Data / Raw-Data")
            ToolTip1.SetToolTip(RB_Subtract, "Subtraction: Loaded-Data - Raw-Data")
        Else
            ToolTip1.SetToolTip(RB_Division, "Division: Raw-Data / Loaded-Data")
            ToolTip1.SetToolTip(RB_Subtract, "Subtraction: Raw-Data - Loaded-Data")
        End If
        ' The caption "&Hide" marks the plot pane as open, so the preview is redrawn only then.
        If Button_Preview.Text = "&Hide" Then Call Preview()
    End Sub

    Private Sub HScB_Slope_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScB_Slope.ValueChanged
        ' In file mode the slider positions do not change slope or offset.
        If RB_Constant.Checked = True Then
            slope = HScB_Slope.Value * factor2
            lbl_slope.Text = Format(slope, "Scientific")
            If Button_Preview.Text = "&Hide" Then Call Preview()
        End If
    End Sub

    Private Sub HScB_Offset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScB_Offset.ValueChanged
        If RB_Constant.Checked = True Then
            ampl = HScB_Offset.Value * factor1
            lbl_offset.Text = Format(ampl, "Scientific")
            If Button_Preview.Text = "&Hide" Then Call Preview()
        End If
    End Sub
    Private Sub Button_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Preview.Click

        ' The caption serves as the toggle state; opening widens the form and draws at once.
        If Button_Preview.Text = "&Preview" Then
            Button_Preview.Text = "&Hide"
            Width = FORM_EXT_WDTH
            Call Preview()
        ElseIf Button_Preview.Text = "&Hide" Then
            Button_Preview.Text = "&Preview"
            Width = FORM_STD_WDTH
        End If
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click

        Close()
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click

        ' Setting DialogResult closes a modal form with OK.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub RB_Multiply_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Multiply.CheckedChanged


        ' CheckedChanged fires for both the cleared and the newly checked button, so a switch can
        ' redraw twice.
        If Button_Preview.Text = "&Hide" Then Call Preview()
    End Sub

    Private Sub RB_Division_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Division.CheckedChanged

        If Button_Preview.Text = "&Hide" Then Call Preview()
    End Sub
    Private Sub RB_Subtract_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Subtract.CheckedChanged

        If Button_Preview.Text = "&Hide" Then Call Preview()
    End Sub

End Class
