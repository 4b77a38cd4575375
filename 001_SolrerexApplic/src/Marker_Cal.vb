''' <summary>
''' Dialog that edits the abscissa calibration used for markers: angle offsets, channel widths and
''' sample-detector distances for two position-sensitive detectors, plus an energy peak or
''' wavelength with its reference channel. Load reads each value from the ABSCISSA section of
''' Solrerex.ini into shared variables and private fields, then shows them in scroll bars, labels
''' and text boxes. The mode and alignment radio buttons write the shared mark_mode and
''' PSD_AlignMode and switch which inputs can be edited, while TextChanged handlers keep the two
''' text boxes numeric and within limits. OK and Apply both run input_check before
''' Calculate_Factors, because the factors are built from the values that input_check commits. OK
''' also saves every value to the INI and closes the dialog, while Apply redraws the markers of the
''' active child window.
''' </summary>
Public Class Marker_Cal

    ''' <summary>
    ''' Reference channel entered in Text_RefPos; Calculate_Factors divides the energy peak or
    ''' wavelength by it to get a value per channel.
    ''' </summary>
    Private ref_pos As Integer
    ''' <summary>
    ''' Channel widths in hundredths of a micrometre, as the µm labels divide by 100; 5000 shows as
    ''' 50.00 µm. Suffix 1 belongs to PSD1 and suffix 2 to PSD2.
    ''' </summary>
    Private ch_wdth1 As Integer
    Private ch_wdth2 As Integer
    ''' <summary>
    ''' Sample-detector distances in tenths of a millimetre; 3000 shows as 300.0 mm.
    ''' </summary>
    Private psd_dst1 As Integer
    Private psd_dst2 As Integer
    ''' <summary>
    ''' Energy peak in thousandths of the keV value shown, so 8048 is 8.048 keV.
    ''' </summary>
    Private E_Peak As Long
    Private prefix As Integer
    Private suffix As Integer
    ''' <summary>
    ''' Second character of 1.5 formatted in the current culture, which is the decimal separator,
    ''' such as '.' or ','. Load recomputes it the same way.
    ''' </summary>
    Private comma As String = Mid((1.5).ToString, 2, 1)
    ''' <summary>
    ''' Read from the active MDI child's Tag when the dialog is constructed, so an MDI child must be
    ''' active at that moment; Load reads the same Tag into a local of the same name.
    ''' </summary>
    Private win_idx As Byte = CByte(MdiMain.ActiveMdiChild.Tag)
    ''' <summary>
    ''' Section of Solrerex.ini that holds every key read in Load and written by Button_Ok_Click.
    ''' </summary>
    Private Const INI_SECT As String = "ABSCISSA"

    ''' <summary>
    ''' Detector offsets and the wavelength are read from the INI only while still zero, so values
    ''' set earlier in the session survive when the dialog is reopened; the other parameters are
    ''' read again on every load.
    ''' </summary>
    Private Sub Marker_Cal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim win_idx As Byte = CByte(MdiMain.ActiveMdiChild.Tag)
        Dim child As ChildStatus = child_property(win_idx)

        ' Alignment mode is always reloaded from the INI, replacing any choice from an earlier
        ' visit that was not saved.
        PSD_AlignMode = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "PSD_AlignMode", 3, 1)

        If det1_offset = 0 Then det1_offset = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "BeamPos1", 9000, 0)
        ch_wdth1 = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Channelwidth1", 90000, 1000)
        psd_dst1 = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "SampDetDist1", 10000, 1000)
        If lambda = 0 Then lambda = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Lambda", 100000000, 1000)
        E_Peak = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "EgyPeak", 100000000, 100)
        ref_pos = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Reference", 4096, 1)

        ' Checking a button raises its CheckedChanged handler, which writes PSD_AlignMode back and
        ' enables or disables the PSD2 page.
        Select Case PSD_AlignMode
            Case 1
                RB_PSD_NormaltoBeam.Checked = True
            Case 2
                RB_PSD_NormaltoScatterRange.Checked = True
            Case 3
                RB_PSD_Curved.Checked = True
        End Select

        ' Checking the mode button runs its handler, which sets the label, unit, text and enabled
        ' state of the inputs for that mode.
        Select Case mark_mode
            Case 0
                RB_Channel.Checked = True
            Case 1
                RB_Vector1.Checked = True
            Case 2
                RB_Vector2.Checked = True
            Case 3
                RB_Size.Checked = True
            Case 4
                RB_Angle1.Checked = True
            Case 5
                RB_Energy.Checked = True
            Case 6
                RB_Wavelen.Checked = True
            Case 7
                RB_Angle2.Checked = True
        End Select

        ch_wdth2 = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Channelwidth2", 90000, 1000)
        psd_dst2 = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "SampDetDist2", 10000, 1000)
        If det2_offset = 0 Then det2_offset = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "BeamPos2", 60000, 10000)

        ' Scroll bars hold the raw stored integers, and each assignment to Value throws if the INI
        ' value lies outside the bar's Minimum..Maximum. For example, det2_offset 25000 shows as
        ' 25.000 deg.
        lbl_PSD2_Offset.Text = Format(det2_offset / 1000, "#0.000") & " deg"
        HScB_Offset2.Value = det2_offset
        lbl_PSD2_ChWdth.Text = Format(ch_wdth2 / 100, "##0.00") & " µm"
        HScB_ChWdth2.Value = ch_wdth2
        lbl_PSD2_Dist.Text = Format(psd_dst2 / 10, "###0.0") & " mm"
        HScB_Dist2.Value = psd_dst2

        lbl_PSD1_Offset.Text = Format(det1_offset / 1000, "#0.000") & " deg"
        HScB_Offset1.Value = det1_offset
        lbl_PSD1_ChWdth.Text = Format(ch_wdth1 / 100, "##0.00") & " µm"
        HScB_ChWdth1.Value = ch_wdth1
        lbl_PSD1_Dist.Text = Format(psd_dst1 / 10, "###0.0") & " mm"
        HScB_Dist1.Value = psd_dst1

        ' Energy mode shows keV (8048 becomes 8.048); every other mode shows nm with six decimals
        ' (154056 becomes 0.154056).
        Text_Egy_Wlen.Text = If(mark_mode = 5, Format(E_Peak / 1000, "##0.000"), Format(lambda / 1000000, "#0.000000"))
        Text_RefPos.Text = Format(ref_pos, "###0")

        ' Setting Checked on a button that is already checked raises no CheckedChanged, so this
        ' pass runs a handler only where the checked button differs from the mode.
        Select Case mark_mode
            Case 0
                RB_Channel.Checked = True
            Case 1
                RB_Vector1.Checked = True
            Case 2
                RB_Vector2.Checked = True
            Case 3
                RB_Size.Checked = True
            Case 4
                RB_Angle1.Checked = True
            Case 5
                RB_Energy.Checked = True
            Case 6
                RB_Wavelen.Checked = True
            Case 7
                RB_Angle2.Checked = True
        End Select

        ' 10/3 formats with the culture's decimal separator in second place (3.333... or
        ' 3,333...), so comma is refreshed from the culture at each load.
        Dim test As Double = 10 / 3
        comma = Mid(test.ToString, 2, 1)

    End Sub

    ''' <summary>
    ''' Copies the scroll bar and text box values into the fields and shared variables before any
    ''' check, so those values stay committed even when the function returns False. Answering No to
    ''' the ratio prompt for either detector gives False.
    ''' </summary>
    Private Function input_check() As Boolean
        'This function checks the entries made by the user for
        'consistency. The input from the dialogue into the 
        'global variables. The return value must be TRUE

        Dim value_chk As Boolean = True

        det1_offset = HScB_Offset1.Value
        ch_wdth1 = HScB_ChWdth1.Value
        psd_dst1 = HScB_Dist1.Value

        det2_offset = HScB_Offset2.Value
        ch_wdth2 = HScB_ChWdth2.Value
        psd_dst2 = HScB_Dist2.Value

        ' Text_RefPos_TextChanged keeps this box at one to four characters, numeric and no greater
        ' than 4096, so the conversion receives a number.
        ref_pos = CInt(Text_RefPos.Text)
        ' Converts keV to eV, e.g. 8.048 becomes 8048, or nm to millionths of a nm. In channel
        ' mode the box is disabled and lambda stays.
        If RB_Energy.Checked Then
            E_Peak = CInt(CSng(Text_Egy_Wlen.Text) * 1000)
        ElseIf Not RB_Channel.Checked Then
            lambda = CSng(Text_Egy_Wlen.Text) * 1000000
        End If

        ' Raw distance divided by raw width, times 10, equals the mm-per-µm ratio shown in the
        ' message, since (d/10)/(w/100) = 10d/w. For example, psd_dst1 500 and ch_wdth1 6000 give
        ' 0.83, which is below 1, so the user is asked. No is the default button.
        If CSng(psd_dst1 / ch_wdth1) * 10 < 1 Then
            If MsgBox("Extraordinary Ratio btw Channelwidth and Sample-Detector-Distance of PSD1" & _
                      vbNewLine & "Ratio of corresp. values: " & (CSng(HScB_Dist1.Value / 10) / CSng(HScB_ChWdth1.Value / 100)).ToString & vbNewLine & _
                      "Continue anyway?", _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                      "Outranging Values") = vbNo Then
                value_chk = False
                ' Returning here skips the PSD2 check, so the user sees at most one refused
                ' prompt.
                Return value_chk
            End If
        End If

        ' Same test for PSD2. A No here also gives False, but through the final return instead of
        ' an early one.
        If CSng(psd_dst2 / ch_wdth2) * 10 < 1 Then
            If MsgBox("Extraordinary Ratio btw Channelwidth and Sample-Detector-Distance of PSD2" & _
                      vbNewLine & "Ratio of corresp. values: " & (CSng(HScB_Dist2.Value / 10) / CSng(HScB_ChWdth2.Value / 100)).ToString & vbNewLine & _
                      "Continue anyway?", _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                      "Outranging Values") = vbNo Then
                value_chk = False
            End If
        End If

        Return value_chk

    End Function

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Calculate_Factors()
        'This sub calculates the factors M and Q to convert digital
        'channels to lengths

        Select Case mark_mode
            ' Channel mode leaves x_fact untouched, so it keeps the factors of the last calibrated
            ' mode.
            Case 0 'channel mode

            ' Geometric modes: slots 0 and 2 are built from PSD1's width and distance, slots 1 and
            ' 3 from PSD2's, and slots 4 and 5 keep the raw distances in tenths of a mm.
            Case 1, 2, 3, 4, 7
                x_fact(0) = X_Factors(0, ch_wdth1, psd_dst1)
                x_fact(1) = X_Factors(1, ch_wdth2, psd_dst2)
                x_fact(2) = X_Factors(2, ch_wdth1, psd_dst1)
                x_fact(3) = X_Factors(3, ch_wdth2, psd_dst2)
                x_fact(4) = psd_dst1
                x_fact(5) = psd_dst2
            Case 5
                ' keV per channel. E_Peak 8048 with ref_pos 2000 gives 8048/2000/1000 = 0.004024.
                ' With ref_pos 0 the floating-point division gives infinity instead of raising an
                ' error.
                x_fact(0) = E_Peak / ref_pos / 1000
            Case 6
                ' nm per channel, from lambda in millionths of a nm; 154056 at channel 1000 gives
                ' 0.000154056.
                x_fact(0) = lambda / ref_pos / 1000000
        End Select

    End Sub

    ''' <summary>
    ''' Channel mode needs no calibration inputs, so the energy/wavelength box, the reference box
    ''' and the PSD1 controls are greyed out.
    ''' </summary>
    Private Sub RB_Channel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Channel.CheckedChanged

        mark_mode = 0
        Text_Egy_Wlen.Enabled = False
        Text_RefPos.Enabled = False

        lbl_PSD1_Offset.Enabled = False
        HScB_Offset1.Enabled = False
        lbl_PSD1_ChWdth.Enabled = False
        HScB_ChWdth1.Enabled = False
        lbl_PSD1_Dist.Enabled = False
        HScB_Dist1.Enabled = False

        lbl_PSD2_Offset.Enabled = False
        lbl_PSD2_ChWdth.Enabled = False
        lbl_PSD2_Dist.Enabled = False

    End Sub

    ''' <summary>
    ''' Modes 1, 2, 3, 4 and 7 share this layout. The wavelength entry is enabled, and the reference
    ''' channel is disabled because Calculate_Factors uses detector geometry rather than ref_pos for
    ''' these modes. The text is refilled from lambda in nm.
    ''' </summary>
    Private Sub RB_Vector1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Vector1.CheckedChanged

        mark_mode = 1
        lbl_Egy_Wlen.Text = "Wavelength"
        lbl_unit_Egy.Text = "nm"
        Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")
        Text_Egy_Wlen.Enabled = True
        Text_RefPos.Enabled = False

        lbl_PSD1_Offset.Enabled = True
        HScB_Offset1.Enabled = True
        lbl_PSD1_ChWdth.Enabled = True
        HScB_ChWdth1.Enabled = True
        lbl_PSD1_Dist.Enabled = True
        HScB_Dist1.Enabled = True

        lbl_PSD2_Offset.Enabled = True
        lbl_PSD2_ChWdth.Enabled = True
        lbl_PSD2_Dist.Enabled = True

        ToolTip1.SetToolTip(lbl_Egy_Wlen, "Wavelength of Main-Energy-Peak (K-alpha)")
        ToolTip1.SetToolTip(lbl_unit_Egy, "Units: Nanometer")
        ToolTip1.SetToolTip(Text_Egy_Wlen, "Enter values in Nanometer!")

    End Sub

    ''' <summary>
    ''' Same layout as mode 1; only mark_mode 2 differs.
    ''' </summary>
    Private Sub RB_Vector2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Vector2.CheckedChanged

        mark_mode = 2
        lbl_Egy_Wlen.Text = "Wavelength"
        lbl_unit_Egy.Text = "nm"
        Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")
        Text_Egy_Wlen.Enabled = True
        Text_RefPos.Enabled = False

        lbl_PSD1_Offset.Enabled = True
        HScB_Offset1.Enabled = True
        lbl_PSD1_ChWdth.Enabled = True
        HScB_ChWdth1.Enabled = True
        lbl_PSD1_Dist.Enabled = True
        HScB_Dist1.Enabled = True

        lbl_PSD2_Offset.Enabled = True
        lbl_PSD2_ChWdth.Enabled = True
        lbl_PSD2_Dist.Enabled = True

        ToolTip1.SetToolTip(lbl_Egy_Wlen, "Wavelength of Main-Energy-Peak (K-alpha)")
        ToolTip1.SetToolTip(lbl_unit_Egy, "Units: Nanometer")
        ToolTip1.SetToolTip(Text_Egy_Wlen, "Enter values in Nanometer!")

    End Sub

    ''' <summary>
    ''' Same layout as mode 1, with mark_mode 3.
    ''' </summary>
    Private Sub RB_Size_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Size.CheckedChanged

        mark_mode = 3
        lbl_Egy_Wlen.Text = "Wavelength"
        lbl_unit_Egy.Text = "nm"
        Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")
        Text_Egy_Wlen.Enabled = True
        Text_RefPos.Enabled = False

        lbl_PSD1_Offset.Enabled = True
        HScB_Offset1.Enabled = True
        lbl_PSD1_ChWdth.Enabled = True
        HScB_ChWdth1.Enabled = True
        lbl_PSD1_Dist.Enabled = True
        HScB_Dist1.Enabled = True

        lbl_PSD2_Offset.Enabled = True
        lbl_PSD2_ChWdth.Enabled = True
        lbl_PSD2_Dist.Enabled = True

        ToolTip1.SetToolTip(lbl_Egy_Wlen, "Wavelength of Main-Energy-Peak (K-alpha)")
        ToolTip1.SetToolTip(lbl_unit_Egy, "Units: Nanometer")
        ToolTip1.SetToolTip(Text_Egy_Wlen, "Enter values in Nanometer!")

    End Sub

    ''' <summary>
    ''' Same layout as mode 1, with mark_mode 4.
    ''' </summary>
    Private Sub RB_Angle1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Angle1.CheckedChanged

        mark_mode = 4
        lbl_Egy_Wlen.Text = "Wavelength"
        lbl_unit_Egy.Text = "nm"
        Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")
        Text_Egy_Wlen.Enabled = True
        Text_RefPos.Enabled = False

        lbl_PSD1_Offset.Enabled = True
        HScB_Offset1.Enabled = True
        lbl_PSD1_ChWdth.Enabled = True
        HScB_ChWdth1.Enabled = True
        lbl_PSD1_Dist.Enabled = True
        HScB_Dist1.Enabled = True

        lbl_PSD2_Offset.Enabled = True
        lbl_PSD2_ChWdth.Enabled = True
        lbl_PSD2_Dist.Enabled = True

        ToolTip1.SetToolTip(lbl_Egy_Wlen, "Wavelength of Main-Energy-Peak (K-alpha)")
        ToolTip1.SetToolTip(lbl_unit_Egy, "Units: Nanometer")
        ToolTip1.SetToolTip(Text_Egy_Wlen, "Enter values in Nanometer!")

    End Sub

    ''' <summary>
    ''' Energy mode divides E_Peak by ref_pos, so both the keV box and the reference channel become
    ''' editable and the detector geometry is greyed out. The text is refilled from E_Peak in keV.
    ''' </summary>
    Private Sub RB_Energy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Energy.CheckedChanged

        mark_mode = 5
        lbl_Egy_Wlen.Text = "Energy-Peak"
        lbl_unit_Egy.Text = "keV"
        Text_Egy_Wlen.Text = Format(E_Peak / 1000, "##0.000")
        Text_Egy_Wlen.Enabled = True
        Text_RefPos.Enabled = True

        lbl_PSD1_Offset.Enabled = False
        HScB_Offset1.Enabled = False
        lbl_PSD1_ChWdth.Enabled = False
        HScB_ChWdth1.Enabled = False
        lbl_PSD1_Dist.Enabled = False
        HScB_Dist1.Enabled = True

        lbl_PSD2_Offset.Enabled = False
        lbl_PSD2_ChWdth.Enabled = False
        lbl_PSD2_Dist.Enabled = False

        ToolTip1.SetToolTip(lbl_Egy_Wlen, "Energy of Main-Energy-Peak (K-alpha)")
        ToolTip1.SetToolTip(lbl_unit_Egy, "Units: keV")
        ToolTip1.SetToolTip(Text_Egy_Wlen, "Enter values in keV!")
        ToolTip1.SetToolTip(Text_RefPos, "Enter position of Main-Energy-Photopeak in detector-channels")

    End Sub

    ''' <summary>
    ''' Mode 7, handled by Calculate_Factors like modes 1 to 4 and sharing their layout.
    ''' </summary>
    Private Sub RB_Angle2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Angle2.CheckedChanged

        mark_mode = 7
        lbl_Egy_Wlen.Text = "Wavelength"
        lbl_unit_Egy.Text = "nm"
        Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")
        Text_Egy_Wlen.Enabled = True
        Text_RefPos.Enabled = False

        lbl_PSD1_Offset.Enabled = True
        HScB_Offset1.Enabled = True
        lbl_PSD1_ChWdth.Enabled = True
        HScB_ChWdth1.Enabled = True
        lbl_PSD1_Dist.Enabled = True
        HScB_Dist1.Enabled = True

        lbl_PSD2_Offset.Enabled = True
        lbl_PSD2_ChWdth.Enabled = True
        lbl_PSD2_Dist.Enabled = True

        ToolTip1.SetToolTip(lbl_Egy_Wlen, "Wavelength of Main-Energy-Peak (K-alpha)")
        ToolTip1.SetToolTip(lbl_unit_Egy, "Units: Nanometer")
        ToolTip1.SetToolTip(Text_Egy_Wlen, "Enter values in Nanometer!")

    End Sub

    ''' <summary>
    ''' Wavelength mode divides lambda by ref_pos, so the reference channel is enabled and the
    ''' detector geometry controls are disabled.
    ''' </summary>
    Private Sub RB_Wavelen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Wavelen.CheckedChanged

        mark_mode = 6
        lbl_Egy_Wlen.Text = "Wavelength"
        lbl_unit_Egy.Text = "nm"
        Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")
        Text_Egy_Wlen.Enabled = True
        Text_RefPos.Enabled = True

        lbl_PSD1_Offset.Enabled = False
        HScB_Offset1.Enabled = False
        lbl_PSD1_ChWdth.Enabled = False
        HScB_ChWdth1.Enabled = False
        lbl_PSD1_Dist.Enabled = False
        HScB_Dist1.Enabled = False

        lbl_PSD2_Offset.Enabled = False
        lbl_PSD2_ChWdth.Enabled = False
        lbl_PSD2_Dist.Enabled = False

        ToolTip1.SetToolTip(lbl_Egy_Wlen, "Wavelength of Main-Energy-Peak (K-alpha)")
        ToolTip1.SetToolTip(lbl_unit_Egy, "Units: Nanometer")
        ToolTip1.SetToolTip(Text_Egy_Wlen, "Enter values in Nanometer!")

    End Sub

    ' Scroll Events for Offset, and channelwidth/distance of PSD

    Private Sub HScB_Offset1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_Offset1.Scroll

        ' Only the label follows the drag; the scroll value reaches det1_offset when input_check
        ' runs.
        lbl_PSD1_Offset.Text = Format(HScB_Offset1.Value / 1000, "#0.000") & " deg"

    End Sub

    Private Sub HScB_ChWdth1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_ChWdth1.Scroll

        lbl_PSD1_ChWdth.Text = Format(HScB_ChWdth1.Value / 100, "#0.00") & " µm"

    End Sub

    Private Sub HScB_Dist1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_Dist1.Scroll

        lbl_PSD1_Dist.Text = Format(HScB_Dist1.Value / 10, "##0.0") & " mm"

    End Sub

    Private Sub HScB_Offset2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_Offset2.Scroll

        lbl_PSD2_Offset.Text = Format(HScB_Offset2.Value / 1000, "#0.000") & " deg"

    End Sub

    Private Sub HScB_ChWdth2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_ChWdth2.Scroll

        lbl_PSD2_ChWdth.Text = Format(HScB_ChWdth2.Value / 100, "#0.00") & " µm"

    End Sub

    Private Sub HScB_Dist2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_Dist2.Scroll

        lbl_PSD2_Dist.Text = Format(HScB_Dist2.Value / 10, "##0.0") & " mm"

    End Sub

    Private Sub Text_RefPos_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_RefPos.DoubleClick

        Text_RefPos.SelectAll()

    End Sub

    ''' <summary>
    ''' Each assignment to Text re-enters this handler, so corrections cascade. Typing 40970 is cut
    ''' to 4097, and the re-entered call finds 4097 &gt; 4096 and drops the last digit, leaving 409.
    ''' A lone letter is removed, and the empty text that results is then restored from ref_pos.
    ''' </summary>
    Private Sub Text_RefPos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_RefPos.TextChanged

        If Len(Text_RefPos.Text) > 4 Then 'input guard for text length
            Beep()
            Text_RefPos.Text = Mid(Text_RefPos.Text, 1, 4)
            Text_RefPos.SelectAll()
        End If
        If Len(Text_RefPos.Text) < 1 Then 'input guard for text length
            Beep()
            Text_RefPos.Text = Format(ref_pos, "###0")
            Text_RefPos.SelectionStart = Text_RefPos.TextLength
        End If

        ' CInt runs only after IsNumeric has succeeded, so letters never reach the conversion.
        If IsNumeric(Text_RefPos.Text) Then
            If CInt(Text_RefPos.Text) > 4096 Then
                Beep()
                Text_RefPos.Text = Mid(Text_RefPos.Text, 1, Text_RefPos.TextLength - 1)
                Text_RefPos.SelectionStart = Text_RefPos.TextLength
            End If
        Else
            Beep()
            Text_RefPos.Text = Mid(Text_RefPos.Text, 1, Text_RefPos.TextLength - 1)
            Text_RefPos.SelectionStart = Text_RefPos.TextLength
        End If

    End Sub

    Private Sub Text_Egy_Wlen_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Egy_Wlen.DoubleClick

        Text_Egy_Wlen.SelectAll()

    End Sub

    ''' <summary>
    ''' Limits depend on the mode. Energy entries may have at most 6 characters and a value that
    ''' rounds to no more than 90 keV. Wavelength entries may have at most 9 characters and a value
    ''' no greater than 5000000. As in Text_RefPos_TextChanged, every assignment to Text re-enters
    ''' this handler.
    ''' </summary>
    Private Sub Text_Egy_Wlen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Egy_Wlen.TextChanged

        If RB_Energy.Checked Then
            If Len(Text_Egy_Wlen.Text) > 6 Then 'input guard for text length
                Beep()
                Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, 6)
                Text_Egy_Wlen.SelectAll()
            End If
            If Len(Text_Egy_Wlen.Text) < 1 Then 'input guard for text length
                Beep()
                Text_Egy_Wlen.Text = Format(E_Peak / 1000, "0.000")
                Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
            End If
            If IsNumeric(Text_Egy_Wlen.Text) Then 'input guard for range of valid keV-values
                ' CInt rounds before the scaling, so 90.4 passes (90000) while 90.6 is cut back
                ' (91000).
                If CInt(Text_Egy_Wlen.Text) * 1000 > 90000 Then
                    Beep()
                    Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, Text_Egy_Wlen.TextLength - 1)
                    Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
                End If
            Else 'input guard for range of numerical keV-values
                Beep()
                Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, Text_Egy_Wlen.TextLength - 1)
                Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
            End If
        Else
            If Len(Text_Egy_Wlen.Text) > 9 Then 'input guard for text length
                Beep()
                Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, 9)
                Text_Egy_Wlen.SelectAll()
            End If
            If Len(Text_Egy_Wlen.Text) < 1 Then 'input guard for text length
                Beep()
                Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")
                Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
            End If
            If IsNumeric(Text_Egy_Wlen.Text) Then 'input guard for range of valid keV-values
                If CSng(Text_Egy_Wlen.Text) > 5000000 Then
                    Beep()
                    Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, Text_Egy_Wlen.TextLength - 1)
                    Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
                End If
            Else 'input guard for range of numerical keV-values
                Beep()
                Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, Text_Egy_Wlen.TextLength - 1)
                Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
            End If
        End If

    End Sub

    ''' <summary>
    ''' Commits the box to E_Peak (keV times 1000) or lambda (nm times 1000000) as soon as focus
    ''' leaves it, so the mode handlers show the edited value when the mode is switched.
    ''' </summary>
    Private Sub Text_Egy_Wlen_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Egy_Wlen.Validated

        If RB_Energy.Checked Then
            E_Peak = CInt(CSng(Text_Egy_Wlen.Text) * 1000)
        Else
            lambda = CSng(Text_Egy_Wlen.Text) * 1000000
        End If

    End Sub

    ''' <summary>
    ''' Paint runs on every repaint of the PSD1 page, so drawing this page again re-enables the
    ''' alignment choices that the PSD2 page turns off.
    ''' </summary>
    Private Sub TB_Ctrl_PSD1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TB_Ctrl_PSD1.Paint

        RB_PSD_NormaltoBeam.Enabled = True
        RB_PSD_Curved.Enabled = True

        ToolTip1.SetToolTip(TB_Ctrl_PSD1, "Adjust geometrical parameters for PSD1")
        ToolTip1.SetToolTip(Label5, "Adjust angular offset btw primary beam and perpendicular plane of PSD1 (camera manual)")
        ToolTip1.SetToolTip(Label6, "Adjust the channelwidth of PSD1 for 1024 bins (test report)")
        ToolTip1.SetToolTip(Label7, "Adjust distance btw sample and registartion plane of PSD1 (camera manual)")
        ToolTip1.SetToolTip(lbl_PSD1_Offset, "Possible value-range from 0 to 9degees")
        ToolTip1.SetToolTip(lbl_PSD1_ChWdth, "Possible value-range from 10µm to 900µm")
        ToolTip1.SetToolTip(lbl_PSD1_Dist, "Possible value-range from 10cm to 1m")

    End Sub

    Private Sub TB_Ctrl_PSD2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TB_Ctrl_PSD2.Paint

        ' While the PSD2 page is drawn only scatter-range alignment is allowed, so any other
        ' choice is switched to it, and that handler sets PSD_AlignMode to 2.
        If RB_PSD_NormaltoBeam.Checked Or RB_PSD_Curved.Checked Then
            RB_PSD_NormaltoScatterRange.Checked = True
        End If

        RB_PSD_NormaltoBeam.Enabled = False
        RB_PSD_Curved.Enabled = False

        ToolTip1.SetToolTip(TB_Ctrl_PSD2, "Adjust geometrical parameters for PSD2")
        ToolTip1.SetToolTip(Label11, "Adjust angular offset btw primary beam and perpendicular plane of PSD2 (camera manual)")
        ToolTip1.SetToolTip(Label12, "Adjust the channelwidth of PSD2 for 1024 bins (test report)")
        ToolTip1.SetToolTip(Label13, "Adjust distance btw sample and registartion plane of PSD2 (camera manual)")
        ToolTip1.SetToolTip(lbl_PSD2_Offset, "Possible value-range from 10 to 60degees")
        ToolTip1.SetToolTip(lbl_PSD2_ChWdth, "Possible value-range from 10µm to 900µm")
        ToolTip1.SetToolTip(lbl_PSD2_Dist, "Possible value-range from 10cm to 1m")

    End Sub

    ''' <summary>
    ''' input_check must run first, because Calculate_Factors and the INI writes use the values it
    ''' commits. If it returns False, the dialog stays open and nothing is saved.
    ''' </summary>
    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click

        Dim ini_file As String = ini_path & "Solrerex.ini"
        Dim ret As Boolean

        ret = input_check()

        ' write parameters to INI-file
        If ret Then
            Calculate_Factors()
            ' Values are stored as the same scaled integers that Load reads back, for example
            ' BeamPos1 in thousandths of a degree.
            WritePrivateProfileString(INI_SECT, "PSD_AlignMode", PSD_AlignMode.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "BeamPos1", det1_offset.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "Channelwidth1", ch_wdth1.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "SampDetDist1", psd_dst1.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "BeamPos2", det2_offset.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "Channelwidth2", ch_wdth2.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "SampDetDist2", psd_dst2.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "Lambda", lambda.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "EgyPeak", E_Peak.ToString, ini_file)
            WritePrivateProfileString(INI_SECT, "Reference", ref_pos.ToString, ini_file)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Closes without writing the INI; shared values already changed by the mode handlers, the
    ''' alignment handlers or Text_Egy_Wlen_Validated stay as they are.
    ''' </summary>
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Dispose()

    End Sub

    Private Sub Button_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply.Click

        ' And, unlike AndAlso, evaluates both sides, so input_check runs, commits values and may
        ' prompt even when marker display is off. Nothing is written to the INI here.
        If input_check() And MdiMain.TSM_Disp_Markers.Checked Then
            Calculate_Factors()
            Marker_Show(CByte(MdiMain.ActiveMdiChild.Tag))
        End If

    End Sub

    ''' <summary>
    ''' Normal-to-beam and curved alignment disable the PSD2 page; only scatter-range alignment
    ''' enables it.
    ''' </summary>
    Private Sub RB_PSD_NormaltoBeam_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_PSD_NormaltoBeam.CheckedChanged

        PSD_AlignMode = 1
        TB_Ctrl_PSD2.Enabled = False

    End Sub

    Private Sub RB_PSD_NormaltoScatterRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_PSD_NormaltoScatterRange.CheckedChanged

        PSD_AlignMode = 2
        TB_Ctrl_PSD2.Enabled = True

    End Sub

    Private Sub RB_PSD_Curved_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_PSD_Curved.CheckedChanged

        PSD_AlignMode = 3
        TB_Ctrl_PSD2.Enabled = False

    End Sub

End Class
