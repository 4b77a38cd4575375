' Fits either a straight line or one of several single-peak shapes to a channel range of a raw
' data buffer, writes the result into a window's info label and draws the fitted curve. LIN_FIT
' copies the range and calls Fit_Line for a weighted or unweighted least-squares line. PEAK_FIT
' sets shape constants from the FIT ini section, estimates height, centre and width, then runs a
' damped Levenberg-Marquardt loop: ML_Coeff builds the curvature matrix and gradient, and deltab
' solves for the step by Cramer's rule. All of these share module state: the range lft/rgt, the
' arrays a, atry, covar and oneda, and SUCCESS, which PlotFitCurve checks before drawing fitcurve
' into window fit_windx. A fit must therefore run before PlotFitCurve.
Imports System.Math
Imports System.Drawing
Imports Solrerex_Applic.Typen
Imports Solrerex_Applic.Basic_Routines
Imports Solrerex_Applic.Math_Defs

Module Fitting

    ''' <summary>
    ''' Section name under which every fit setting is read from Solrerex.ini.
    ''' </summary>
    Const INI_SECT As String = "FIT"

    ''' <summary>
    ''' lft and rgt are the inclusive channel limits of the current fit. They are set by LIN_FIT and
    ''' PEAK_FIT and read by calc_fit_curve, ML_Coeff, PlotFitCurve and the q calculation in
    ''' Fit_Line. S is the Student exponent read from S_FACT.
    ''' </summary>
    Dim lft, rgt, n, S As Integer
    ''' <summary>
    ''' For a peak, a(0) is the height, a(1) the centre channel and a(2) the full width at half
    ''' maximum. For a line, a(1) is the intercept at x=0 and a(2) the slope.
    ''' </summary>
    Dim a() As Double = New Double(2) {}
    ''' <summary>
    ''' Trial parameters a + step that ML_Coeff evaluates; calc_fit_curve draws from atry, not from
    ''' a.
    ''' </summary>
    Dim atry() As Double = New Double(2) {}
    ''' <summary>
    ''' Curvature matrix built from weighted products of the parameter derivatives. Every ML_Coeff
    ''' call rebuilds it, and the iteration loop enlarges its diagonal before deltab solves with it.
    ''' </summary>
    Dim covar(,) As Double = New Double(2, 2) {}
    ''' <summary>
    ''' Holds the weighted gradient from ML_Coeff when deltab is entered and the parameter step when
    ''' it returns, because deltab overwrites it in place.
    ''' </summary>
    Dim oneda() As Double = New Double(2) {}
    ''' <summary>
    ''' E, m, P, rho and clog are set per fit type in PEAK_FIT and must be set before ML_Coeff or
    ''' calc_fit_curve runs. sig is the single standard deviation used to weight every channel.
    ''' </summary>
    Dim sig, sig_a, sig_b, chi2, E, m, P, rho, clog As Double
    ''' <summary>
    ''' True only after the last fit succeeded; while it is False, PlotFitCurve draws nothing.
    ''' </summary>
    Dim SUCCESS As Boolean
    ''' <summary>
    ''' Menu caption of the chosen peak shape, shown in front of the result text.
    ''' </summary>
    Dim fit_type As String

    ''' <summary>
    ''' Expands the 3x3 determinant along row 0, using columns (i+1) Mod 3 and (i+2) Mod 3 so the
    ''' cyclic order supplies each cofactor's sign. For i=0 the term is m00*(m11*m22 - m12*m21). An
    ''' exception, for example from a matrix smaller than 3x3, returns 0, and deltab treats that as
    ''' not solvable.
    ''' </summary>
    Private Function deter(ByVal matrix(,) As Double) As Double
        Dim retval, t1, t2, sum As Double
        Try
            For i = 0 To 2
                t1 = matrix(1, (i + 1) Mod 3) * matrix(2, (i + 2) Mod 3)
                t2 = matrix(1, (i + 2) Mod 3) * matrix(2, (i + 1) Mod 3)
                sum += matrix(0, i) * (t1 - t2)
            Next i
            retval = sum
        Catch ex As Exception
            retval = 0
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Evaluates the selected shape at every channel lft..rgt using the trial parameters atry, with
    ''' X = (channel - centre)/width. It returns the sum of the values, which PEAK_FIT reports as
    ''' the area, and stores the largest value as the window's max_y for PlotFitCurve. Except for
    ''' Hamilton, each shape has height atry(0) at X=0. For example, the Gaussian with clog = 4·ln2
    ''' at X=0.5 gives exp(-ln2) = 0.5, so atry(2) is the full width at half maximum. An exception
    ''' returns 0 and leaves max_y unchanged.
    ''' </summary>
    Private Function calc_fit_curve() As Double
        ' fitcurve(i) belongs to channel lft+i. A Type_of_Fit not handled below leaves every entry
        ' at 0.
        ReDim fitcurve(rgt - lft)
        Dim X, e_x, e_val, corr, maxf, sum As Double
        Try
            For i As Integer = 0 To (rgt - lft)
                Select Case Type_of_Fit
                    Case 3  ' Error Peak 
                        X = (i + lft - atry(1)) / atry(2)
                        e_x = Abs(2 * X)
                        ' With clog = ln2, X=±0.5 gives half height for any E. E=1 gives
                        ' exp(-4·ln2·X²), the Gaussian form, and E=2 gives exp(-ln2·|2X|), the
                        ' Laplace form below.
                        e_val = e_x ^ (2 / E)
                        fitcurve(i) = atry(0) * Exp(-clog * e_val)
                    Case 5, 6, 10  ' Gaussian, Gauss-Lorentz  and Lorentzian Peak 
                        X = (i + lft - atry(1)) / atry(2)
                        e_x = X * X
                        e_val = Exp(-e_x * clog)
                        ' m mixes the two terms. Type 5 sets m=0, a pure Gaussian; type 10 sets
                        ' m=1, giving A/(4X²+1); type 6 takes m from GL_MIX. Both terms equal A/2
                        ' at X=±0.5.
                        fitcurve(i) = (1 - m) * atry(0) * e_val + m * (atry(0) / (4 * e_x + 1))
                    Case 7            'Hamilton 
                        X = (i + lft - atry(1)) / atry(2)
                        e_x = X * X
                        e_val = Exp(-2 * X)
                        ' Uses no shape constant: the value A·exp(-2X)/width falls steadily with
                        ' increasing channel.
                        fitcurve(i) = atry(0) * e_val / atry(2)
                    Case 8            'Laplace 
                        X = (i + lft - atry(1)) / atry(2)
                        e_x = Abs(X)
                        e_val = Exp(-clog * e_x)
                        fitcurve(i) = atry(0) * e_val
                    Case 9            ' Logistic 
                        X = (i + lft - atry(1)) / atry(2)
                        ' With clog = 2·ln(3+2√2), X=0.5 gives e_x ≈ 0.172 and 4·0.172/1.172² ≈
                        ' 0.5, so here too half height lies at X=±0.5.
                        e_x = Exp(-X * clog)
                        corr = 1 + e_x
                        fitcurve(i) = (4 * atry(0) * e_x / (corr * corr))
                    Case 12           ' Pearson VII Peak 
                        ' e_x = 2^(1/P)-1 makes (1+e_x)^P equal 2 when e_val is ±1, so half height
                        ' lies half a width from the centre for any P.
                        e_x = 2 ^ (1 / P) - 1
                        e_val = 2 * (i + lft - atry(1)) / atry(2)
                        corr = e_val * e_val * e_x
                        fitcurve(i) = atry(0) / ((1 + corr) ^ P)
                    Case 13           ' Student Peak 
                        X = (i + lft - atry(1)) / atry(2)
                        e_x = X * X
                        ' clog = 4·4^(1/(S+1))-4 makes corr = 4^(1/(S+1)) at X=0.5. Raising that
                        ' to (S+1)/2 gives 2, so half height lies at X=±0.5 for any S.
                        corr = 1 + clog * e_x
                        fitcurve(i) = (atry(0) / (corr ^ ((S + 1) / 2)))
                    Case 15, 16       ' Extreme Left & Right Peak 
                        X = (i + lft - atry(1)) / atry(2)
                        ' rho = +1 or -1 mirrors the curve about the centre. At X=0 the exponent
                        ' -1-0+1 is 0, giving height atry(0).
                        e_val = rho * X * clog
                        e_x = Exp(-e_val)
                        fitcurve(i) = atry(0) * Exp(-e_x - e_val + 1)
                    Case 17, 18       ' LogNormal Left & Right Peak 
                        X = (i + lft - atry(1)) / atry(2)
                        ' e_x is 1 at the centre. With clog = ln2/(ln rho)², the curve is at half
                        ' height at X = rho/(rho+1) and X = -1/(rho+1), exactly one width apart;
                        ' for rho=0.5 these are 1/3 and -2/3. On the side where e_x ≤ 0 the
                        ' logarithm is undefined, so the curve is 0 there.
                        e_x = X * (rho ^ 2 - 1) / rho + 1
                        If (e_x > 0) Then
                            fitcurve(i) = atry(0) * Exp(-clog * Log(e_x) ^ 2)
                        Else
                            fitcurve(i) = 0
                        End If
                End Select
                ' maxf starts at 0, so an all-zero or negative curve leaves max_y at 0.
                If fitcurve(i) > maxf Then maxf = fitcurve(i)
                sum += fitcurve(i)
            Next i
            child_property(fit_windx).max_y = maxf
        Catch ex As Exception
            sum = 0
        End Try
        Return sum
    End Function

    '===================================================================

    Public Sub PlotFitCurve()
        ' Draws fitcurve over the plot of window fit_windx as one segment per pair of neighbouring
        ' channels. x is (channel - min_chan) times the pixels per visible channel. The vertical
        ' full scale is 2^j, where j comes from manu_Y or from max_y. Nothing is drawn unless
        ' SUCCESS is set and the range spans fewer than 1025 channels.
        Dim plot_pts(1024) As Integer
        Dim colr As Pen
        Dim i, j, L, R, H, z0, z1, lft_pt, rgt_pt As Integer
        Dim Yfct, PB_WDTH_CHAN As Double
        lft_pt = child_property(fit_windx).min_chan
        rgt_pt = child_property(fit_windx).max_chan
        Dim ll As Control = graphs(fit_windx).PB_Plot
        ' The 2-pixel yellow pen remains only when fitline_col is outside 0..7.
        colr = New Pen(Color.Yellow, 2)
        ' Drawing straight onto the control is not part of its own painting, so the line vanishes
        ' at its next repaint. g is disposed after drawing.
        Dim g As Graphics = ll.CreateGraphics
        Select Case fitline_col
            Case 0 : colr = Pens.Black
            Case 1 : colr = Pens.Blue
            Case 2 : colr = Pens.Green
            Case 3 : colr = Pens.Cyan
            Case 4 : colr = Pens.Red
            Case 5 : colr = Pens.Magenta
            Case 6 : colr = Pens.Yellow
            Case 7 : colr = Pens.White
        End Select
        If rgt - lft < 1025 Then
            Try
                '---- Plot fit curve
                If SUCCESS Then
                    ' Repaints the data plot first, so an earlier fit line is cleared before the
                    ' new one is drawn.
                    graphs(fit_windx).PB_Plot.Refresh()
                    H = ll.Height
                    PB_WDTH_CHAN = ll.Width / (rgt_pt - lft_pt)
                    If child_property(fit_windx).manu_Y = 0 Then
                        ' j = log2(max_y) + 0.5, converted to Integer. max_y = 1500 gives 10.55 +
                        ' 0.5 → 11, a full scale of 2048; max_y = 1000 gives 10.47 → 10, a full
                        ' scale of 1024.
                        j = Log(child_property(fit_windx).max_y) / 0.6931471805599453 + 0.5
                    Else
                        j = child_property(fit_windx).manu_Y
                    End If
                    If child_property(fit_windx).Log_Flg Then
                        ' Log scale: a value of 2^j reaches the top edge and a value of 1 the
                        ' bottom, because ln 1 = 0.
                        Yfct = H / Log(2 ^ (j))
                        ' Both branches draw the same segments; one loops over offsets, the other
                        ' over channels.
                        If Type_of_Fit > 0 Then
                            '---- Log Plot & Fit-Curve
                            For i = 0 To rgt - lft - 1
                                L = (lft + i - lft_pt) * PB_WDTH_CHAN
                                R = (lft + i - lft_pt + 1) * PB_WDTH_CHAN
                                ' The Log of a zero or negative curve value cannot be turned into
                                ' an Integer pixel. The exception then ends drawing through the
                                ' empty Catch.
                                z0 = Log(fitcurve(i)) * Yfct
                                z1 = Log(fitcurve(i + 1)) * Yfct
                                g.DrawLine(colr, L, H - z0, R, H - z1)
                            Next
                        Else
                            ' Here i is the channel; fitcurve(0) is channel lft.
                            For i = lft To rgt - 1
                                L = (i - lft_pt) * PB_WDTH_CHAN
                                R = (i - lft_pt + 1) * PB_WDTH_CHAN
                                z0 = Log(fitcurve(i - lft)) * Yfct
                                z1 = Log(fitcurve(i - lft + 1)) * Yfct
                                g.DrawLine(colr, L, H - z0, R, H - z1)
                            Next
                        End If
                    Else
                        ' Linear scale: 2^j fills the height, so j = 11 and H = 400 give about
                        ' 0.195 pixels per count.
                        Yfct = (H / (2 ^ (j)))
                        If (j = 31) Then Yfct = Yfct / 2
                        If Type_of_Fit > 0 Then
                            '---- Lin Plot & Fit-Curve
                            For i = 0 To rgt - lft - 1
                                L = (i - lft_pt + lft) * PB_WDTH_CHAN
                                R = (i - lft_pt + lft + 1) * PB_WDTH_CHAN
                                z0 = fitcurve(i) * Yfct
                                z1 = fitcurve(i + 1) * Yfct
                                g.DrawLine(colr, L, H - z0, R, H - z1)
                            Next
                        Else
                            For i = lft To rgt - 1
                                L = (i - lft_pt) * PB_WDTH_CHAN
                                R = (i - lft_pt + 1) * PB_WDTH_CHAN
                                z0 = fitcurve(i - lft) * Yfct
                                z1 = fitcurve(i - lft + 1) * Yfct
                                g.DrawLine(colr, L, H - z0, R, H - z1)
                            Next
                        End If
                    End If
                End If
            Catch
            End Try
            ' Releases the Graphics object that CreateGraphics created for this call.
            g.Dispose()
        End If
    End Sub

    Public Sub Fit_Line(ByVal x_lft As Integer, ByVal x_rgt As Integer, _
                        ByVal Y() As Double, ByVal mwt_flg As Boolean, _
                        ByRef chi2 As Double, ByRef a_ret As Double, ByRef b_ret As Double, _
                        ByRef q_ret As Double, ByRef siga_ret As Double, ByRef sigb_ret As Double)
        'Given a set of data points Y(lft:rgt), fit them to a straight line y =
        '(a)+(b)*x by minimizing chi2. Returned are a, b and their respective probable
        'uncertainties sig(a) and sig(b), chi2, and the goodness-of-fit probability q.
        'Note that if mwt_flg=0, then ALL instances of sig are to be omitted from (4.2.1)

        Dim sigdat, t, wt, ss, sx, sy, xx As Double
        Dim sxoss, q As Double
        ' Element i of Y belongs to x = i + x_lft throughout.
        Dim n As Integer = (x_rgt - x_lft) + 1
        ' Results go into the module fields a(1), a(2), sig_a and sig_b and are copied to the
        ' ByRef outputs at the end, so LIN_FIT reads a(1) and a(2) directly.
        a(1) = 0
        a(2) = 0
        sig_a = 0
        sig_b = 0
        If mwt_flg Then
            ss = 0    'Accumulate sums, with weights or without weights
            For i = 0 To (x_rgt - x_lft)
                ' The weight 1/Y treats each count as having variance Y, so a zero count would
                ' divide by zero. LIN_FIT turns weighting off whenever any value is 0.
                wt = 1 / Y(i)
                ss = ss + wt
                sx = sx + (i + x_lft) * wt
                sy = sy + Y(i) * wt
            Next i
        Else
            For i = 0 To (x_rgt - x_lft)
                sx = sx + (i + x_lft)
                sy = sy + Y(i)
            Next i
            ss = n
        End If
        ' The weighted mean x is subtracted below, so the slope is computed from centred
        ' abscissas.
        sxoss = sx / ss
        If mwt_flg Then
            For i = 0 To (x_rgt - x_lft)
                t = Sqrt(Y(i))
                xx = (i + x_lft - sxoss) / t
                ' sigdat here is the sum of the squared, weighted, centred abscissas. It is reused
                ' further down for the residual scatter.
                sigdat += xx * xx
                a(2) = a(2) + xx * Y(i) / t
            Next i
        Else
            For i = 0 To (x_rgt - x_lft)
                xx = (i + x_lft - sxoss)
                sigdat += xx * xx
                a(2) = a(2) + xx * Y(i)
            Next
        End If

        ' Unweighted example: points x = 0, 1, 2 with Y = 1, 3, 5 give sx=3, sy=9, ss=3 and mean
        ' 1. The centred x are -1, 0, 1, so sigdat = 2, the slope is (-1+5)/2 = 2 and the
        ' intercept is (9-3·2)/3 = 1.
        a(2) = a(2) / sigdat
        a(1) = (sy - sx * a(2)) / ss
        sig_a = Sqrt((1 + (sx * sx) / (ss * sigdat)) / ss)
        sig_b = Sqrt(1 / sigdat)
        q = 1
        ' Only the weighted fit computes q. The unweighted fit has no errors to test chi2
        ' against, so q stays 1 and the errors are rescaled by the residual scatter.
        If mwt_flg Then
            For i = 0 To (x_rgt - x_lft)
                t = Sqrt(Y(i))
                ' chi2 adds to whatever value the caller passed in; LIN_FIT's local variable
                ' starts at 0.
                chi2 = chi2 + ((Y(i) - a(1) - (a(2) * (i + x_lft))) / t) ^ 2
            Next i
            ' Uses the module lft and rgt rather than x_lft and x_rgt, so they must match the
            ' passed range; LIN_FIT sets them before calling. For n points gammq gets (n-2)/2, so
            ' 11 points give 4.5.
            If ((rgt - lft) + 1) > 2 Then
                q = gammq(0.5 * (rgt - lft - 1), 0.5 * chi2)
                'Equation (4.2.12)
                'For practical purposes, an acceptable model should have Q larger, say than 10-3 or 10-2.
            End If
        Else
            For i = 0 To (x_rgt - x_lft)
                chi2 = chi2 + ((Y(i) - a(1) - (a(2) * (i + x_lft))) ^ 2)
            Next i
            ' LIN_FIT's range check guarantees n ≥ 3, so n-2 ≥ 1. In the example above chi2 is 0,
            ' so both errors become 0.
            sigdat = Sqrt(chi2 / (n - 2))
            'Equation (4.2.13).
            sig_a *= sigdat
            sig_b *= sigdat
        End If

        a_ret = a(1)
        b_ret = a(2)
        q_ret = q
        siga_ret = sig_a
        sigb_ret = sig_b
    End Sub


    ''' <summary>
    ''' Fits a straight line to channels lft_pt..rgt_pt of the data shown in window windx and writes
    ''' intercept, slope, chi2 and q into lbl_info3. It fills fitcurve with the line for
    ''' PlotFitCurve. On success it sets SUCCESS, saves Dyn_Flg into Fit_Dyn_FLG and clears Dyn_Flg;
    ''' on failure it clears SUCCESS and beeps.
    ''' </summary>
    Public Sub LIN_FIT(ByVal windx As Byte, ByVal lft_pt As Integer, ByVal rgt_pt As Integer)
        Dim i As Integer
        Dim pt_idx As Byte
        Dim intcpt, b, q, chi2, max_y, fit_sum, min_val As Double
        Dim ydata(rgt_pt - lft_pt) As Double
        Dim data_err(rgt_pt - lft_pt) As Double
        ReDim fitcurve(rgt_pt - lft_pt)
        Dim str0, str1, str2, str3, str4 As String
        Dim ll As Control
        ll = graphs(windx).lbl_info3
        Dim mwt_flg As Boolean
        graphs(windx).PB_Plot.Cursor = Cursors.WaitCursor
        rgt = rgt_pt
        lft = lft_pt
        ' A Zoom_Idx below 17 makes the window use that buffer's data; otherwise the window uses
        ' its own.
        If child_property(windx).Zoom_Idx < 17 Then pt_idx = child_property(windx).Zoom_Idx _
                                                    Else pt_idx = windx
        Dim Y() As Integer = raw_data(pt_idx)
        ' Before the fit moves to this window, a previously fitted window below 17 gets its normal
        ' labels back and is repainted, which removes its fit line.
        If fit_windx < 17 Then
            graphs(fit_windx).lbl_info3.Visible = False
            graphs(fit_windx).lbl_info1.Visible = True
            graphs(fit_windx).lbl_info2.Visible = True
            If windx <> fit_windx Then
                Dim uu As Byte = fit_windx
                graphs(fit_windx).PB_Plot.Refresh()
                fit_windx = 17
                fit_windx = uu
            End If
        End If
        graphs(windx).lbl_info3.Visible = True
        graphs(windx).lbl_info1.Visible = False
        graphs(windx).lbl_info2.Visible = False
        ' From here on, PlotFitCurve and calc_fit_curve work on this window.
        fit_windx = windx
        mwt_flg = True
        ' Spans from 2 to 1024 are accepted, so Fit_Line always gets at least 3 points.
        If (rgt_pt - lft_pt) < 2 Or (rgt_pt - lft_pt) > 1024 Then
            str4 = " Invalid range or too many data points (>1024)!"
            If fit_windx = windx Then graphs(windx).PB_Plot.Refresh()
            ll.Text = str4
            SUCCESS = False
            Beep()
            graphs(windx).PB_Plot.Cursor = Cursors.Default
            Exit Sub
        End If
        For i = 0 To rgt_pt - lft_pt
            ydata(i) = Y(lft_pt + i)
            ' A single zero count switches the whole range to the unweighted fit.
            If ydata(i) = 0 Then mwt_flg = False
        Next i
        ' Fit_Line also leaves its coefficients in a(1) and a(2), which the code below uses
        ' instead of intcpt and b.
        Fit_Line(lft_pt, rgt_pt, ydata, mwt_flg, chi2, intcpt, b, q, sig_a, sig_b)
        fit_sum = 0
        For i = 0 To rgt_pt - lft_pt
            fit_sum += ydata(i)
            ' min_val starts at 0, so it changes only for negative values.
            If (min_val > ydata(i)) Then
                min_val = ydata(i)
            End If
        Next
        For i = 0 To rgt_pt - lft_pt
            ' Values are written back raised by |min_val| and converted to Integer. Negative data
            ' are lifted to start at zero; non-negative data keep their values.
            Y(lft_pt + i) = ydata(i) + Abs(min_val)
            If max_y < Y(lft_pt + i) Then max_y = Y(lft_pt + i)
        Next
        ' The test fails only when max_y and fit_sum are both 0 and min_val equals max_y, which
        ' happens only for an all-zero range.
        If (Not (max_y = 0)) Or (Not (fit_sum = 0)) Or (min_val < max_y) Then
            ' Apply Fit-Curve to Plot-Buffer
            For i = 0 To rgt_pt - lft_pt
                ' Line value at channel lft_pt+i, rounded to Single.
                fitcurve(i) = CSng(a(1) + a(2) * (i + lft_pt))
            Next
            '---- Fit-values for Top-Display and txt_Info
            str0 = " Intercept at x=" & CStr(lft_pt) & ": " & _
                   Format(a(1) + a(2) * lft_pt, "###0.0") & _
                   " +/- " & Format(sig_a, "###0.0")
            str1 = "  Slope=" & Format(a(2), "0.000e-00") & " +/- " & Format(sig_b, "0.000e-00")
            str2 = "  Chi2: " & Format(chi2, "0.0")
            str3 = "  Goodness-of-Fit: " & Format(q, "0.00")
            ll.Text = str0 & str1 & str2 & str3 & " "
            SUCCESS = True
            graphs(windx).PB_Plot.Cursor = Cursors.Default
            Fit_Dyn_FLG = child_property(windx).Dyn_Flg
            child_property(windx).Dyn_Flg = False
            Exit Sub
        Else
            str4 = " Calculation failed. Check fit-region and for Zero-values! "
            If fit_windx = windx Then graphs(windx).PB_Plot.Refresh()
            ll.Text = str4
            SUCCESS = False
            graphs(windx).PB_Plot.Cursor = Cursors.Default
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Fits the shape chosen by Type_of_Fit to channels lft_in..rgt_in with three parameters:
    ''' height, centre and FWHM. It sets the shape constants, estimates start values from the
    ''' highest channel and its half-maximum crossings, then iterates until chi2 falls by less than
    ''' 1/DELTA. Every failure path ends at RETURN_, which picks a message, clears SUCCESS and
    ''' beeps; convergence jumps to FIT_OK.
    ''' </summary>
    Public Sub PEAK_FIT(ByVal windx As Byte, lft_in As Integer, rgt_in As Integer)
        Dim pt_idx As Byte
        Dim i As Integer
        Dim max, peak_pos, a_lft, a_rgt As Integer
        Dim diff, chi2, corr, status_old, q As Double
        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim str5 As String
        Dim str6 As String
        Dim str7 As String
        Dim str8 As String
        Dim idx As Integer
        Dim icpit As Integer
        Dim j, kk As Byte
        Dim ll As Control
        ll = graphs(windx).lbl_info3
        If Type_of_Fit = 3 Then
            ' E_FACT is stored in hundredths.
            E = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "E_FACT", 200, 50) / 100
            clog = Log(2)
            fit_type = Solrerex_Applic.MdiMain.TSM_FitErrorPeak.Text
        ElseIf (Type_of_Fit = 5) Then
            m = 0
            clog = 4 * Log(2)
            fit_type = Solrerex_Applic.MdiMain.TSM_FitGaussianPeak.Text
        ElseIf (Type_of_Fit = 6) Then
            ' GL_MIX/100 becomes the Lorentzian share m.
            m = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "GL_MIX", 100, 0) / 100
            clog = 4 * Log(2)
            fit_type = Solrerex_Applic.MdiMain.TSM_FitGaussLorentz.Text
        ElseIf (Type_of_Fit = 8) Then
            clog = 2 * Log(2)
            fit_type = Solrerex_Applic.MdiMain.TSM_FitLaplacePeak.Text
        ElseIf (Type_of_Fit = 9) Then
            clog = 2 * Log(3 + 2 * Sqrt(2))
            fit_type = Solrerex_Applic.MdiMain.TSM_FitLogisticPeak.Text
        ElseIf (Type_of_Fit = 10) Then
            m = 1
            clog = 4 * Log(2)
            fit_type = Solrerex_Applic.MdiMain.TSM_FitLorentzianPeak.Text
        ElseIf (Type_of_Fit = 12) Then
            ' M_FACT/100 becomes the Pearson exponent P.
            P = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "M_FACT", 1000, 10) / 100
            fit_type = Solrerex_Applic.MdiMain.TSM_FitPearsonVIIPeak.Text
        ElseIf (Type_of_Fit = 13) Then
            S = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "S_FACT", 1000, 1)
            clog = 4 * 4 ^ (1 / (S + 1)) - 4  'new clog for Student Peak 
            fit_type = Solrerex_Applic.MdiMain.TSM_FitStudentPeak.Text
        ElseIf (Type_of_Fit = 15) Then
            rho = 1
            clog = 2.4463386037
            fit_type = Solrerex_Applic.MdiMain.TSM_FitExtremeLeft.Text
        ElseIf (Type_of_Fit = 16) Then
            rho = -1
            clog = 2.4463386037
            fit_type = Solrerex_Applic.MdiMain.TSM_FitExtremeRight.Text
        ElseIf (Type_of_Fit = 17) Then
            ' rho is R_FACT/100. Type 17 uses its reciprocal, which flips the sign of (rho²-1)/rho
            ' and leaves clog unchanged, so the curve is the exact mirror of type 18.
            rho = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "R_FACT", 99, 10) / 100
            rho = 1 / rho
            clog = Log(2) / ((Log(rho)) ^ 2)
            fit_type = Solrerex_Applic.MdiMain.TSM_FitLogNormalLeft.Text
        ElseIf (Type_of_Fit = 18) Then
            rho = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "R_FACT", 99, 10) / 100
            clog = Log(2) / ((Log(rho)) ^ 2)
            fit_type = Solrerex_Applic.MdiMain.TSM_FitLogNormRight.Text
        End If
        If fit_windx < 17 And Type_of_Fit <> 0 Then
            If windx <> fit_windx Then
                Dim uu As Byte = fit_windx
                fit_windx = 17
                fit_windx = uu
            End If
        End If
        graphs(windx).lbl_info3.Visible = True
        graphs(windx).lbl_info1.Visible = False
        graphs(windx).lbl_info2.Visible = False
        ll.Text = "Non-Linear Peak-Fit"
        graphs(windx).PB_Plot.Cursor = Cursors.WaitCursor
        rgt = rgt_in
        lft = lft_in
        If child_property(windx).Zoom_Idx < 17 Then pt_idx = child_property(windx).Zoom_Idx Else _
                                                    pt_idx = windx
        Dim Y() As Integer = raw_data(pt_idx)
        Dim errdel As Double
        Dim Yerr2(rgt_in - lft_in) As Double
        ' Same span limits as LIN_FIT. An invalid span leaves idx at 0, and RETURN_ reports it
        ' with "Out of range!".
        If rgt_in - lft_in < 2 Or rgt_in - lft_in > 1024 Then
            str8 = " Out of range!"
        Else
            '---- Get Iterations & Delta
            icpit = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "MAX_ITER", 1000, 10)
            ' Convergence threshold on the chi2 decrease; DELTA = 100000 gives 1e-5.
            errdel = 1 / CLng(Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "DELTA", 1000000000, 100))
            '---- Prepare Peak-Fitting
            max = 0 : idx = 0
            For i = lft_in To rgt_in
                ' Because of >=, the rightmost channel holding the maximum becomes peak_pos.
                If Y(i) >= max Then peak_pos = i : max = Y(i)
            Next
            str8 = " No Convergency!"
            ' An all-zero range or a peak at channel 0 skips fitting and leaves idx at 0.
            If max <> 0 AndAlso peak_pos <> 0 Then
                ' First channel right of the peak below half maximum; if there is none, a_rgt
                ' stays 0. The leftward search below uses the module lft, which equals lft_in.
                For i = peak_pos To rgt_in
                    If Y(i) < max / 2 Then
                        a_rgt = i : Exit For
                    End If
                Next
                For i = peak_pos To lft Step -1
                    If Y(i) < (max / 2) Then
                        a_lft = i : Exit For
                    End If
                Next

                ' Example: a maximum of 400 at channel 100, with the first sub-200 channels at 104
                ' and 97, gives a(0)=400, a(1)=100 and a(2)=7.
                a(0) = max
                a(1) = peak_pos
                ' FWHM 1st estimation
                a(2) = a_rgt - a_lft
                ' Zeroes covar, oneda and atry before the first ML_Coeff call.
                ReDim covar(2, 2) : ReDim oneda(2) : ReDim atry(2)
                ' diff is the damping factor. It starts at 1e-4, drops tenfold after an improving
                ' step and grows tenfold after a worse one.
                diff = 0.0001
                '---- Determine estimated Standard-deviation 
                sig = Sqrt(max)
                ' Statistical deviation of Y(Lft:Rgt)
                For i = lft_in To rgt_in
                    Yerr2(i - lft_in) = Sqrt(Y(i))
                Next
                ' Fills covar and oneda at the start values and returns chi2; 0 signals an
                ' exception and ends the fit.
                chi2 = ML_Coeff(pt_idx, a)
                If chi2 = 0 Then GoTo RETURN_
                ' status_old is the best chi2 accepted so far.
                status_old = chi2

                '---- Start Iterations
                Do While idx < icpit
                    '------------------------------------------------------------------
                    idx += 1
                    ll.Text = "Peak Fitting :   Iteration: " + idx.ToString + " "
                    ' Repaints the label so the count shows while the loop keeps the UI thread
                    ' busy.
                    ll.Refresh()
                    '---- MRQMIN
                    '-- analog Magnified Diagonal
                    For kk = 0 To 2
                        ' Multiplying the diagonal by (1+diff) blends the Gauss-Newton step with a
                        ' scaled gradient step; a large diff gives short, cautious steps.
                        covar(kk, kk) *= (1 + diff)
                    Next kk
                    ' deltab replaces oneda with the step. It returns 0 when det(covar) is not
                    ' positive, when its last Cramer numerator is 0, or when an exception occurs.
                    If deltab() = 0 Then Exit Do
                    '---- new Parameter
                    For j = 0 To 2
                        ' a itself changes only after the trial proves better.
                        atry(j) = a(j) + oneda(j)
                    Next
                    ' This call also rebuilds covar and oneda at atry, which the next pass solves
                    ' with.
                    chi2 = ML_Coeff(pt_idx, atry)
                    If chi2 = 0 Then Exit Do
                    '------------------------------------------------------------------
                    If status_old - chi2 >= 0 And status_old - chi2 < errdel Then GoTo FIT_OK
                    If chi2 < status_old Then
                        diff *= 0.1
                        status_old = chi2
                        For j = 0 To 2
                            a(j) = atry(j)
                        Next
                    Else
                        diff *= 10
                        ' Restores the best chi2 so the next trial is compared against it.
                        chi2 = status_old
                    End If
                Loop
            End If
        End If
' The message depends on how far the fit got. idx 0 means iterating never began; fewer than icpit
' covers an early loop exit and a centre outside the limits; otherwise the iteration limit was
' reached.
RETURN_:
        graphs(windx).PB_Plot.Cursor = Cursors.Default
        If (idx = 0) Then
            ll.Text = str8 & "  Calculation of FWHM failed. Check fit-region! "
        ElseIf (idx < icpit) Then
            ll.Text = str8 & "  No. of Trials: " + idx.ToString + "  Try to change peak-fitting function and/or parameter! "
        ElseIf (idx = 1000) Then
            ll.Text = str8 & "  Try to change fit-limits, peak-fitting function and/or parameter! "
        ElseIf (rgt - lft) < 2 Then
            ll.Text = str8 & "  Need more than 5 data points for calculation! "
        ElseIf (rgt - lft) > 512 Then
            ll.Text = str8 & "  Not more than 512 data points can be considered! "
        Else
            ll.Text = str8 & "  Try to increase iteration steps, change peak-fitting function and/or parameter! "
        End If
        SUCCESS = False
        Beep()
        Exit Sub
FIT_OK:
        '---- Calculate Chi2-Probability
        q = gammq(0.5 * (rgt_in - lft_in - 1), 0.5 * chi2)
        '---- Error if Peak-Pos not within fit-limits
        If a(1) < lft Or a(1) > rgt Then GoTo RETURN_
        ' The area is the sum of the curve evaluated with atry, while the height, centre and FWHM
        ' shown come from a.
        corr = calc_fit_curve()
        '---- Format Text for txt_Info
        str3 = " at " & Format(a(1), "###0.0")
        str5 = " Max=" & Format(a(0), "#,###,###,##0")
        str6 = " / FWHM=" & Format(a(2), "###0.0#")
        str7 = " / Area=" & Format(corr, "###,###,###,##0")
        str1 = " / Chi2=" & Format(chi2, "###0.0#")
        str2 = " / q=" & Format(q, "0.0%")
        ' Runs is the number of iterations performed.
        str8 = str5 & str3 & str6 & str7 & str1 & str2 & " / Runs=" & idx.ToString
        ll.Text = " " + fit_type + ": " + str8
        SUCCESS = True
        graphs(windx).PB_Plot.Cursor = Cursors.Default
        Fit_Dyn_FLG = child_property(windx).Dyn_Flg
        child_property(windx).Dyn_Flg = False
    End Sub

    ''' <summary>
    ''' Returns ln Γ(xx) for xx &gt; 0. Each coefficient cof(1..6) is divided by xx+1 … xx+6 and
    ''' added to the constant series start. The result is then combined with (xx+0.5)·ln(xx+5.5) -
    ''' (xx+5.5).
    ''' </summary>
    Private Function gammln(ByVal xx As Double) As Double
        Dim x, y, tmp, ser As Double
        Dim cof() As Double = {0, 76.1800917294715, -86.5053203294168, _
        24.0140982408309, -1.23173957245015, 0.00120865097386618, _
        -0.000005395239384953}
        Dim j As Integer
        x = xx
        y = x
        tmp = x + 5.5
        tmp = (x + 0.5) * Log(tmp) - tmp
        ser = 1.00000000019001
        For j = 1 To 6
            y = y + 1
            ser += cof(j) / y
        Next
        gammln = tmp + Log(2.506628274631 * ser / x)
    End Function

    ''' <summary>
    ''' Returns Q(Btmp, X), the regularised upper incomplete gamma function. Both fits call it with
    ''' half the degrees of freedom and half of chi2 to get the probability q. X &lt; 0 or Btmp ≤ 0
    ''' gives 0. The series is used when X &lt; Btmp+1, where it converges quickly; otherwise the
    ''' continued fraction is used.
    ''' </summary>
    Private Function gammq(ByVal Btmp As Double, ByVal X As Double) As Double
        Dim gln As Double
        If X < 0 Or Btmp <= 0 Then
            gammq = 0
            Exit Function
        End If
        If (X < (Btmp + 1)) Then
            gammq = 1 - gamser(Btmp, X, gln)
        Else
            gammq = gammcf(Btmp, X, gln)
        End If
    End Function

    ''' <summary>
    ''' Sums 1/a + X/(a(a+1)) + …, each term del coming from the previous one times X/ap, until a
    ''' term is below EPS relative to the sum. It then scales by exp(-X + a·ln X - ln Γ(a)) to give
    ''' P(a,X). gln is passed ByVal, so the ln Γ(a) computed here is not returned to the caller.
    ''' </summary>
    Private Function gamser(ByVal a As Double, ByVal X As Double, _
                            ByVal gln As Double) As Double
        'Returns the incomplete gamma function P (a, x) evaluated by its series representation as gamser.
        'Also returns ln Γ(a) as gln.
        Dim n As Integer
        Dim sum, del As Double
        gln = gammln(a)
        ' X = 0 gives P = 0, so gammq returns 1. A negative X triggers a debugger break before
        ' returning 0.
        If X <= 0 Then
            If X < 0 Then
                Debugger.Break()
            End If
            gamser = 0
            Exit Function
        End If
        Dim ap As Double
        ap = a
        sum = 1 / a
        del = sum
        For n = 1 To 200
            ap += 1
            del = del * X / ap
            sum += del
            If Abs(del) < Abs(sum) * EPS Then
                gamser = sum * Exp(-X + (a * Log(X)) - (gln))
                Exit Function
            End If
        Next n
        ' If 200 terms do not converge, it beeps and returns 0, which gammq turns into q = 1.
        Beep()
        gamser = 0
    End Function

    ''' <summary>
    ''' Evaluates the continued fraction for Q(a,X) by the modified Lentz method. c and d are
    ''' updated each step, and their product del multiplies the result until del is within EPS of 1;
    ''' then the prefactor exp(-X + a·ln X - ln Γ(a)) is applied. FPMIN replaces any c or d near
    ''' zero, so no division by zero occurs. If 200 steps do not converge, it returns 0.
    ''' </summary>
    Private Function gammcf(ByVal a As Double, ByVal X As Double, _
                            ByVal gln As Double) As Double
        '    Returns the incomplete gamma function Q(a, x) evaluated by its continued fraction represen-
        '    tation as gammcf. Also returns ln Γ(a) as gln.
        Dim i As Integer
        Dim b, an, del, c, d, result As Double
        gln = gammln(a)
        b = X + 1 - a
        c = 1 / FPMIN
        d = 1 / b
        result = d
        For i = 1 To 200
            ' an = -i(i-a) is the partial numerator and b steps by 2 from X+1-a. For a = 4.5 and i
            ' = 1, an = 3.5.
            an = -i * (i - a)
            b += 2
            d = an * d + b
            If Abs(d) < FPMIN Then d = FPMIN
            c = b + an / c
            If Abs(c) < FPMIN Then c = FPMIN
            d = 1 / d
            del = d * c
            result *= del
            If Abs(del - 1) < EPS Then
                gammcf = Exp(-X + a * Log(X) - gln) * result
                'Put factors in front.
                Exit Function
            End If
        Next i
        gammcf = 0
    End Function

    '---------------------------------------------
    Private Function deltab() As Double
        ' Solves covar·x = oneda for the three parameter steps by Cramer's rule and stores x in
        ' oneda. pivot is det(covar); only a positive pivot is solved, while zero, a negative
        ' pivot or an exception returns 0. The return value is the last numerator determinant, the
        ' one for j=2.
        Dim i, j, k As Byte
        Dim col As Integer
        Dim pivot, det As Double
        ' Augmented matrix: columns 0-2 copy covar and column 3 holds oneda; its fourth row is not
        ' used.
        Dim Asv(3, 3) As Double
        Dim At(2, 2) As Double
        Try
            pivot = deter(covar)
            If pivot > 0 Then
                For i = 0 To 2
                    For k = 0 To 3
                        If k < 3 Then
                            Asv(i, k) = covar(i, k)
                        Else
                            Asv(i, k) = oneda(i)
                        End If
                    Next
                Next
                For j = 0 To 2
                    For i = 0 To 2
                        For k = 0 To 2
                            ' Columns are taken cyclically, with 4→0 and 5→1. j=0 takes columns
                            ' 1,2,3, j=1 takes 2,3,0 and j=2 takes 3,0,1. Cramer needs the
                            ' right-hand side in column j. For j=0 and j=2 these orders are cyclic
                            ' shifts with the same determinant, but for j=1 (c2, b, c0) has two
                            ' columns swapped, so its sign is flipped below.
                            col = k + j + 1
                            If col = 4 Then col = 0
                            If col = 5 Then col = 1
                            At(i, k) = Asv(i, col)
                        Next
                    Next
                    det = deter(At)
                    oneda(j) = det / pivot
                    If j = 1 Then oneda(1) = -oneda(1)
                Next
                deltab = det
                Exit Function
            ElseIf pivot = 0 Then
                deltab = 0
                Exit Function
            End If
        Catch ex As Exception
            deltab = 0
        End Try
    End Function

    ''' <summary>
    ''' For each channel lft..rgt it computes the model value fct at atry and its derivatives dYda
    ''' for height, centre and width. It adds wt·dYda(j)·dYda(k) into covar, wt·dYda(j)·residual
    ''' into oneda and wt·residual² into the returned chi2. The atry parameter hides the module
    ''' field of the same name. An exception returns 0, which PEAK_FIT treats as failure.
    ''' </summary>
    Private Function ML_Coeff(ByVal idx As Byte, ByVal atry As Double()) As Double
        Dim fct, dY, wt, wt_j, alam, X, Y, chisq As Double
        Dim dYda(2) As Double
        Dim j, k As Byte
        Dim i As Integer
        ' Indexed by channel directly, matching i running from lft to rgt.
        Dim Yraw() As Integer = raw_data(idx)

        Try
            ' Zeroes both module arrays, which is needed because the loop only adds to them.
            ReDim covar(2, 2)
            ReDim oneda(2)
            ' One weight for all channels: with sig = √max, a maximum of 400 gives wt = 0.0025.
            wt = 1 / (sig ^ 2)
            For i = lft To rgt
                X = (i - atry(1)) / atry(2)
                Select Case Type_of_Fit
                    Case 3                'Error Peak 
                        Y = Abs(2 * X)
                        alam = Y ^ (2 / E)
                        fct = atry(0) * Exp(-clog * alam)
                        '  and calculate derivatives 
                        dYda(0) = fct / atry(0)
                        ' At the centre channel both Y and i - atry(1) are 0, so this derivative
                        ' is skipped there to avoid dividing by zero.
                        If (Y <> 0) Then dYda(1) = 2 * fct * clog * alam / (E * (i - atry(1)))
                        dYda(2) = 2 * fct * clog * alam / (E * atry(2))

                    Case 5, 6, 10         'Gaussian, Gauss-Lorentz  and Lorentzian Peak 
                        Y = X * X
                        alam = Exp(-Y * clog)
                        fct = (1 - m) * atry(0) * alam + m * (atry(0) / (4 * Y + 1))
                        '*------------------------------------------------------------------
                        '  and calculate derivatives 
                        dYda(0) = fct / atry(0)
                        ' Uses dX/d(centre) = -1/width and dX/d(width) = -X/width. For the
                        ' Gaussian part, d/d(centre) of A·exp(-clog·X²) is
                        ' 2·clog·A·X·exp(-clog·X²)/width.
                        dYda(1) = (1 - m) * 2 * clog * atry(0) * X / atry(2) * alam + 8 * m * X / atry(2) * _
                          (atry(0) / ((4 * Y + 1) ^ 2))
                        dYda(2) = (1 - m) * 2 * clog * atry(0) * Y / atry(2) * alam + _
                          8 * m * Y / atry(2) * (atry(0) / ((4 * Y + 1) ^ 2))
                        '*------------------------------------------------------------------
                    Case 7                'Hamilton  Peak 
                        Y = X * X
                        alam = Exp(-2 * X)
                        fct = atry(0) * alam / atry(2)
                        '*------------------------------------------------------------------
                        '  and calculate derivatives 
                        dYda(0) = alam / atry(2)
                        dYda(1) = 4 * atry(0) * X * alam
                        dYda(2) = -atry(0) / (atry(2) ^ 2) * alam + 4 * atry(0) * Y / (atry(2) ^ 2) * alam
                        '*------------------------------------------------------------------
                    Case 8                'Laplace Peak 
                        Y = Abs(X)
                        alam = Exp(-clog * Y)
                        fct = atry(0) * alam
                        '*------------------------------------------------------------------
                        '  and calculate derivatives 
                        dYda(0) = alam
                        ' Sign(X) is 0 at the centre, where |X| has no derivative.
                        dYda(1) = clog * Sign(X) / atry(2) * fct
                        dYda(2) = clog * Y / atry(2) * fct
                        '*------------------------------------------------------------------
                    Case 9                'Logistic 
                        Y = Exp(-X * clog)
                        alam = 1 + Y
                        fct = (4 * atry(0) * Y / (alam * alam))
                        '*------------------------------------------------------------------
                        '  and calculate derivatives 
                        dYda(0) = fct / atry(0)
                        dYda(1) = clog * (4 * atry(0) / atry(2) * Y / (alam * alam) - 8 * atry(0) * (Y * Y) / _
                         ((alam ^ 3) * atry(2)))
                        dYda(2) = clog * (((4 * atry(0) * X / atry(2)) * Y / (alam * alam)) - (8 * atry(0) * Y * Y _
                         / (alam ^ 3)) * X / atry(2))
                        '*------------------------------------------------------------------
                    Case 12               ' Pearson VII Peak 
                        Y = 2 ^ (1 / P) - 1
                        alam = 4 * X * X * Y
                        '*------------------------------------------------------------------
                        fct = atry(0) / ((1 + alam) ^ P)
                        dYda(0) = fct / atry(0)
                        dYda(1) = 8 * P * atry(0) * X * Y * dYda(0) / (1 + alam) / atry(2)
                        ' The width derivative is X times the centre derivative, because
                        ' dX/d(width) = X·dX/d(centre). The Student, Extreme and LogNormal cases
                        ' use the same shortcut.
                        dYda(2) = dYda(1) * X
                        '*------------------------------------------------------------------
                    Case 13               ' Student Peak 
                        Y = X * X
                        alam = 1 + (clog * Y)
                        fct = (atry(0) / (alam ^ ((S + 1) / 2)))
                        '*----------------------------------------------------------------
                        'and calculate derivatives 
                        dYda(0) = fct / atry(0)
                        dYda(1) = 2 * fct * ((S + 1) / 2) / alam * clog * X / atry(2)
                        dYda(2) = dYda(1) * X
                        '*------------------------------------------------------------------
                    Case 15, 16           ' Extreme Left & Right Peak 
                        Y = rho * X * clog
                        alam = Exp(-Y)
                        fct = atry(0) * Exp(-alam - Y + 1)
                        '*------------------------------------------------------------------
                        '  and calculate derivatives 
                        dYda(0) = fct / atry(0)
                        dYda(1) = -rho * atry(0) / atry(2) * clog * (alam - 1) * dYda(0)
                        dYda(2) = X * dYda(1)
                        '*------------------------------------------------------------------
                    Case 17, 18           ' LogNormal Left & Right Peak 
                        Y = X * (rho ^ 2 - 1) / rho + 1
                        If (Y > 0) Then
                            fct = atry(0) * Exp(-clog * Log(Y) ^ 2)
                            dYda(1) = 2 * fct * clog * Log(Y) * (rho ^ 2 - 1) / (atry(2) * (rho * Y))
                            dYda(2) = dYda(1) * X
                        Else
                            ' Where Y ≤ 0 the model and every derivative are 0, so the channel
                            ' adds only its squared count, times wt, to chi2.
                            fct = 0 : dYda(1) = 0 : dYda(2) = 0
                        End If
                        dYda(0) = fct / atry(0)
                End Select
                '----------------------
                dY = Yraw(i) - fct
                '-----------------------
                For j = 0 To 2
                    wt_j = dYda(j) * wt
                    For k = 0 To 2
                        covar(j, k) += wt_j * dYda(k)
                    Next k
                    oneda(j) += wt_j * dY
                Next j
                '---- calc best estimate of a (chisq)
                chisq += dY * dY * wt
                '---- Fill in the symmetric side
                For j = 0 To 2
                    For k = 0 To 2
                        ' The products added above are already symmetric, so this copy keeps
                        ' covar(j,k) = covar(k,j) without changing any values.
                        If k <> j Then covar(k, j) = covar(j, k)
                    Next
                Next
            Next i
            ML_Coeff = chisq
            Exit Function
        Catch ex As Exception
            ML_Coeff = 0
            Exit Function
        End Try
    End Function

End Module
