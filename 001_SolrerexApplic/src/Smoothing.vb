' Smooths channels x_min..x_max of a stored spectrum by adjacent averaging, Savitzky–Golay
' convolution or repeated three-point binomial passes. The integer result goes into raw_data(0),
' and its range, y bounds and sum into child_property(0), with calc_mode 4, 1 or 3. Each routine
' reads from the zoom slot when Zoom_Idx is below 17, otherwise from slot idx, and reports
' overflow through SUCCESS and a message. SVG_Smooth sizes and fills the shared a_coeff, b_coeff
' and Index; ludcmp then factors a_coeff in place, and lubksb solves into b_coeff, in that order.
Option Strict On
Option Explicit On
Module Smoothing

    Private Index() As Integer
    Private a_coeff(,) As Double
    Private b_coeff() As Double

''' <summary>
''' Solves the LU-factored system for the right-hand side in b_coeff and leaves the solution there.
''' Rows are permuted through Index, forward substitution uses the unit lower triangle, and back
''' substitution uses the upper one.
''' </summary>
Private Sub lubksb(ByVal m As Byte)

Dim i As Integer
Dim j As Integer
Dim ip As Integer
Dim ii As Integer
Dim sum As Double

    ii = 0

    For i = 1 To m
        ip = Index(i)
        sum = b_coeff(ip)
        b_coeff(ip) = b_coeff(i)
        ' ii marks the first non-zero entry of the right-hand side, so leading zeros skip the
        ' inner sum.
        If ii <> 0 Then
            For j = ii To i - 1
                sum = sum - a_coeff(i, j) * b_coeff(j)
            Next j
        Else
            If sum <> 0 Then
                ii = i
            End If
        End If
        b_coeff(i) = sum
    Next i

    For i = m To 1 Step -1
        sum = b_coeff(i)
        For j = i + 1 To m
            sum = sum - a_coeff(i, j) * b_coeff(j)
        Next j
        b_coeff(i) = sum / a_coeff(i, i)
    Next i

End Sub


''' <summary>
''' Crout LU decomposition of a_coeff(1..m, 1..m) in place, with partial pivoting scaled by each
''' row's largest entry. It returns +1 or -1 for an even or odd number of row swaps, or 0 without
''' factoring when a row is all zeros. vv allows up to 500 rows.
''' </summary>
Private Function ludcmp(ByVal m As Byte) As Integer

Dim i As Integer
Dim j As Integer
Dim k As Integer
Dim imax As Integer
Dim d As Integer
Dim big As Double
Dim dum As Double
Dim sum As Double
Dim vv(500) As Double


    d = 1
    For i = 1 To m
        big = 0
        For j = 1 To m
            If Math.Abs(a_coeff(i, j)) > big Then big = Math.Abs(a_coeff(i, j))
        Next j

        If big = 0 Then GoTo singular
        vv(i) = 1 / big
    Next i

    For j = 1 To m
        For i = 1 To j - 1
            sum = a_coeff(i, j)
            For k = 1 To i - 1
                sum = sum - a_coeff(i, k) * a_coeff(k, j)
            Next k
            a_coeff(i, j) = sum
        Next i

        big = 0
        For i = j To m
            sum = a_coeff(i, j)
            For k = 1 To j - 1
                sum = sum - a_coeff(i, k) * a_coeff(k, j)
            Next k
            a_coeff(i, j) = sum

            dum = vv(i) * Math.Abs(sum)
            If dum > big Then
                imax = i
                big = dum
            End If
        Next i

        ' Swapping in the pivot row flips d, and the row's scale factor moves with it.
        If j <> imax Then
            For k = 1 To m
                dum = a_coeff(imax, k)
                a_coeff(imax, k) = a_coeff(j, k)
                a_coeff(j, k) = dum
            Next k
            d = -d
            vv(imax) = vv(j)
        End If
        Index(j) = imax
        ' A zero pivot becomes 1E-20 so the divisions below stay finite.
        If a_coeff(j, j) = 0 Then a_coeff(j, j) = 1E-20
        If j <> m Then
            dum = 1 / a_coeff(j, j)
            For i = j + 1 To m
                a_coeff(i, j) = a_coeff(i, j) * dum
            Next i
        End If

    Next j

    ludcmp = d
    Exit Function

singular:

End Function

    ''' <summary>
    ''' Replaces each point by the mean of the 2·no_pts+1 points centred on it, so with no_pts = 1
    ''' the values 3, 6, 9 give 6 in the middle. The no_pts points at each end stay 0.
    ''' </summary>
    Public Sub AVG_Smooth(ByVal idx As Byte, ByVal x_min As Integer, ByVal x_max As Integer, ByVal no_pts As Byte, ByRef SUCCESS As Boolean)

    Dim win_idx As Byte
    Dim zm_idx As Byte = child_property(idx).Zoom_Idx
    Dim i As Integer
    Dim j As Integer
    Dim sum_data As Double
    Dim max_val As Double
    ' Calculated is indexed by channel, so entries below x_min stay 0, while calc_data is indexed
    ' from x_min.
    Dim Calculated(x_max) As Integer
    Dim calc_data(x_max - x_min + 1) As Double
    Dim ave_fact As Integer = 2 * no_pts + 1


     If (zm_idx) < 17 Then
            win_idx = zm_idx
        Else
            win_idx = idx
        End If

        Dim dummy_data() As Integer = raw_data(win_idx)
        SUCCESS = True


        graphs(idx).PB_Plot.Cursor = Cursors.WaitCursor
        For i = no_pts To (x_max - x_min) - no_pts
            For j = -1 * no_pts To no_pts
                calc_data(i) += dummy_data(x_min + i + j) / CDbl(ave_fact)
                ' Overflow is flagged when a running average passes the Int32 maximum, before CInt
                ' would be asked to convert it.
                If calc_data(i) > 2.147483647E+09 Then
                    SUCCESS = False
                End If
            Next j
        Next i

    If SUCCESS Then
        For i = 0 To x_max - x_min
            Calculated(i + x_min) = CInt(calc_data(i) + 0.5)
            sum_data += Calculated(i + x_min)
            If Calculated(i + x_min) > max_val Then max_val = Calculated(i + x_min)
        Next i
        graphs(idx).PB_Plot.Cursor = Cursors.Default
        raw_data(0) = Calculated
        child_property(0).max_chan = child_property(idx).max_chan
        child_property(0).min_chan = child_property(idx).min_chan
        child_property(0).max_y = CInt(max_val)
        child_property(0).sum_cts = CSng(sum_data)
        child_property(0).calc_mode = 4
    Else
        Beep()
        graphs(idx).PB_Plot.Cursor = Cursors.Default
        MsgBox("Overflow in Adjacent-Average Smoothing!" & ControlChars.CrLf, MsgBoxStyle.Exclamation, " Calculation Overflow")
    End If

    End Sub

    ''' <summary>
    ''' Least-squares fits a polynomial of degree order over lft_pts left and rgt_pts right
    ''' neighbours and convolves the data with the resulting weights. The output is the fitted
    ''' coefficient of power derivate, which for derivate 0 is the smoothed value.
    ''' </summary>
    Public Sub SVG_Smooth(ByVal idx As Byte, ByVal x_min As Integer, ByVal x_max As Integer, ByVal rgt_pts As Byte, _
                          ByVal lft_pts As Byte, ByVal order As Byte, ByVal derivate As Byte, ByRef SUCCESS As Boolean)

    Dim win_idx As Byte
    Dim zm_idx As Byte = child_property(idx).Zoom_Idx
    Dim i, k As Integer
    Dim sum_data As Single
    Dim max_val As Single
    Dim min_val As Single
    Dim lft_rgt_pts As Integer = lft_pts + rgt_pts + 1
    ReDim a_coeff(order + 1, order + 1)
    ReDim b_coeff(order + 1)
    ReDim Index(order + 1)
    Dim wCoeff(lft_rgt_pts) As Single
    Dim wFactor As Single
    Dim Weight As Single
    Dim ic As Integer
    Dim mc As Integer
    Dim Calculated(x_max) As Integer
    Dim calc_data(x_max - x_min + lft_rgt_pts) As Single

    If (zm_idx) < 17 Then
            win_idx = zm_idx
        Else
            win_idx = idx
        End If
        SUCCESS = True
        Dim minimum As Integer
        Dim dummy_data() As Integer = raw_data(win_idx)
        graphs(idx).PB_Plot.Cursor = Cursors.WaitCursor

        ' a_coeff(r, c) is the moment Σ k^(r+c-2) over the window offsets k, counting 0^0 = 1 at
        ' the centre. For each ic the loop over s fills every cell with r + c - 2 = ic; with order
        ' 2 and ic 2 that is (1,3), (2,2) and (3,1).
        For ic = 0 To (2 * order)
            Weight = 0
            If ic = 0 Then Weight = 1
            For k = 1 To rgt_pts
                Weight += CSng(k ^ ic)
            Next k
            For k = 1 To lft_pts
                Weight += CSng((-k) ^ ic)
            Next k
            If ic < (2 * order - ic) Then
                mc = ic
            Else
                mc = 2 * order - ic
            End If
            For s As Integer = -mc To mc Step 2
                a_coeff(CInt((1 + (ic + s) / 2)), CInt((1 + (ic - s) / 2))) = Weight
            Next s
        Next ic

        ' Before calling Lower-Upper decomposition the solution vector is set to all zero values.
        ' As the LU-decomposition and back substitution returns the value for the derivative, the column
        ' vector is set to be one for the derivate-th order.
        ' The solution vector for order=2 and derivative=1 becomes "0 1 0" 
        ludcmp(CByte(order + 1))
        b_coeff(derivate + 1) = 1
        lubksb(CByte(order + 1))
        k = 0
        ' The weight for offset i is the polynomial Σ b(m+1)·i^m. For lft = rgt = 2, order 2 and
        ' derivate 0 this gives (17 - 5i²)/35, which is -3, 12, 17, 12, -3 over 35.
        For i = -lft_pts To rgt_pts
            Weight = CSng(b_coeff(1))
            wFactor = 1
            For mc = 1 To order
                wFactor *= CInt(i)
                Weight += CSng(b_coeff(mc + 1) * wFactor)
            Next mc
            k += 1
            wCoeff(k) = Weight
        Next i

        ' Only points with a full window are convolved; the first lft_pts and last rgt_pts points
        ' stay 0.
        For i = lft_pts To (x_max - x_min) - rgt_pts
            k = 0
            For mc = -lft_pts To rgt_pts
                k += 1
                calc_data(i) += CSng(wCoeff(k)) * dummy_data(x_min + i + mc)
            Next mc
        Next i

        ' minimum starts at 0, so it ends as the most negative result, or 0 if there is none.
        For i = 0 To x_max - x_min
            If calc_data(i) >= Int32.MaxValue OrElse calc_data(i) < Int32.MinValue Then
                SUCCESS = False
            ElseIf CInt(calc_data(i)) < minimum Then
                minimum = CInt(calc_data(i))
            End If
        Next i

        If SUCCESS Then
            For i = 0 To x_max - x_min
                ' Shifting by |minimum| keeps every stored count non-negative. sum_cts adds
                ' minimum back once per point to undo the shift, and min_y records the shift.
                Calculated(i + x_min) = CInt(calc_data(i) + Math.Abs(minimum))
                sum_data += Calculated(i + x_min)
                If Calculated(i + x_min) > max_val Then max_val = Calculated(i + x_min)
            Next i
            graphs(idx).PB_Plot.Cursor = Cursors.Default
            raw_data(0) = Calculated
            child_property(0).max_chan = child_property(idx).max_chan
            child_property(0).min_chan = child_property(idx).min_chan
            child_property(0).min_y = minimum
            child_property(0).max_y = CInt(max_val)
            child_property(0).sum_cts = CSng(sum_data + minimum * (x_max - x_min + 1))
            child_property(0).calc_mode = 1
        Else
            Beep()
            graphs(idx).PB_Plot.Cursor = Cursors.Default
            MsgBox("Overflow in Savitzky-Golay Smoothing!" & ControlChars.CrLf, MsgBoxStyle.Exclamation, " Calculation Overflow")
        End If

    End Sub

    ''' <summary>
    ''' Applies deg passes of the kernel [1, wght_fact - 2, 1] / wght_fact. With wght_fact 4 this is
    ''' the binomial 1, 2, 1 over 4, so 4, 8, 4 gives 6 in the middle.
    ''' </summary>
    Public Sub BIN_Smooth(ByVal idx As Byte, ByVal x_min As Integer, ByVal x_max As Integer, ByVal deg As Integer, ByVal wght_fact As Byte, ByRef SUCCESS As Boolean)

    Dim win_idx As Byte
    Dim zm_idx As Byte = child_property(idx).Zoom_Idx
    Dim i As Integer
    Dim k As Integer
    Dim sum_data As Double
    Dim max_val As Double
    Dim Calculated(x_max) As Integer
    Dim calc_data(x_max - x_min + 1) As Double
    
        If zm_idx < 17 Then
            win_idx = zm_idx
        Else
            win_idx = idx
        End If

        SUCCESS = True
        Dim dummy_data() As Integer = raw_data(win_idx)
        graphs(idx).PB_Plot.Cursor = Cursors.WaitCursor

        ' The source range is copied first so each pass can read the previous pass's result.
        For i = 0 To x_max - x_min
            Calculated(x_min + i) = dummy_data(x_min + i)
        Next i
        For k = 1 To deg
            For i = 1 To x_max - x_min - 1
                calc_data(i) = Calculated(x_min + i - 1) * (1 / wght_fact) + Calculated(x_min + i) * ((wght_fact - 2) / wght_fact) + Calculated(x_min + i + 1) * (1 / wght_fact)
            Next i
            ' calc_data(0) and its last entry are never written, so both end channels become 0
            ' after the first pass.
            For i = 0 To x_max - x_min
                Calculated(x_min + i) = CInt(calc_data(i) + 0.5)
                If Calculated(x_min + i) > Int32.MaxValue Then
                    SUCCESS = False
                End If
            Next i
        Next k

        If SUCCESS Then
            For i = 0 To x_max - x_min
                sum_data += Calculated(i + x_min)
                If Calculated(i + x_min) > max_val Then max_val = Calculated(i + x_min)
            Next i
            graphs(idx).PB_Plot.Cursor = Cursors.Default
            raw_data(0) = Calculated
            child_property(0).max_chan = child_property(idx).max_chan
            child_property(0).min_chan = child_property(idx).min_chan
            child_property(0).max_y = CInt(max_val)
            child_property(0).sum_cts = CSng(sum_data)
            child_property(0).calc_mode = 3
        Else
            Beep()
            graphs(idx).PB_Plot.Cursor = Cursors.Default
            MsgBox("Overflow in Binominal Smoothing!" & ControlChars.CrLf, MsgBoxStyle.Exclamation, " Calculation Overflow")
        End If

    End Sub


End Module
