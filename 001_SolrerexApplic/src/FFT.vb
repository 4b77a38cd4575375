''' <summary>
''' Turns a channel range of a stored spectrum into a Fourier spectrum. FastFourier takes the
''' window, direction and output form from the Calc_FFTs radio buttons, windows the samples,
''' zero-pads them to a power of two and hands them to DO_FFT. DO_FFT reorders the samples with
''' NoBits and RevBits and runs an in-place radix-2 transform. FastFourier then writes amplitude,
''' power or phase into the 1-based calcdata, with bin i - 1 going to calcdata(i).
''' </summary>
Module FFT

    Public Sub FastFourier(ByVal NoPoints As Integer, ByVal data_ptr As Byte, ByVal win_idx As Byte, ByRef calcdata() As Single, ByRef tmp_max As Single)

        Dim RealInput(NoPoints) As Single
        Dim ImagInput(NoPoints) As Single
        Dim RealOut(NoPoints) As Single
        Dim ImagOut(NoPoints) As Single
        Dim inverseFFT As Boolean
        Dim i As Integer
        Dim s_off As Integer
        Dim Win_Factor As Single


        ' Samples start at the min_chan of child win_idx but are read from raw_data(data_ptr).
        s_off = child_property(win_idx).min_chan

    If Calc_FFTs.RB_IFFT.Checked Then inverseFFT = True

    For i = 0 To NoPoints - 1
      If Calc_FFTs.RB_Rectangular.Checked Then
        Win_Factor = 1.0
      ElseIf Calc_FFTs.RB_Triangular.Checked Then
                ' Equals 1 - |i - N/2| / (N/2), a triangle peaking at the middle; with N = 8, i =
                ' 2 gives 0.5.
                Win_Factor = CSng(1.0# - Math.Sqrt(((i - (NoPoints / 2.0#)) / (NoPoints / 2.0#)) ^ 2))
            ElseIf Calc_FFTs.RB_Hamming.Checked Then
                Win_Factor = CSng((0.54 - (0.46 * Math.Cos(2 * Math.PI * i / (NoPoints - 1)))))
            ElseIf Calc_FFTs.RB_Blackmann.Checked Then
                Win_Factor = CSng((0.4265907136715391 - (0.4965606190885641 * Math.Cos(2 * Math.PI * i / (NoPoints - 1))) + (0.07684866723989682 * Math.Cos(4 * Math.PI * i / (NoPoints - 1)))))
            ElseIf Calc_FFTs.RB_Bartlett.Checked Then
                Win_Factor = CSng(1.0# - Math.Sqrt(((i - NoPoints / 2.0#) / (NoPoints / 2.0#)) ^ 2.0#))
            ElseIf Calc_FFTs.RB_Flat.Checked Then
                Win_Factor = CSng(1.0# - ((i - NoPoints / 2.0#) / (NoPoints / 2.0#)) ^ 2.0#)
            ElseIf Calc_FFTs.RB_Hanning.Checked Then
                Win_Factor = CSng((0.5 * (1.0# - Math.Cos(2.0# * Math.PI * i / NoPoints))))
            End If
            RealInput(i) = Win_Factor * raw_data(data_ptr)(s_off + i)
        Next i

        ' A non-zero And means NoPoints is not a power of two, so it is raised to the first 2^i
        ' above it. For example, 300 becomes 512 because 300/256 ≥ 1 but 300/512 < 1. ReDim
        ' Preserve then zero-fills the extra samples.
        If (NoPoints And (NoPoints - 1)) Then
            For i = 2 To 16
                If NoPoints / Math.Pow(2.0#, i) < 1.0# Then
                    NoPoints = CInt(Math.Pow(2.0#, i))
                    Exit For
                End If
            Next i
        End If
        
        ReDim Preserve RealInput(NoPoints)
        ReDim Preserve calcdata(NoPoints)
        ReDim ImagInput(NoPoints)
        ReDim RealOut(NoPoints)
        ReDim ImagOut(NoPoints)

        DO_FFT(NoPoints, RealInput, ImagInput, RealOut, ImagOut, inverseFFT)

        ' tmp_max is not reset here, so the caller's starting value acts as a floor for the
        ' maximum.
        child_property(0).min_y = 0

    If Calc_FFTs.RB_Amplitude.Checked Then
      For i = 1 To NoPoints
        calcdata(i) = CSng(Math.Sqrt((RealOut(i - 1) ^ 2) + (ImagOut(i - 1) ^ 2)))
        If calcdata(i) > tmp_max Then
          tmp_max = calcdata(i)
        End If
      Next i
    ElseIf Calc_FFTs.RB_Power.Checked Then
      For i = 1 To NoPoints
        calcdata(i) = CSng((RealOut(i - 1) ^ 2) + (ImagOut(i - 1) ^ 2))
        If calcdata(i) > tmp_max Then
          tmp_max = calcdata(i)
        End If
      Next i
    ElseIf Calc_FFTs.RB_Phase.Checked Then
        For i = 1 To NoPoints
            Win_Factor = 180.0# / Math.PI
            ' Angles map to degrees in 0..360. Re ≥ 0 gives 180 + atan2, so (1,1) gives 225. Re <
            ' 0 with Im > 0 gives 360 + atan, so (-1,1) gives 315. Re < 0 with Im < 0 gives atan,
            ' so (-1,-1) gives 45.
            If RealOut(i - 1) >= 0 Then
                calcdata(i) = CSng(180.0# + Win_Factor * Math.Atan2(ImagOut(i - 1), RealOut(i - 1)))
            ElseIf (RealOut(i - 1) < 0 And ImagOut(i - 1) > 0) Then
                calcdata(i) = CSng(360.0# + Win_Factor * Math.Atan(ImagOut(i - 1) / RealOut(i - 1)))
            ElseIf (RealOut(i - 1) < 0 And ImagOut(i - 1) < 0) Then
                calcdata(i) = CSng(Win_Factor * Math.Atan(ImagOut(i - 1) / RealOut(i - 1)))
            End If
            If calcdata(i) > tmp_max Then
                tmp_max = calcdata(i)
            End If
        Next
    ElseIf Calc_FFTs.RB_Unwrap.Checked Then
            ' Uses the same degree mapping as the phase branch.
            For i = 1 To NoPoints
                Win_Factor = CSng(180.0# / Math.PI)
                If RealOut(i - 1) >= 0 Then
                    calcdata(i) = CSng(180.0# + Win_Factor * Math.Atan2(ImagOut(i - 1), RealOut(i - 1)))
                ElseIf (RealOut(i - 1) < 0 And ImagOut(i - 1) > 0) Then
                    calcdata(i) = CSng(360.0# + Win_Factor * Math.Atan(ImagOut(i - 1) / RealOut(i - 1)))
                ElseIf (RealOut(i - 1) < 0 And ImagOut(i - 1) < 0) Then
                    calcdata(i) = CSng(Win_Factor * Math.Atan(ImagOut(i - 1) / RealOut(i - 1)))
                End If
                If calcdata(i) > tmp_max Then
                    tmp_max = calcdata(i)
                End If
            Next i
        End If

    End Sub
    ''' <summary>
    ''' Iterative radix-2 FFT of NoPnts points, which must be a power of two. RealOut and ImagOut
    ''' are reallocated 0-based with NoPnts entries and receive the result. The forward transform
    ''' uses angle -2π; the inverse uses +2π and divides by NoPnts.
    ''' </summary>
    Private Sub DO_FFT(ByVal NoPnts As Integer, ByVal RealIn() As Single, ByRef ImageIn() As Single, ByRef RealOut() As Single, ByRef ImagOut() As Single, ByVal inv_FFT As Boolean)

        Dim BitsNeeded As Byte
        Dim i, j, k, n, BlockSize, BlockEnd As Integer
        Dim angle_numerator, tr, ti, delta_angle, alpha, beta, sine_delta, cos_delta, Win_Factor As Single

        If inv_FFT Then
            angle_numerator = CSng((2.0 * Math.PI))
        Else
            angle_numerator = CSng((-2.0 * Math.PI))
        End If

        ReDim RealOut((NoPnts - 1))
        ReDim ImagOut((NoPnts - 1))

        BitsNeeded = NoBits(NoPnts)

        ' The bit-reversed copy lets the butterflies work in place.
        For i = 0 To NoPnts - 1
            j = RevBits(i, BitsNeeded)
            RealOut(j) = RealIn(i)
            ImagOut(j) = ImageIn(i)
        Next i

        BlockEnd = 1

        BlockSize = 2

    While BlockSize <= NoPnts
            ' sine_delta becomes 2sin²(δ/2) = 1 - cos δ and cos_delta holds sin δ. Together they
            ' let the twiddle be rotated by δ at each step without calling Sin or Cos.
            delta_angle = CSng(angle_numerator / BlockSize)
            sine_delta = CSng(Math.Sin(0.5# * delta_angle))
            sine_delta = CSng(2.0# * sine_delta * sine_delta)
            cos_delta = CSng(Math.Sin(delta_angle))
            n = 0
            While n < NoPnts
                alpha = 1.0#
                beta = 0.0#
                i = n

                For j = 0 To BlockEnd - 1
                    k = i + BlockEnd
                    tr = CSng(alpha * RealOut(k) - beta * ImagOut(k))
                    ti = CSng(beta * RealOut(k) + alpha * ImagOut(k))
                    RealOut(k) = RealOut(i) - tr
                    ImagOut(k) = ImagOut(i) - ti
                    RealOut(i) = RealOut(i) + tr
                    ImagOut(i) = ImagOut(i) + ti

                    ' Rotates (alpha, beta) = (cos θ, sin θ) by δ, giving alpha·cos δ - beta·sin δ
                    ' and beta·cos δ + alpha·sin δ. Win_Factor is only a temporary here.
                    Win_Factor = sine_delta * alpha + cos_delta * beta
                    beta = beta - (sine_delta * beta - cos_delta * alpha)
                    alpha = alpha - Win_Factor
                    i += 1I

                Next j
                n += BlockSize
            End While
            BlockEnd = BlockSize
            BlockSize = (2 * BlockSize)
        End While

        If inv_FFT Then
            For i = 0 To NoPnts - 1
                RealOut(i) = CSng(RealOut(i) / NoPnts)
                ImagOut(i) = CSng(ImagOut(i) / NoPnts)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Returns the index of the lowest set bit, which for a power of two 2^b is b; 512 gives 9, and
    ''' 0 gives 0.
    ''' </summary>
    Public Function NoBits(ByVal PowerOfTwo As Integer) As Byte

    Dim i As Byte

    For i = 0 To 16
      If PowerOfTwo And CInt(2 ^ i) Then
        NoBits = i
        Exit For
      End If
    Next i

    End Function

    ''' <summary>
    ''' Reverses the low NumBits bits of Index, so 6 (110) with 3 bits gives 3 (011); higher bits
    ''' are dropped.
    ''' </summary>
    Public Function RevBits(ByVal Index As Integer, ByVal NumBits As Byte) As Integer

        Dim Rev As Long
        Dim i As Byte

        For i = 0 To NumBits - 1I
            Rev = (Rev * 2I) Or (Index And 1I)
            Index = (Index \ 2I)
        Next i

        RevBits = CInt(Rev)

    End Function

End Module
