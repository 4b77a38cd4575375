''' <summary>
''' Class FitParameter.
''' </summary>
Public Class FitParameter

    ''' <summary>
    ''' Selects the curve in FitCurvePlot and the gif in FitShowEquation: 1 Error, 2 Gauss, 3
    ''' Gauss-Lorentz mix, 4 Laplace, 5 Logistic, 6 Lorentz, 7 Pearson, 8 Student, 9 LOG-normal,
    ''' 10/11 extreme value left/right, 12 asymmetric mix. It stays 0 until a function is chosen.
    ''' </summary>
    Private Function_Idx As Byte

    ''' <summary>
    ''' Handles the Load event of the FitParameter control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub FitParameter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assigning ScrollBar.Value outside Minimum..Maximum throws ArgumentOutOfRangeException,
        ' so each INI value must fit its slider. By scrolling, a user can only reach Maximum -
        ' LargeChange + 1. That is 1049 - 50 + 1 = 1000 here, 99 for GL_MIX and R_FACT, 200 for
        ' E_FACT, 1000 for M_FACT and 100 for S_FACT.
        HSC_fit_iter.Value = Basic_Routines.Get_ini_para(Basic_Routines.ini_path & "Solrerex.ini", 1, "FIT", "MAX_ITER", 1000L, 10)
        HSc_Fit_GLpar.Value = Basic_Routines.Get_ini_para(Basic_Routines.ini_path & "Solrerex.ini", 1, "FIT", "GL_MIX", 100L, 0)
        HSc_Fit_ErrorPar.Value = Basic_Routines.Get_ini_para(Basic_Routines.ini_path & "Solrerex.ini", 1, "FIT", "E_FACT", 200L, 50)
        HSc_Fit_PearsonPar.Value = Basic_Routines.Get_ini_para(Basic_Routines.ini_path & "Solrerex.ini", 1, "FIT", "M_FACT", 1000L, 10)
        HSc_Fit_StudentPar.Value = Basic_Routines.Get_ini_para(Basic_Routines.ini_path & "Solrerex.ini", 1, "FIT", "S_FACT", 1000L, 1)
        HSc_Fit_LOGPar.Value = Basic_Routines.Get_ini_para(Basic_Routines.ini_path & "Solrerex.ini", 1, "FIT", "R_FACT", 99L, 10)

        ' Mirror is unchecked at load, so the plain value/100 applies, e.g. R_FACT 50 gives
        ' "0.50".
        lbl_rho.Text = Format(HSc_Fit_LOGPar.Value / 100, "#0.00")
        ' Example: GL_MIX 30 shows Gauss 70% and Lorentz 30%.
        lbl_Gauss.Text = "Gauss " & (100 - HSc_Fit_GLpar.Value).ToString() & "%" 'Reihenfolge beachten!
        lbl_Lorentz.Text = "Lorentz " & HSc_Fit_GLpar.Value.ToString & "%"
        lbl_Error.Text = "Error: " & Format(HSc_Fit_ErrorPar.Value / 100, "0.00")
        lbl_Pearson.Text = "Pearson: " & Format(HSc_Fit_PearsonPar.Value / 100, "0.00")
        lbl_Student.Text = "Student's: " & HSc_Fit_StudentPar.Value.ToString()

        ' Bits 1, 2 and 4 map to blue, green and red. The Checked handlers OR the same bit back
        ' in, so loading leaves fitline_col unchanged.
        If (fitline_col And 1) <> 0 Then ChkBox_Blue.Checked = True
        If (fitline_col And 2) <> 0 Then ChkBox_Green.Checked = True
        If (fitline_col And 4) <> 0 Then ChkBox_Red.Checked = True
    End Sub

    ''' <summary>
    ''' Handles the Scroll event of the HSc_Fit_GLpar control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="ScrollEventArgs"/> instance containing the event data.</param>
    Private Sub HSc_Fit_GLpar_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_Fit_GLpar.Scroll
        'Änderung des GL-Anteils
        lbl_Gauss.Text = "Gauss " & (100 - HSc_Fit_GLpar.Value).ToString() & "%" 'Reihenfolge beachten!
        lbl_Lorentz.Text = "Lorentz " & HSc_Fit_GLpar.Value.ToString & "%"

        ' Setting Checked fires RB_GaussLor_CheckedChanged only if the button was not already
        ' checked, so the preview may be drawn twice here.
        RB_GaussLor.Checked = True
        ' Case 3 shares the Gauss/Lorentz branch of FitCurvePlot, which takes the mix from
        ' whichever of the three buttons is checked, so this plots the slider's mix.
        Function_Idx = 3
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the Scroll event of the HSc_Fit_ErrorPar control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="ScrollEventArgs"/> instance containing the event data.</param>
    Private Sub HSc_Fit_ErrorPar_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_Fit_ErrorPar.Scroll
        'Änderung des Error-Function-Parameters
        lbl_Error.Text = "Error: " & Format(HSc_Fit_ErrorPar.Value / 100, "0.00")

        RB_Error.Checked = True
        Function_Idx = 1
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the Scroll event of the HSc_Fit_PearsonPar control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="ScrollEventArgs"/> instance containing the event data.</param>
    Private Sub HSc_Fit_PearsonPar_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_Fit_PearsonPar.Scroll
        'Änderung des Pearson-Paramters
        lbl_Pearson.Text = "Pearson: " & Format(HSc_Fit_PearsonPar.Value / 100, "0.00")

        RB_Pearson.Checked = True
        Function_Idx = 7
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the Scroll event of the HSc_Fit_StudentPar control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="ScrollEventArgs"/> instance containing the event data.</param>
    Private Sub HSc_Fit_StudentPar_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_Fit_StudentPar.Scroll
        'Änderung des Student-Paramters
        lbl_Student.Text = "Student's: " & HSc_Fit_StudentPar.Value.ToString()

        RB_Student.Checked = True
        Function_Idx = 8
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the Scroll event of the HSc_Fit_LOGPar control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="ScrollEventArgs"/> instance containing the event data.</param>
    Private Sub HSc_Fit_LOGPar_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_Fit_LOGPar.Scroll
        'Änderung des LOG-Normal-Paramters
        If ChkBox_Mirror.Checked = True Then ' Gespiegelte Funktion:
            ' lbl_rho is set before plotting because FitCurvePlot case 9 reads rho from this text.
            ' Mirroring inverts rho: value 50 gives 2.00 mirrored and 0.50 plain.
            lbl_rho.Text = Format(100 / HSc_Fit_LOGPar.Value, "#0.00")
        Else
            lbl_rho.Text = Format(HSc_Fit_LOGPar.Value / 100, "#0.00")
        End If

        RB_LOGNorm.Checked = True
        Function_Idx = 9
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the ChkBox_Mirror control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub ChkBox_Mirror_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBox_Mirror.CheckedChanged
        'LOG-Normal-Funktion invertieren (spiegeln):
        If ChkBox_Mirror.Checked = True Then
            ' Same order as in the scroll handler: the label must hold the new rho before
            ' FitCurvePlot reads it.
            lbl_rho.Text = Format(100 / HSc_Fit_LOGPar.Value, "#0.00")
        Else
            lbl_rho.Text = Format(HSc_Fit_LOGPar.Value / 100, "#0.00")
        End If
        RB_LOGNorm.Checked = True
        Function_Idx = 9
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Fits the show equation.
    ''' </summary>
    Private Sub FitShowEquation()
        ' CurrentDirectory is the process working directory, which can differ from the program
        ' folder, and the gif files are looked up there. New Bitmap throws if the file cannot be
        ' opened. Function_Idx values without a case (0, 12) leave the path as the bare folder and
        ' the box empty.
        Dim pic_path As String = Environment.CurrentDirectory & IO.Path.DirectorySeparatorChar
        ' The white background and Refresh wipe any curve drawn through CreateGraphics before the
        ' image is assigned.
        pic_graf.BackColor = Color.White
        pic_graf.Refresh()
        Select Case Function_Idx
            Case 1 'Error
                pic_path &= "error.gif"
            Case 2 'Gauss
                pic_path &= "gauss.gif"
            Case 3 'Gauss-Lorentz
                pic_path &= "gausslor.gif"
            Case 4 'Laplace
                pic_path &= "laplace.gif"
            Case 5 'Logistic
                pic_path &= "logistic.gif"
            Case 6 'Lorentz
                pic_path &= "lorentz.gif"
            Case 7 'Pearson
                pic_path &= "pearson.gif"
            Case 8 'Student
                pic_path &= "student.gif"
            Case 9 'LOG-Norma
                pic_path &= "lognorm.gif"
            Case 10 'Extreme Value L
                pic_path &= "extr_lft.gif"
            Case 11 'Extreme Value R
                pic_path &= "extr_rgt.gif"
        End Select
        Dim oldImg As Image = pic_graf.Image
        If pic_path.EndsWith(IO.Path.DirectorySeparatorChar) Then
            pic_graf.Image = Nothing
        Else
            Dim mapimg As New Bitmap(pic_path)
            pic_graf.Image = mapimg
        End If
        If oldImg IsNot Nothing Then oldImg.Dispose()
    End Sub

    ''' <summary>
    ''' Fits the curve plot.
    ''' </summary>
    Private Sub FitCurvePlot()
        '' Diese Prozedure plottet in die picBox_Fit die ausgewählte Formel mit den ausgewählten Parametern
        Const ANZ_X As Integer = 100 'Setzt Anzahl Stützwerte
        Dim i As Integer 'lfd. Nummer der Stützwerte
        Dim x_alt, y_alt, x_neu, y_neu As Integer 'Simulierte Laufkoordinaten-Werte für PSet ( ANZ_X+1 Wert(e) werden für Linien berechntet )
        Dim x, a, Gauss As Double
        Dim s, m, rho, Error_Fact, f_ext, pow, d, n, v, t As Double
        Dim Pw As System.Drawing.Pen = Nothing        'Pen-Farbe
        Dim piccolor As Color
        'Bildgröße
        Dim imgh As Integer = pic_graf.Height
        Dim imgw As Integer = pic_graf.Width
        ' Lines drawn through CreateGraphics are not kept by the PictureBox and vanish on its next
        ' repaint. The Refresh below repaints synchronously, so it must come before any drawing or
        ' it would erase the new curve.
        Dim picGraph As Graphics = pic_graf.CreateGraphics   'Zeichenfläche des Bildes

        ' back(0..2) are taken as red, green and blue. Color.FromArgb throws for components
        ' outside 0..255.
        piccolor = Color.FromArgb(CInt(back(0)), CInt(back(1)), CInt(back(2)))
        pic_graf.BackColor = piccolor
        pic_graf.Refresh()

        ' fitline_col bits are 1 blue, 2 green and 4 red, so each value names the additive mix,
        ' e.g. 3 = blue+green = cyan and 6 = green+red = yellow. For a value outside 0..7, Pw
        ' stays Nothing and DrawLine throws. The Pens.* objects are shared and are not disposed
        ' along with picGraph.
        Select Case fitline_col
            Case 0
                Pw = Pens.Black
            Case 1
                Pw = Pens.Blue
            Case 2
                Pw = Pens.Green
            Case 3
                Pw = Pens.Cyan
            Case 4
                Pw = Pens.Red
            Case 5
                Pw = Pens.Magenta
            Case 6
                Pw = Pens.Yellow
            Case 7
                Pw = Pens.White
        End Select

        Select Case Function_Idx
            Case 1 'Error-Funktion
                Error_Fact = HSc_Fit_ErrorPar.Value / 100
                x_alt = 0
                ' The first point is the loop formula at i = 0, where x = 2*50/20 = 5. Half
                ' maximum is at x = 1 (i = 50 ± 10) for every factor. The exponent 2/Error_Fact
                ' runs from 4 at factor 0.50 to 1 at 2.00, and factor 1.00 gives a Gaussian shape.
                y_alt = CInt(imgh - 0.95 * imgh * Math.Exp(-Math.Log(2) * 5 ^ (2 / Error_Fact)))
                ' Each pass draws one segment from the previous point, so ANZ_X segments span i =
                ' 0..100 and x_neu ends at imgw. Pixel y is imgh minus the height because screen y
                ' grows downward. Peaks reach 0.95 of the height.
                For i = 1 To ANZ_X
                    ' X_Werte werden linear aufgetragen:
                    x_neu = CInt((i * imgw) / ANZ_X)
                    ' Y-Werte sind nichtlinear aufgetragen
                    'function value:
                    x = 2 * Math.Abs(i - ANZ_X \ 2) / (ANZ_X / 5)
                    s = x ^ (2 / Error_Fact)
                    a = Math.Exp(-Math.Log(2) * s)
                    y_neu = CInt(imgh - 0.95 * imgh * a)
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i
            Case 2, 3, 6 'Gauss-, Lorentz- und Gauss-Lorentz-Funktion
                '0:Gauss, 0.5: GL-Mix, 1:Lorentz
                If RB_GaussLor.Checked = True Then Gauss = HSc_Fit_GLpar.Value / 100
                ' These lines override the slider mix when RB_Lorentz or RB_Gauss is checked. With
                ' none of the three checked, Gauss keeps its initial 0.
                If RB_Lorentz.Checked = True Then Gauss = 1
                If RB_Gauss.Checked = True Then Gauss = 0
                x_alt = 0
                y_alt = CInt(imgh - imgh * (1 - Gauss) * 0.95 * Math.Exp(-25 * Math.Log(2)) + Gauss * (0.95 / 26))
                For i = 1 To ANZ_X
                    x_neu = CInt((i * imgw) / ANZ_X)
                    x = (i - ANZ_X / 2) / (ANZ_X / 5)
                    a = x * x
                    m = Math.Exp(-a * 4 * Math.Log(2))
                    ' Both parts reach half their peak at x = ±0.5 (exp(-ln 2) and 1/(4*0.25+1)),
                    ' so any mix keeps the width at 20 samples. The weight named Gauss is the
                    ' Lorentz share: 0.3 gives 70% Gaussian and 30% Lorentzian.
                    n = (1 - Gauss) * 0.95 * m + Gauss * (0.95 / (4 * a + 1))
                    y_neu = CInt(imgh - imgh * n)
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i
            Case 4 'Laplace-Funktion
                x_alt = 0
                y_alt = CInt(imgh - 0.95 * imgh * Math.Exp(-2 * Math.Log(2) * 2.5))
                For i = 1 To ANZ_X
                    x_neu = CInt((i * imgw) / ANZ_X)
                    ' Y-Werte sind nichtlinear aufgetragen
                    'function value:
                    x = Math.Abs(i - ANZ_X \ 2) / (ANZ_X / 5)
                    ' Half maximum is at x = 0.5 (exp(-ln 2)), i = 50 ± 10. The first point above
                    ' uses x = 2.5 from i = 0.
                    f_ext = 2 * Math.Log(2) * x
                    m = Math.Exp(-f_ext)
                    n = 0.95 * m
                    y_neu = CInt(imgh - imgh * n)
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i
            Case 5 'Logistic-Funktion
                n = 380 * Math.Exp(-2 * Math.Log(3 + 2 * Math.Sqrt(2)) * 2.5) / (1 + Math.Exp(-2 * Math.Log(3 + 2 * Math.Sqrt(2))) ^ 2)
                y_alt = CInt(imgh - 0.95 * n)
                x_alt = 0
                For i = 1 To ANZ_X
                    x_neu = CInt((i * imgw) / ANZ_X)
                    ' Y-Werte sind nichtlinear aufgetragen
                    'function value:
                    x = (i - ANZ_X / 2) / (ANZ_X / 5)
                    ' m/(1+m)^2 peaks at 1/4 when x = 0, so the factor 3.8 scales the peak to
                    ' 0.95. Half maximum needs m = 3 ± 2√2, which the constant 2*ln(3+2√2) puts at
                    ' x = ±0.5, i.e. i = 50 ± 10.
                    m = Math.Exp(-2 * Math.Log(3 + 2 * Math.Sqrt(2)) * x)
                    v = m / (1 + m) ^ 2
                    n = 3.8 * v
                    y_neu = CInt(imgh - imgh * n)
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i
            Case 7 'Pearson-Funktion
                pow = HSc_Fit_PearsonPar.Value / 100
                ' a = 2^(1/pow) - 1 makes (1 + a)^pow equal 2, so the curve falls to half its peak
                ' at x = ±1, which is i = 50 ± 10. Example pow = 1: a = 1 and the curve is 0.95/(1
                ' + x^2).
                a = (2 ^ (1 / pow)) - 1
                n = 0.95 / ((1 + 25 * a) ^ pow)
                y_alt = CInt(imgh - imgh * n)
                x_alt = 0
                For i = 1 To ANZ_X
                    x_neu = CInt((i * imgw) / ANZ_X)
                    ' Y-Werte sind nichtlinear aufgetragen
                    'function value:
                    x = 2 * (i - ANZ_X \ 2) / (ANZ_X / 5)
                    s = (x * x) * a
                    n = 0.95 / ((1 + s) ^ pow)
                    y_neu = CInt(imgh - imgh * n)
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i
            Case 8 'Student's Approximation of normal distribution
                ' The plot uses the slider value divided by 10, while lbl_Student shows it
                ' undivided: value 20 gives rho 2.0 here and "Student's: 20" on the label.
                rho = HSc_Fit_StudentPar.Value / 10
                ' At x = ±0.5 the bracket becomes 4^(1/(rho+1)), and raising it to (rho+1)/2 gives
                ' 2, so half maximum is at i = 50 ± 10 for every rho. This first point uses x^2 =
                ' 6.25, the value at i = 0.
                n = 0.95 / (1 + 4 * (4 ^ (1 / (rho + 1)) - 1) * 6.25) ^ ((rho + 1) / 2)
                y_alt = CInt((imgh - imgh * n))
                x_alt = 0
                For i = 1 To ANZ_X
                    x_neu = CInt((i * imgw) / ANZ_X)
                    ' Y-Werte sind nichtlinear aufgetragen
                    'function value:
                    x = (i - ANZ_X / 2) / (ANZ_X / 5)
                    m = (x * x)
                    n = (1 + 4 * (4 ^ (1 / (rho + 1)) - 1) * m)
                    n = 0.95 / (n ^ ((rho + 1) / 2))
                    y_neu = CInt(imgh - imgh * n)
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i
            Case 9 'LOG-Normal-Funktion
                ' rho is read back from the label text, so lbl_rho decides the plotted curve,
                ' including the mirror state. CDbl and Format both use the current culture, so the
                ' decimal separator matches.
                rho = CDbl(lbl_rho.Text)
                'Normale LOG-Normal-Funktion f(x) Faktor rho_Left >= 1
                a = Math.Log(2) / (Math.Log(rho) ^ 2) 'a entspricht ln(2)/[ln(rho)]^2
                ' Half maximum falls where ln(x) = ±ln(rho), that is at x = rho and x = 1/rho,
                ' with the peak at x = 1 (i = 50). Each step moves x by (rho^2-1)/(20*rho), so the
                ' two half-maximum points are always 20 samples apart whatever rho is. Example rho
                ' = 2: the step is 0.075, half maximum lies at i ≈ 43.3 and 63.3, and x at i = 0
                ' is -2.75, which takes the x <= 0 branch.
                x = -(50 * (rho ^ 2 - 1)) / (20 * rho) + 1

                'plot the first point:
                If x > 0 Then
                    s = 0.95 * Math.Exp(-a * Math.Log(x) ^ 2)
                Else
                    s = 0
                End If
                y_alt = CInt(imgh - (imgh * s))
                x_alt = 0

                'plot the rest of the points
                For i = 1 To ANZ_X
                    x_neu = CInt((i * imgw) / ANZ_X)
                    ' Y-Werte sind nichtlinear aufgetragen
                    'function value:
                    x = (i - ANZ_X \ 2) * (rho ^ 2 - 1) / (20 * rho) + 1
                    'plot function values:
                    If x > 0 Then
                        m = 0.95 * Math.Exp(-a * Math.Log(x) ^ 2)
                    Else
                        m = 0
                    End If
                    y_neu = CInt(imgh - (imgh * m))
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i
            Case 10, 11 'Extreme Value-Funktion
                d = 1
                If RB_ExtremeR.Checked = True Then d = -1

                ' Starts at the baseline (height 0). The loop sets every later point.
                y_alt = imgh - (imgh * 0) 'n = 0
                x_alt = 0
                For i = 1 To ANZ_X
                    x_neu = CInt((i * imgw) / ANZ_X)
                    ' Y-Werte sind nichtlinear aufgetragen
                    'function value:
                    t = (i - ANZ_X / 2) / (ANZ_X / 5)
                    ' d = -1 flips t, so the long tail changes side. The peak is 0.95 at x = 0 (i
                    ' = 50), where -exp(0) - 0 + 1 = 0.
                    x = d * t * 2.4463386037
                    a = Math.Exp(-x)
                    s = 0.95 * Math.Exp(-a - x + 1)
                    y_neu = CInt(imgh - (imgh * s))
                    picGraph.DrawLine(Pw, x_alt, y_alt, x_neu, y_neu)
                    x_alt = x_neu
                    y_alt = y_neu
                Next i

            Case 12 'Copy with different XY-scaling

        End Select
        picGraph.Dispose()
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Error control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Error_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Error.CheckedChanged
        ' There is no Checked test here, so this handler also runs when the button loses its
        ' check, because CheckedChanged fires on both transitions.
        Function_Idx = 1
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Gauss control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Gauss_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Gauss.CheckedChanged
        Function_Idx = 2
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_GaussLor control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_GaussLor_CheckedChanged(sender As Object, e As EventArgs) Handles RB_GaussLor.CheckedChanged
        Function_Idx = 3
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Laplace control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Laplace_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Laplace.CheckedChanged
        Function_Idx = 4
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Logistic control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Logistic_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Logistic.CheckedChanged
        Function_Idx = 5
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Lorentz control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Lorentz_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Lorentz.CheckedChanged
        Function_Idx = 6
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Pearson control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Pearson_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Pearson.CheckedChanged
        Function_Idx = 7
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Student control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Student_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Student.CheckedChanged
        Function_Idx = 8
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_LOGNorm control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_LOGNorm_CheckedChanged(sender As Object, e As EventArgs) Handles RB_LOGNorm.CheckedChanged
        Function_Idx = 9
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub
    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_ExtremeL control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_ExtremeL_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ExtremeL.CheckedChanged
        Function_Idx = 10
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_ExtremeR control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_ExtremeR_CheckedChanged(sender As Object, e As EventArgs) Handles RB_ExtremeR.CheckedChanged
        Function_Idx = 11
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_AssyMix control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_AssyMix_CheckedChanged(sender As Object, e As EventArgs) Handles RB_AssyMix.CheckedChanged
        Function_Idx = 12
        If RB_Equation.Checked = True Then
            FitShowEquation()
        Else
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the ChkBox_Blue control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub ChkBox_Blue_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBox_Blue.CheckedChanged
        ' &H6 clears only the blue bit: 7 And 6 = 6 (yellow).
        If ChkBox_Blue.Checked = True Then fitline_col = fitline_col Or 1 Else fitline_col = fitline_col And &H6
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the ChkBox_Green control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub ChkBox_Green_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBox_Green.CheckedChanged
        If ChkBox_Green.Checked = True Then fitline_col = fitline_col Or 2 Else fitline_col = fitline_col And &H5
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the ChkBox_Red control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub ChkBox_Red_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBox_Red.CheckedChanged
        If ChkBox_Red.Checked = True Then fitline_col = fitline_col Or 4 Else fitline_col = fitline_col And &H3
        FitCurvePlot()
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_Equation control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_Equation_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Equation.CheckedChanged
        ' CheckedChanged fires for both buttons of the pair, so this acts only on the one that
        ' became checked.
        If RB_Equation.Checked = True Then FitShowEquation()
    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the RB_PlotFunc control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub RB_PlotFunc_CheckedChanged(sender As Object, e As EventArgs) Handles RB_PlotFunc.CheckedChanged
        If RB_PlotFunc.Checked = True Then
            ' Clears the equation image so the curve is drawn over the background colour only.
            ' Otherwise the Refresh in FitCurvePlot would repaint the image under the lines.
            pic_graf.Image = CType(Nothing, Bitmap)
            FitCurvePlot()
        End If
    End Sub

    ''' <summary>
    ''' Handles the ValueChanged event of the HSC_fit_iter control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub HSC_fit_iter_ValueChanged(sender As Object, e As EventArgs) Handles HSC_fit_iter.ValueChanged
        ' ValueChanged also fires on the assignment in Load, which keeps lbl_maxiter in step with
        ' the INI value.
        lbl_maxiter.Text = HSC_fit_iter.Value.ToString
    End Sub

    ''' <summary>
    ''' Handles the Shown event of the FitParameter control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub FitParameter_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' RB_Error is unchecked at design time, so this assignment fires RB_Error_CheckedChanged
        ' and draws the first preview after the form is displayed rather than during Load.
        RB_Error.Checked = True
    End Sub

    ''' <summary>
    ''' Handles the Click event of the Button_Ok control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub Button_Ok_Click(sender As Object, e As EventArgs) Handles Button_Ok.Click
        Dim iniWert As String
        Dim iniDatei As String = ini_path & "Solrerex.ini"

        iniWert = HSc_Fit_GLpar.Value.ToString()
        ' All values are written as the raw slider integers. The divisions by 100 or 10 happen
        ' only for display and plotting.
        WritePrivateProfileString("FIT", "GL_MIX", iniWert, iniDatei)
        iniWert = HSc_Fit_ErrorPar.Value.ToString()
        WritePrivateProfileString("FIT", "E_FACT", iniWert, iniDatei)
        iniWert = HSc_Fit_PearsonPar.Value.ToString()
        WritePrivateProfileString("FIT", "M_FACT", iniWert, iniDatei)
        iniWert = HSc_Fit_StudentPar.Value.ToString()
        WritePrivateProfileString("FIT", "S_FACT", iniWert, iniDatei)
        iniWert = HSc_Fit_LOGPar.Value.ToString()
        WritePrivateProfileString("FIT", "R_FACT", iniWert, iniDatei)
        iniWert = HSC_fit_iter.Value.ToString()
        WritePrivateProfileString("FIT", "MAX_ITER", iniWert, iniDatei)
        iniWert = fitline_col.ToString()
        WritePrivateProfileString("FIT", "LineCol", iniWert, iniDatei)

        ' Example: GL_MIX 30 gives "Gauss/Lorentz=70/30".
        MdiMain.TSM_FitGaussLorentz.Text = "Gauss/Lorentz=" & LTrim((100 - HSc_Fit_GLpar.Value).ToString) & "/" & LTrim(HSc_Fit_GLpar.Value.ToString)
        ' Double.ToString drops trailing zeros, so factor 50 gives "Const=0.5" while the dialog
        ' label shows "0.50".
        MdiMain.TSM_FitErrorPeak.Text = "Error Function (Const=" & (HSc_Fit_ErrorPar.Value / 100).ToString & ")"
        MdiMain.TSM_FitPearsonVIIPeak.Text = "Pearson VII (Const=" & (HSc_Fit_PearsonPar.Value / 100).ToString & ")"
        MdiMain.TSM_FitStudentPeak.Text = "Student's Approx. (Const=" & HSc_Fit_StudentPar.Value.ToString & ")"
        ' The left entry uses the mirrored 100/value and the right entry uses value/100, so R_FACT
        ' 50 gives rho 2.00 and 0.50.
        MdiMain.TSM_FitLogNormalLeft.Text = "LOG-Normal _|\_ (rho=" & LTrim(Format(100 / HSc_Fit_LOGPar.Value, "#0.00").ToString) & ")"
        MdiMain.TSM_FitLogNormRight.Text = "LOG-Normal _/|_ (rho=" & LTrim(Format(HSc_Fit_LOGPar.Value / 100, "#0.00").ToString) & ")"

        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles the Click event of the Button_Cancel control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub
End Class
