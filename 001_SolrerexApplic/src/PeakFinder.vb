''' <summary>
''' Finds peaks in an integer spectrum between min_x and max_x by repeatedly searching for a maximum
''' and fitting a line to each of its flanks. PEAK_FIND works on a copy, loc_dat, so my_data is left
''' unchanged. Each accepted peak and its surroundings are zeroed in that copy, so the next pass
''' finds a different maximum. Flank slopes come from Fitting.Fit_Line. Accepted positions are
''' stored in peak_pos from index 1 and then put in ascending order by Fast_Sort.
''' </summary>
Module PeakFinder
    Public Sub PEAK_FIND(ByVal min_x As Integer, ByVal max_x As Integer, ByVal my_data() As Integer, ByVal pwidth As Integer, ByVal fslope As Integer)
        Dim length_dat As Double
        Dim fit_slopeUP As Double
        Dim fit_slopeDown As Double
        Dim mean_dat As Double
        Dim ii, iii As Integer
        Dim mymax As Integer
        Dim npeaks As Integer
        Dim hpos As Integer
        Dim loc_dat(UBound(my_data) + 1) As Integer
        Dim test_max As Double
        Dim par0, par1, chisq, sigma_par0, sigma_par1, corr As Double
        Dim IsOK As Boolean
        Dim tmpdat() As Double
        Dim tmploc_dat() As Double
        IsOK = True
        ReDim peak_pos(max_x - min_x)
        ReDim tmpdat(max_x - min_x + 1)
        ReDim tmploc_dat(CInt(pwidth / 2) - 1)
        length_dat = max_x - min_x + pwidth
        ' There are two search passes per peak width; for example, min_x 10, max_x 110 and pwidth
        ' 20 give 10 passes.
        npeaks = 2 * (max_x - min_x) / pwidth
        hpos = 0
        test_max = 0
        IsOK = True
        For ii = 1 To max_x
            loc_dat(ii) = my_data(ii)
        Next ii
        For ii = 1 To (max_x - min_x + 1)
            tmpdat(ii) = loc_dat(min_x + ii - 1)
            If tmpdat(ii) = 0 Then
                IsOK = False
            End If
            mean_dat = mean_dat + tmpdat(ii)
        Next ii
        mean_dat = mean_dat / (max_x - min_x + 1)
        For iii = 1 To npeaks
            For ii = min_x To max_x
                If loc_dat(ii) > test_max Then
                    ' A point counts only if both of its neighbours are nonzero; a point beside a
                    ' zeroed region makes the scan jump half a peak width ahead.
                    If (loc_dat(ii - 1) > 0) And (loc_dat(ii + 1) > 0) Then
                        test_max = loc_dat(ii)
                        mymax = ii
                    Else
                        ii = ii + pwidth / 2
                    End If
                End If
            Next ii
            If mymax > pwidth / 2 Then
                ' This copies the left flank; with mymax 50 and pwidth 20 it takes
                ' loc_dat(40..49).
                For ii = 0 To CInt(pwidth / 2) - 1
                    If ii < max_x Then
                        tmploc_dat(ii) = loc_dat(CInt(mymax - pwidth / 2) + ii)
                        If tmploc_dat(ii) = 0 Then
                            IsOK = False
                        End If
                    End If
                Next ii
                Fitting.Fit_Line(mymax - pwidth / 2, mymax - 1, tmploc_dat, IsOK, chisq, par0, par1, sigma_par0, sigma_par1, corr)
                fit_slopeDown = par1
                For ii = 0 To CInt(pwidth / 2) - 1
                    If (mymax + ii) < max_x Then
                        tmploc_dat(ii) = loc_dat(mymax + ii)
                        If tmploc_dat(ii) = 0 Then
                            IsOK = False
                        End If
                    Else
                        tmploc_dat(ii) = 0
                        IsOK = False
                    End If
                Next ii
                Fitting.Fit_Line(mymax + 1, mymax + pwidth / 2, tmploc_dat, IsOK, chisq, par0, par1, sigma_par0, sigma_par1, corr)
                fit_slopeUP = par1
                ' A peak is accepted only if the left slope is above fslope and the right slope is
                ' below -fslope; IsOK, cleared by any zero sample, is passed to Fit_Line.
                If fit_slopeDown > fslope And fit_slopeUP < -fslope Then
                    hpos = hpos + 1
                    ' Past 255 peaks the count still grows, but no more positions are stored.
                    If hpos < 256 Then
                        peak_pos(hpos) = mymax
                    End If
                    ' Blanking the whole window around the peak keeps later passes from finding it
                    ' again.
                    For ii = (mymax - pwidth / 2) To (mymax + pwidth / 2)
                        If (ii > 0) And (ii < max_x) Then
                            loc_dat(ii) = 0
                        End If
                    Next ii
                Else
                    ' A rejected maximum is cleared only at its own point, so the next pass can
                    ' still find its neighbours.
                    loc_dat(mymax) = 0
                End If
            End If
            mymax = 0
            test_max = 0
            For ii = 0 To CInt(pwidth / 2) - 1
                tmploc_dat(ii) = 0
            Next ii
        Next iii
        ' peak_pos keeps indices up to hpos+1, but only 1..hpos are sorted.
        ReDim Preserve peak_pos(hpos + 1)
        If hpos > 0 Then
            Fast_Sort(hpos, peak_pos)
        End If
    End Sub
    ''' <summary>
    ''' Sorts io_dat(1..n) ascending in place with a Shell sort; an array is a reference, so the
    ''' caller's array is changed.
    ''' </summary>
    Private Sub Fast_Sort(ByVal n As Integer, ByVal io_dat() As Integer)
        Dim inc As Long
        Dim i, j As Integer
        Dim bas As Double
        inc = 1
        Do
            inc = 3 * inc + 1
        Loop Until inc > n
        Do
            ' Gaps follow 1, 4, 13 and so on; for n 10, inc grows to 13, so passes run with gaps 4
            ' and then 1.
            inc = inc / 3
            For i = inc + 1 To n
                bas = io_dat(i)
                j = i
                Do While io_dat(j - inc) > bas
                    io_dat(j) = io_dat(j - inc)
                    j = j - inc
                    ' Stops before j - inc would drop below index 1.
                    If j <= inc Then
                        Exit Do
                    End If
                Loop
                io_dat(j) = bas
            Next i
        Loop Until inc <= 1
    End Sub
End Module
