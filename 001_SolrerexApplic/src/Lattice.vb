''' <summary>
''' Converts between detector channels and scattering angles. X_Factors gives a channel scale
''' factor. Index_Calc finds the primary-beam channel and a Bragg value from a marker channel under
''' one of three PSD_AlignMode geometries, then the predicted channels of eight reflections in
''' idx_positions. det1_offset enters as thousandths of a degree.
''' </summary>
Module Lattice

  Public Function X_Factors(ByVal idx As Byte, ByVal ch_wdth As Integer, ByVal psd_dist As Integer) As Double

        ' For idx 0 or 1 the factor is channel width over distance, scaled by 1024. For larger idx
        ' it is the offset displacement distance·tan(offset) in channel widths. Either way the
        ' result is rounded to single precision.
        If idx < 2 Then
            X_Factors = CSng(CDbl(ch_wdth) / CDbl(psd_dist) / 10000.0# * (256 * 4))
        ElseIf idx > 1 Then
            X_Factors = CSng((psd_dist / 10.0# * Math.Tan(det1_offset * Math.PI / 180000.0#)) / (CDbl(ch_wdth) / 100000.0#))

        End If

    End Function

    Public Sub Index_Calc(ByVal coeff(,) As Integer, ByVal lattice_idx As Byte, ByVal order_idx As Byte, ByVal marker_pos As Integer, ByVal ch_wdth As Integer, _
                          ByVal lambda As UInteger, ByVal sample_detector_dist As Integer, ByVal PSD_Range As Integer, ByRef Bragg_Value As Double, ByRef primary_beam_pos As Double)

  Dim obs_angle, idx_value, angle, dev_value, marker_chan, m_value, cent_dist As Double
  Dim i As Integer
  Dim x_factor As Double

    x_factor = CSng((ch_wdth * (256 * 4)) / PSD_Range)
    m_value = CSng((x_factor) / sample_detector_dist / 10000.0#)
    primary_beam_pos = CSng(PSD_Range / 2.0# - ((sample_detector_dist / 10.0#) * Math.Tan((det1_offset * Math.PI) / 180000.0#) / ((x_factor) / 100000.0#)))

    Select Case PSD_AlignMode

      Case 1

        marker_chan = marker_pos
        angle = CSng(Math.Atan((marker_chan - primary_beam_pos) * (x_factor) / 10000.0# / sample_detector_dist))
        ' Bragg_Value = sqrt(coeff)·(lambda/1e6)/(2 sin(angle/2)), where angle is the full
        ' scattering angle in radians.
        Bragg_Value = CSng((Math.Sqrt(coeff(order_idx, lattice_idx)) * lambda) / (2000000 * Math.Sin(angle / 2.0#)))

      Case 2

        cent_dist = sample_detector_dist

        ' Here angle is in degrees, with 57.29… converting radians, and dev_value halves it back
        ' into radians.
        angle = CSng((det1_offset / 1000.0#) + (57.29577951308232# * Math.Atan((marker_pos - (PSD_Range / 2.0#)) * m_value)))
        dev_value = CSng((angle * Math.PI) / 180.0# / 2.0#)
        Bragg_Value = CSng((Math.Sqrt(coeff(order_idx, lattice_idx)) * lambda) / (2000000 * Math.Sin(dev_value)))

      Case 3

        cent_dist = sample_detector_dist / 5.0#

        obs_angle = cent_dist * Math.Asin((marker_pos - primary_beam_pos) * ((x_factor) / 100000.0#) / cent_dist)
        angle = CSng(2.0# * Math.Asin(obs_angle / cent_dist))
        Bragg_Value = CSng((Math.Sqrt(coeff(order_idx, lattice_idx)) * lambda) / (2000000 * Math.Sin(angle / 2.0#)))

    End Select

        ' When this check stops, Bragg_Value has already been passed back to the caller, and
        ' idx_positions are left unchanged.
        If angle < 0 Then
            MsgBox("Negative Scattering Angle!" & ControlChars.CrLf & "Check marker position with respect to primary beam position." & ControlChars.CrLf & _
             "Marker position must be greater than primary beam position.", 48, " Invalid Calculation")
            Exit Sub
        End If

        ' Each coeff row 1..8 gives the spacing d = Bragg_Value/sqrt(coeff). Then 2θ =
        ' 2·asin(lambda/1e6/(2d)), and the channel is the beam channel plus tan(2θ)/m_value.
        For i = 1 To 8
            idx_value = CSng(Bragg_Value / Math.Sqrt(coeff(i, lattice_idx)))
            idx_positions(i) = CInt(primary_beam_pos + (1 / m_value) * Math.Tan(2 * Math.Asin(lambda / 1000000.0# / (2 * idx_value))))

        Next i

  End Sub

End Module
