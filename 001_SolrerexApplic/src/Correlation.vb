''' <summary>
''' Computes auto- and cross-correlation sums of 1-based Double arrays into corr_data, which is
''' reallocated and zeroed on each call. Ranges over 4096 are refused with a message.
''' </summary>
Module Correlation

Public Sub AutoCorrelate(ByVal min_x As Integer, ByVal max_x As Integer, ByVal norm_data() As Double, ByRef corr_data() As Double)

  Dim x, i As Integer
  Dim data_range As Integer

  data_range = max_x - min_x + 1
  If ((2 * data_range) - 1) > 4096 Then
    Beep()
    MsgBox("The number of data points exceeds 4096." + ControlChars.CrLf, 48, " Invalid No. of Points")
    Exit Sub
  End If

  ReDim corr_data(2 * data_range)
  
  ' For n points, entry x is the overlap sum at shift n - x: with n = 3, corr_data(1) = d1*d3 and
  ' corr_data(3) = d1²+d2²+d3². Entries above n stay 0.
  For x = 1 To data_range
    For i = 1 To x
      corr_data(x) += norm_data(i) * norm_data((data_range - x) + i)
    Next i
  Next x

End Sub

Public Sub CrossCorrelate(ByVal min_x As Integer, ByVal max_x As Integer, ByVal norm_factor As Double, ByVal norm_data() As Double, ByRef corr_data() As Double)

  Dim x, i As Integer

  If max_x > 4096 Then
    Beep()
    MsgBox("The number of data points exceeds 4096." + ControlChars.CrLf, 48, " Invalid No. of Points")
    Exit Sub
  End If

  ReDim corr_data(2 * max_x)

  For x = 1 To 2 * max_x
    For i = 1 To x
      ' A term is kept only where its ref_data index is at least 1, and each ref_data value is
      ' divided by norm_factor.
      If (max_x - x + i) > 0 Then
        corr_data(x) = corr_data(x) + norm_data(i) * (ref_data(max_x - x + i) / norm_factor)
      End If
    Next i
  Next x

End Sub

End Module
