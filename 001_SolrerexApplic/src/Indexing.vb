' Runs a dialog that indexes Bragg peaks of a one-dimensional lattice against the active marker of
' the current MDI plot window. On load it reads the detector geometry and wavelength from the
' ABSCISSA section of Solrerex.ini into shared variables, sliders and labels. It also fills the
' lattice list and the Indices matrix from lattice.txt. The sliders and the wavelength box update
' those values as the user edits them. OK erases any earlier index lines, passes the chosen
' lattice row, order and geometry to Lattice.Index_Calc, draws the lines at idx_positions, shows
' the d-spacing and writes the settings back to the ini file; Cancel erases the lines.
Imports System.ComponentModel
Imports System.IO
Imports usb_lib_dotnet
Imports usb_lib_dotnet.hidapi


Public Class Indexing
    Dim ch_wdth1 As Integer
    Dim psd_dst1 As Integer
    Const INI_SECT As String = "ABSCISSA"
    Dim marker_at As String
    Dim range As Integer
    ''' <summary>
    ''' Read when the form is constructed, so the dialog stays bound to the child window that was
    ''' active at that moment; it indexes child_property and graphs throughout.
    ''' </summary>
    Dim windx As Byte = MdiMain.ActiveMdiChild.Tag          'Identifier of current active MDI child window
    Dim Indices(8, 255) As Integer
    ''' <summary>
    ''' Converting 1.5 to text under the current culture puts the decimal separator at position 2,
    ''' so this holds the separator the wavelength box must contain.
    ''' </summary>
    Dim comma As String = Mid(1.5, 2, 1)            'Set to either comma or point


    Private Sub Indexing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim key_string As String

        ' When the zoom index is below 17 the channel range comes from the child_property entry at
        ' that index, otherwise from the active window's own entry.
        Dim zoom_idx As Byte = child_property(windx).Zoom_Idx
        If zoom_idx < 17 Then range = child_property(zoom_idx).max_chan _
        Else range = child_property(windx).max_chan

        ComBox_Order.SelectedIndex = 0                                                      '1st order prim. beam pos.

        ' Values are kept as scaled integers: offset in thousandths of a degree, channel width in
        ' hundredths of a µm, distance in tenths of a mm and wavelength in millionths of a nm, as
        ' the label formatting below shows.
        PSD_AlignMode = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "PSD_AlignMode", 3, 1)
        ' The offset and wavelength are shared and only loaded from the ini file while still zero,
        ' so values set earlier in the session survive reopening the dialog.
        If det1_offset = 0 Then det1_offset = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "BeamPos1", 9000, 0)
        ch_wdth1 = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Channelwidth1", 90000, 1000)
        psd_dst1 = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "SampDetDist1", 10000, 1000)
        If lambda = 0 Then lambda = Get_ini_para(ini_path & "Solrerex.ini", 1, INI_SECT, "Lambda", 100000000, 1000)

        Select Case PSD_AlignMode                       'Alignment mode: 1 (PSD _|_ primary beam), 2 (PSD _|_ range) or 3 (curved PSD)
            Case 1
                RB_PSD_NormaltoBeam.Checked = True
            Case 2
                RB_PSD_NormaltoScatterRange.Checked = True
            Case 3
                RB_PSD_Curved.Checked = True
        End Select
        lbl_PSD1_Offset.Text = Format(det1_offset / 1000, "#0.000") & " deg"                ' note: 2Theta measure
        HScB_Offset1.Value = det1_offset

        lbl_PSD1_ChWdth.Text = Format(ch_wdth1 / 100, "##0.00") & " µm"
        HScB_ChWdth1.Value = ch_wdth1

        lbl_PSD1_Dist.Text = Format(psd_dst1 / 10, "###0.0") & " mm"
        HScB_Dist1.Value = psd_dst1

        ' E.g. a stored lambda of 154000 shows as 0.154000 nm.
        Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")                               ' wavelength in nm


        ' The active marker's channel is rounded to a whole number for the label text.
        marker_at = Format(child_property(windx).marker(mark_idx), "#")
        lbl_ref_marker.Text = "Active marker at channel-no." & marker_at & " references to:"
        ' Tooltips are only attached when lattice.txt was read; selecting item 0 picks the first
        ' lattice in the file.
        If Get_Lattice() = True Then
            ComBox_Lattice.SelectedIndex = 0
            key_string = "The text file 'Lattice.txt' contains the squared repeat distance of a one-dimensional lattice for different structures." & vbCrLf & _
            "Modifications to this file can be done in any text editor of your choice."
            ToolTip1.SetToolTip(ComBox_Lattice, key_string)
            key_string = "Assign the order (1 to 8) for the Bragg-Peak at active marker position"
            ToolTip1.SetToolTip(ComBox_Order, key_string)
            key_string = "The result shown relies on the figures in the text file 'Lattice.txt'" & vbCrLf & _
           "Any modification to this file may produce erroneous results!"
            ToolTip1.SetToolTip(GroupBox3, key_string)
            key_string = "Instrumental parameters for calculating the corresponding Bragg-values"
            ToolTip1.SetToolTip(GroupBox1, key_string)
            key_string = "K-alpha wavelength of used X-ray targets below:" & vbCrLf & _
            "   chromium Cr=2,29Å" & vbCrLf & _
            "   iron Fe=1,94Å" & vbCrLf & _
            "   cobalt Co=1,79Å" & vbCrLf & _
            "   copper Cu=1,54Å" & vbCrLf & _
            "   molybdenum Mo=0,71Å" & vbCrLf & _
            "   silver Ag=0,56Å" & vbCrLf
            ToolTip1.SetToolTip(Text_Egy_Wlen, key_string)
            ToolTip1.SetToolTip(lbl_Egy_Wlen, key_string)
        End If

    End Sub

    ''' <summary>
    ''' Draws (Switch True) or erases (False) vertical lines at the eight idx_positions straight
    ''' onto the plot; erasing redraws them in the background colour, so it must run with the same
    ''' positions and channel range that were used for drawing.
    ''' </summary>
    Private Sub Plot_IdxLines(ByVal Switch As Boolean)
        Dim Xpos As Integer
        Dim First_Chan As Integer = child_property(windx).min_chan
        Dim Last_chan As Integer = child_property(windx).max_chan
        Dim Grph_idx As Integer = Last_chan - First_Chan + 1
        Dim Org_height As Integer = graphs(windx).Panel_Info.Height
        ' Lines span the plot plus the height of the info panel.
        Dim Scale_Height As Integer = graphs(windx).PB_Plot.Height + Org_height
        ' Pixels per channel; e.g. channels 0 to 1023 on a 512 pixel wide plot give 0.5, so
        ' channel 300 is drawn at x = 150.
        Dim X_scale As Single = graphs(windx).PB_Plot.Width / Grph_idx
        ' XOR with 255 inverts each colour channel, giving a line colour that contrasts with the
        ' background.
        Dim Base_Color = Color.FromArgb(255 Xor back(0), 255 Xor back(1), 255 Xor back(2))  'comlementary backcolor
        Dim Back_Color = Color.FromArgb(back(0), back(1), back(2))
        ' Drawing on a CreateGraphics surface is not retained, so a repaint of the plot removes
        ' these lines.
        Dim draw_area As Graphics = graphs(windx).PB_Plot.CreateGraphics
        Dim data_pen As Pen
        If Switch = True Then
            data_pen = New Pen(Base_Color)
        Else

            data_pen = New Pen(Back_Color)
        End If

        For P_Idx = 1 To 8                                                                              ' draw 8 index Lines  
            ' Only positions strictly inside the displayed channel range are drawn; a zero entry
            ' is skipped whenever the range starts at 0 or above.
            If idx_positions(P_Idx) < Last_chan And idx_positions(P_Idx) > First_Chan Then
                Xpos = (idx_positions(P_Idx) - First_Chan) * X_scale
                draw_area.DrawLine(data_pen, Xpos, 0, Xpos, Scale_Height)
            End If

        Next
        data_pen.Dispose()
        draw_area.Dispose()
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Returns True after loading lattice.txt; a missing file disposes the dialog and an exception
    ''' shows its message, both returning False.
    ''' </summary>
    Private Function Get_Lattice() As Boolean
        'function is used to fill the Lattice Matrix from the file lattice.txt
        ' The data is provided by the user in comma delimited columns of up to 8 integer values
        'The first column holds the lattice name, i .e. (name, 20, 32, 36, 50)
        Dim LatticePath As String = Application.StartupPath & "\lattice.txt"        ' fixed file name

        Try
            If File.Exists(LatticePath) Then                                        ' Then fill the matrix
                Dim Line As String
                Dim Splitted() As String
                Dim lines As Integer
                Using reader As StreamReader = New StreamReader(LatticePath)          ' open existing data file   
                Line = reader.ReadLine()                                            ' read the first line

                While Line IsNot Nothing
                    lines += 1                                                      ' do while file no EOF
                    ' The counter reaches 255 before that line is stored, so at most 254 lattices
                    ' are loaded.
                    If lines = 255 Then Exit While                                  'maximum 254 lattices can be proceed
                    Line = Line.Trim
                    Splitted = Line.Split(","c)
                    ' Combo items follow file order, so item k pairs with the second Indices index
                    ' k+1, as Button_Ok relies on.
                    ComBox_Lattice.Items.Add(Splitted(0))                           ' fill combo box with lattice name

                    For n = 1 To Splitted.Length - 1                                     ' than proceed with the index numbers
                        ' Fields beyond the eighth are ignored, and empty fields leave the matrix
                        ' cell at 0.
                        If n > 8 Then Exit For
                        If Splitted(n).Length > 0 Then
                            ' The text is converted to Integer implicitly; a non-numeric field
                            ' raises an exception that ends loading through the Catch block.
                            Indices(n, lines) = Splitted(n).Trim.ToString           'fill Matrix columnwise
                        End If
                    Next

                    Line = reader.ReadLine()                                        'next line
                End While
                reader.Close()                                                      ' close the file
                End Using
                ' Trims the second dimension to the number of lines counted, e.g. a three-line
                ' file leaves Indices(8, 3).
                ReDim Preserve Indices(8, lines)
                Return True
            Else
                MsgBox("The file 'lattice.txt' does not exist in the working directory:" & vbCrLf &
                                         Application.StartupPath, MsgBoxStyle.Exclamation, "File Read Error")
                ' Without the file the form is disposed and the function falls through to return
                ' False.
                Me.Dispose()
            End If
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Indexing Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each slider writes its raw integer into the value that Button_Ok hands to Index_Calc and
    ''' saves; the label shows it scaled.
    ''' </summary>
    Private Sub HScB_Offset1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_Offset1.Scroll
        lbl_PSD1_Offset.Text = Format(HScB_Offset1.Value / 1000, "#0.000") & " deg"
        det1_offset = HScB_Offset1.Value
    End Sub


    Private Sub HScB_ChWdth1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_ChWdth1.Scroll
        lbl_PSD1_ChWdth.Text = Format(HScB_ChWdth1.Value / 100, "#0.00") & " µm"
        ch_wdth1 = HScB_ChWdth1.Value
    End Sub

    Private Sub HScB_Dist1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScB_Dist1.Scroll
        lbl_PSD1_Dist.Text = Format(HScB_Dist1.Value / 10, "##0.0") & " mm"
        psd_dst1 = HScB_Dist1.Value
    End Sub

    Private Sub Text_Egy_Wlen_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Egy_Wlen.DoubleClick

        Text_Egy_Wlen.SelectAll()

    End Sub

    ''' <summary>
    ''' Edits are checked as typed; each assignment to Text re-raises this event, so the checks run
    ''' again on the corrected text.
    ''' </summary>
    Private Sub Text_Egy_Wlen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Egy_Wlen.TextChanged

        ' Text without the culture's decimal separator is replaced by the last validated
        ' wavelength, so deleting the separator reverts the box.
        If InStr(Text_Egy_Wlen.Text, comma) > 0 Then                             ' format type deviation
            ' Limits entry to 9 characters, e.g. 0.15400001 is cut to 0.1540000.
            If Len(Text_Egy_Wlen.Text) > 9 Then
                Beep()
                Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, 9)
                Text_Egy_Wlen.SelectAll()
            End If                                                                      ' value deviation
            If Len(Text_Egy_Wlen.Text) < 1 Then
                Beep()
                Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")              'use previously stored value                  
                Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
            End If
            If IsNumeric(Text_Egy_Wlen.Text) = True Then
                ' Values above 5 nm lose their last typed character; e.g. with a point separator
                ' 5.5 becomes 5. which passes as 5 nm.
                If CSng(Text_Egy_Wlen.Text) * 1000000 > 5000000 Then
                    Beep()
                    Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, Text_Egy_Wlen.TextLength - 1)
                    Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
                    Exit Sub
                End If
            Else                                                                  'inserted non-number or (word|sentence)
                ' A non-numeric entry also loses its last character and leaves the handler.
                Beep()
                Text_Egy_Wlen.Text = Mid(Text_Egy_Wlen.Text, 1, Text_Egy_Wlen.TextLength - 1)
                Text_Egy_Wlen.SelectionStart = Text_Egy_Wlen.TextLength
                Exit Sub
            End If
        Else
            Text_Egy_Wlen.Text = Format(lambda / 1000000, "#0.000000")              'use previously stored value
        End If

    End Sub


    ''' <summary>
    ''' Converts the box to millionths of a nm when focus leaves, e.g. 0.154 becomes 154000; only
    ''' here is lambda taken from the box.
    ''' </summary>
    Private Sub Text_Egy_Wlen_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text_Egy_Wlen.Validating

        lambda = CUInt(CSng(Text_Egy_Wlen.Text) * 1000000)
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click

        Dim s, Temp1, Temp2 As String
        Dim order, Idx As Byte
        Dim R_Dist, d, Const_D As Double
        Dim marker = child_property(windx).marker(mark_idx)
        Dim Const_Triag As Double = 1.154700538379251529
        Dim ini_file As String = ini_path & "Solrerex.ini"

        ' Combo indices are zero-based; adding 1 gives order 1 to 8 and the second Indices index
        ' of the selected lattice.
        order = ComBox_Order.SelectedIndex + 1
        Idx = ComBox_Lattice.SelectedIndex + 1

        ' Lines from a previous calculation are erased with the old positions before Index_Calc
        ' runs, since any later erase would use the new ones.
        If idx_positions(1) <> 0 Then Plot_IdxLines(False)

        ' Const_D and R_Dist are read as results after this call, and Plot_IdxLines draws from
        ' idx_positions.
        Call Lattice.Index_Calc(Indices, Idx, order, marker, ch_wdth1, lambda, psd_dst1, range, Const_D, R_Dist)
        Call Plot_IdxLines(True)

        ' Lattice names containing hex get the d-spacing scaled by 2/sqrt(3); e.g. 4.000 nm shows
        ' as 4.619 nm and 46.188 Å in the tooltip.
        If InStr(ComBox_Lattice.Text, "hex") > 0 Then
            lbl_DSpacing.Text = Format(Const_D * Const_Triag, "#0.000") & "nm"              ' const. 2/sqrt(3)
        Else
            lbl_DSpacing.Text = Format(Const_D, "#0.000") & "nm"                            ' calculated
        End If
        ToolTip1.SetToolTip(lbl_PSD1_Offset, "Resulting Position of Primary-Beam: #" & R_Dist.ToString)
        ToolTip1.SetToolTip(lbl_DSpacing, Format(Const_D * 10 * If(InStr(ComBox_Lattice.Text, "hex") > 0, Const_Triag, 1), "#0.000") & "Å")

        s = "Periodic calibrants commonly used in SAXS labs:" & vbCrLf
        s &= "   silver stearate (d = 48.68 Å unsmeared)" & vbCrLf
        s &= "   silver behenate (d = 58.376 Å unsmeared)" & vbCrLf
        s &= "   rat collagen (d = 668 Å - 670 Å unsmeared)" & vbCrLf
        s &= "Note: smeared figured will show higher d-spacings!"
        ToolTip1.SetToolTip(Label3, s)

        ' store new settings
        Temp1 = INI_SECT : Temp2 = "PSD_AlignMode" : s = PSD_AlignMode.ToString : WritePrivateProfileString(Temp1, Temp2, s, ini_file)
        ' Values are stored in the same integer units they were loaded in, so the next load reads
        ' them back unchanged.
        Temp1 = INI_SECT : Temp2 = "BeamPos1" : s = det1_offset.ToString : WritePrivateProfileString(Temp1, Temp2, s, ini_file)
        Temp1 = INI_SECT : Temp2 = "Channelwidth1" : s = ch_wdth1.ToString : WritePrivateProfileString(Temp1, Temp2, s, ini_file)
        Temp1 = INI_SECT : Temp2 = "SampDetDist1" : s = psd_dst1.ToString : WritePrivateProfileString(Temp1, Temp2, s, ini_file)
        Temp1 = INI_SECT : Temp2 = "Lambda" : s = lambda.ToString : WritePrivateProfileString(Temp1, Temp2, s, ini_file)

    End Sub


    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        ' Erases the lines using the current idx_positions, then setting DialogResult closes the
        ' form when it was shown as a dialog.
        Call Plot_IdxLines(False)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ' Option to allow for 1: PSD _|_ primary beam; 2: PSD _|_ Scatter-range or 3) curved PSD
    Private Sub RB_PSD_NormaltoBeam_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_PSD_NormaltoBeam.CheckedChanged
        ' Load checks one button from the ini value, which runs its handler; the mode chosen here
        ' is only saved by Button_Ok.
        PSD_AlignMode = 1
    End Sub

    Private Sub RB_PSD_NormaltoScatterRange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_PSD_NormaltoScatterRange.CheckedChanged
        PSD_AlignMode = 2
    End Sub

    Private Sub RB_PSD_Curved_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_PSD_Curved.CheckedChanged
        PSD_AlignMode = 3
    End Sub

End Class
