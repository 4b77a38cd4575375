Imports System.Math

'-----------------------------------------------------------------------------------------------
' Child - gestiona cada una de las graficas individuales
'-----------------------------------------------------------------------------------------------
''' <summary>
''' One window per spectrum. Tag is the index into child_property. mouse_action is shared by all
''' windows: 0 zoom or info, 10 discriminator bars, 20 markers, 30 fit region.
''' </summary>
Public Class Child

    'Variables globales
    Dim bHaveKey As Boolean = False                 'Indica que se está usando el teclado para ejecutar alguna función
    Dim bHaveMouse As Boolean = False               'Indica que se está usando el ratón para ejecutar alguna función
    Dim UserClosed As Boolean                       'Indica que se está cerrando la gráfica / ventana
    Dim pressedMouseButton As Integer               'Nos dice el botón del mouse que ha sido pulsado
    Dim First_X As Integer                          'Origen de la zona seleccionada para zoom, marcadores, etc
    Dim Last_X As Integer                           'Final de la zona seleccionada para zoom, marcadores, etc
    Dim Limit_X As Integer                          'Límite del discriminador más próximo al cursor
    Dim X_Bin1 As Integer                           'Canal izq. de la zona seleccionada (zoom / ajuste)
    Dim X_Bin2 As Integer                           'Canal der. de la zona seleccionada (zoom / ajuste)
    Dim windx As Byte                               'Indice de la ventana
    Dim bar_idx As Byte = 1                         'Indice de barra de discr. (calibracion 1:EL_SuperiorPSD1 2:EU_SuperiorPSD1 3:EL_SuperiorPSD2 4:EU_SuperiorPSD2)
    Dim ChildMaxed As Boolean                       'Indica que la gráfica está maximizada

    'Colocamos el marcador en la posición x_pos
    Private Sub Set_Marker(ByVal x_pos As Integer)
        ' Marker drawing goes through the GDI handle of this window's plot box.
        Dim hdc As Integer = GetDC(graphs(windx).PB_Plot.Handle)
        Dim col_data() As Integer = child_property(windx).clr_data
        Dim old_pos As Integer = child_property(windx).marker(mark_idx)
        Dim win_min As Integer = child_property(windx).min_chan
        Dim win_max As Integer = child_property(windx).max_chan
        ' Only positions from win_min to win_max inclusive are accepted. Anything outside is
        ' ignored: nothing is drawn and the stored marker keeps its old value.
        If (x_pos > win_min - 1 And x_pos < win_max + 1) Then
            WinRescale(hdc, windx, win_min, win_max)
            If (old_pos > win_min And old_pos < win_max) Then
                WinClearMarkers(hdc, mark_idx, old_pos, col_data(old_pos - win_min))
            End If
            ' col_data is indexed from the window start. Example: win_min 100 and x_pos 130 read
            ' col_data(30).
            WinDrawMarkers(hdc, mark_idx, x_pos, col_data(x_pos - win_min))
            RestoreDC(hdc, -1)
            ' The marker is stored only after it is drawn, so old_pos always refers to what is on
            ' screen.
            child_property(windx).marker(mark_idx) = x_pos
        End If
    End Sub

    Private Sub Transfer_Marker(ByVal new_win As Byte)
        ' Makes sure marker slots 1 to 4 exist in the target window and keeps any values already
        ' there; slot 0 is not used.
        ReDim Preserve child_property(new_win).marker(4)
        ' The old index is kept because mrk_windx is overwritten below and the old window still
        ' has to be replotted.
        Dim old_win As Byte = mrk_windx
        Dim mrk As Byte
        ' Order matters: markers are switched off and copied while mrk_windx still names the old
        ' window; mrk_windx changes only after the copy.
        Marker_Init(False, mrk_windx)
        For mrk = 1 To 4
            child_property(new_win).marker(mrk) = child_property(mrk_windx).marker(mrk)
        Next
        mrk_windx = new_win
        Marker_Select(mark_idx, new_win)

        Marker_Init(True, new_win)
        Marker_Show(new_win)

        Plot_Child_Only(old_win)
        ' Otherwise the new window is not redrawn here.
        If DAT_FLG Or Not DAQ_FLG Or Not child_property(Me.Tag).Dyn_Flg Then Plot_Child_Only(new_win)
    End Sub

    'Definimos la barra o el marcador más próximo
    Private Function Catch_bar(ByVal X As Integer) As Byte
        ' Returns 0 for any other mouse_action. In mode 10 it also returns 0 for windows other
        ' than 1 and 2.
        Catch_bar = 0
        Select Case mouse_action
            Case 10
                Select Case windx
                    Case 1
                        Dim delta1 As Integer = Abs(EgyDiscrLims(1) - X)
                        Dim delta2 As Integer = Abs(EgyDiscrLims(2) - X)
                        ' The test is strict, so equal distances pick the upper bar (2 or 4).
                        If (delta1 < delta2) Then
                            Catch_bar = 1
                        Else
                            Catch_bar = 2
                        End If
                    Case 2
                        Dim delta1 As Integer = Abs(EgyDiscrLims(3) - X)
                        Dim delta2 As Integer = Abs(EgyDiscrLims(4) - X)
                        If (delta1 < delta2) Then
                            Catch_bar = 3
                        Else
                            Catch_bar = 4
                        End If
                End Select
            Case 20
                'Number of marker for menu
                Dim marker_num As Byte
                Dim delta As Integer = child_property(windx).max_chan - child_property(windx).min_chan
                For marker_num = 1 To 4
                    Dim last_delta As Integer = Abs(child_property(windx).marker(marker_num) - X)
                    If (last_delta <= delta) Then
                        Catch_bar = marker_num
                    End If
                    delta = last_delta
                Next
        End Select
    End Function

    'Evento - la gráfica activa se modifica
    Private Sub Child_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '
        windx = Me.Tag
        ' When markers are shown, they follow the window that becomes active.
        If MdiMain.TSM_Disp_Markers.Checked = True Then
            Transfer_Marker(windx)
        End If

        'Gráfica activa
        If child_property(windx).Dyn_Flg Then
            ' For dynamic windows, save and print are enabled only while DAQ_FLG is False.
            MdiMain.TSB_Save.Enabled = (DAQ_FLG = False)
            MdiMain.TSM_FileSaveAs.Enabled = (DAQ_FLG = False)
            MdiMain.TSB_Print.Enabled = (DAQ_FLG = False)
            MdiMain.TSM_FilePrint.Enabled = (DAQ_FLG = False)
        Else
            ' Among static windows only window 0 enables saving; otherwise the save state is left
            ' as it is.
            If windx = 0 Then
                MdiMain.TSB_Save.Enabled = True
                MdiMain.TSM_FileSaveAs.Enabled = True
            End If
            MdiMain.TSB_Print.Enabled = True
            MdiMain.TSM_FilePrint.Enabled = True
        End If
        '
        If child_property(windx).Log_Flg Then
            ' The menu text names the scale the item would switch to.
            MdiMain.TSM_Disp_LinLog.Text = "&Lin. Scale"
            MdiMain.TSB_LOG.Checked = True
            MdiMain.TSB_LIN.Checked = False
        Else
            MdiMain.TSM_Disp_LinLog.Text = "&Log. Scale"
            MdiMain.TSB_LOG.Checked = False
            MdiMain.TSB_LIN.Checked = True
        End If
        '
        If child_property(windx).manu_Y = 0 Then
            MdiMain.TSB_Auto.Checked = True
        Else
            MdiMain.TSB_Auto.Checked = False
        End If
    End Sub

    'Evento - la gráfica activa se dispone (es decir 'se cierra')
    Private Sub Child_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' windx is otherwise set only in Activated. Setting it here lets a window that was never
        ' activated still reset its own slot.
        windx = Me.Tag
        If child_property(windx).Dyn_Flg Then
            If mux_psd1_active > 0 Or mux_psd2_active > 0 Then
                MdiMain.TSM_ShowData.Enabled = True
            End If
        Else
            'Deshacemos las reservas hechas en Basic_Routines.CALC_FLG 
            child_property(windx).clr_data = Nothing
            If child_property(windx).calc_mode Then
                Calc_Counter = 0
                ReDim Calc_Table(32)
            End If
        End If
        ' data_typ 0 marks the slot as free. FormClosing counts windows by this field.
        child_property(windx).data_typ = 0
        ' 17 is the value the code uses for "no window" (Zoom_Idx, mrk_windx, fit_windx,
        ' hom_windx).
        child_property(windx).Zoom_Idx = 17
        child_property(windx).calc_mode = 0           'NO mode
        child_property(windx).Log_Flg = False         'NO log scale
        child_property(windx).manu_Y = 0              'auto scale

        'MARKER - Liberamos las condiciones que hay tomadas de y para la gráfico 'marker window'
        If mrk_windx = windx Then
            ' Markers are released so the tests against mrk_windx below 17 stop matching.
            mrk_windx = 17
            mouse_action = 0
            MdiMain.TSM_Disp_Markers.Checked = False
            MdiMain.TSB_Marker.Checked = False
        End If

        'FITTING - Liberamos las condiciones que hay tomadas de y para la gráfico 'fitting window'
        If fit_windx = windx Then
            fit_windx = 17
            mouse_action = 0
        End If

        'FLATNESS_CHECK - Liberamos las condiciones que hay tomadas de y para la gráfico 'measured window'
        If hom_windx = windx Then
            MdiMain.TSM_Disp_Flatness.Checked = False
            hom_windx = 17
        End If

        'Reordenamos las ventanas si el usuario ha cerrado la gráfica
        If UserClosed And Not psd_changed Then
            If MdiMain.TSM_WinAutoArrange.Checked Then
                If MdiMain.TSM_WinVertical.Checked Then MdiMain.TSB_TileVert.PerformClick()
                If MdiMain.TSM_WinHorizontal.Checked Then MdiMain.TSB_TileHor.PerformClick()
                If MdiMain.TSM_WinCascade.Checked Then MdiMain.TSB_Cascade.PerformClick()
            End If
        End If
    End Sub

    'Evento - la gráfica activa se redimensiona
    Private Sub Child_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Ajustamos la altura de la gráfica dentro de la child
        If Me.ClientRectangle.Height > (Panel_Info.Height + PB_x_scale.Height) * 2 Then
            Panel_Info.Visible = True
            PB_Plot.Height = Me.ClientRectangle.Height - Panel_Info.Height - PB_x_scale.Height
        Else
            Panel_Info.Visible = False
            ' A minimized window reports height 0; the plot then keeps its last height.
            If Me.ClientRectangle.Height > 0 Then
                PB_Plot.Height = Me.ClientRectangle.Height
            End If
        End If
        Dim childTag As Integer = Me.Tag
        'Controlamos si hay que replotear (verificamos si se ha maximizado)
        If Me.WindowState = FormWindowState.Maximized Then
            ChildMaxed = True
            ' The plot scale depends on the PB_Plot size, so static windows are flagged for replot
            ' on maximize.
            If Not child_property(childTag).Dyn_Flg Then PLOT_FLG = True  'Since scale factor in PB_plot
        End If
        ' ChildMaxed limits the replot to the restore that follows a maximize, not every resize.
        If Me.WindowState = FormWindowState.Normal And ChildMaxed Then
            ChildMaxed = False
            If Not child_property(childTag).Dyn_Flg Then PLOT_FLG = True  'Since scale factor in PB_plot         
        End If
    End Sub

    'Evento - se pulsa un botón del ratón sobre la gráfica activa
    Private Sub PB_Plot_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Plot.MouseDown
        ' A right click is ignored while discriminator bars are being set. MouseMove and MouseUp
        ' apply the same rule so the three handlers stay in step.
        If e.Button = MouseButtons.Right And mouse_action = 10 Then Exit Sub

        'VARIABLES LOCALES		
        Dim cur_chan As Integer                         ' The actual channel
        Dim cur_y As Integer

        Dim win_height As Integer = PB_Plot.Height      ' height of the actual window
        Dim win_min As Integer = child_property(windx).min_chan
        Dim win_max As Integer = child_property(windx).max_chan
        Dim win_range As Integer = win_max - win_min
        Dim Zoom_Idx As Byte = child_property(windx).Zoom_Idx      'zoom index
        Dim zoomdat_windx As Integer                    'index in the array

        ' The mask color is the bitwise inverse of the background, so temporary lines stay visible
        ' on any background. Example: back (0, 0, 64) gives (255, 255, 191).
        Dim mask_color As System.Drawing.Color = System.Drawing.Color.FromArgb(255 Xor back(0), 255 Xor back(1), 255 Xor back(2))

        Dim mouseX As Integer = Control.MousePosition.X         'Almacena posición del ratón
        '
        Dim hdc As Integer = GetDC(Me.PB_Plot.Handle)      'Obtiene el device ***
        Dim showcoord As Graphics = PB_Plot.CreateGraphics()
        Dim p As New Pen(mask_color)

        'Seleccionamos la zona de trabajo
        '--------------------------------
        '1. En el caso de que estemos setteando el 'discriminador de PH' nos movemos a la barra más cercana
        '2. En el resto de casos necesitamos detectar el botón del ratón que ha sido pulsado.
        If bHaveMouse = False And bHaveKey = False Then
            bHaveMouse = True
            'first_X es donde se coloca el ratón haciendo click  
            First_X = e.X
            'Evitamos que se pulse fuera de las coordenadas de la imagen en las userform´s
            If First_X < 1 Then First_X = 0
            If First_X > PB_Plot.Width Then First_X = PB_Plot.Width
            'cur_chan es el canal actual
            cur_chan = win_min + CInt(win_range * First_X / PB_Plot.Width)
            ' -1 means the mouse has not moved since the press. MouseUp uses this to tell a plain
            ' click from a dragged region.
            Last_X = -1
            'Botón pulsado: Guardamos como 'pressedMouseButton' el botón del mouse que hemos pulsado
            pressedMouseButton = e.Button
            If (pressedMouseButton = MouseButtons.Left) Then
                Select Case mouse_action
                    Case 0
                        ' The refresh timer stays off while a line is on screen. MouseUp turns it
                        ' back on.
                        MdiMain.Timer_Refresh.Enabled = False
                        'Dibuja una línea donde se ha pulsado
                        showcoord.DrawLine(p, First_X, 0, First_X, win_height)
                        Dim cur_counts As Integer
                        ' A Zoom_Idx below 17 selects the zoom data slot of raw_data; 17 means no
                        ' zoom, and the window's own slot is used.
                        If Zoom_Idx < 17 Then
                            zoomdat_windx = Zoom_Idx
                        Else
                            zoomdat_windx = windx
                        End If
                        'Escribe el canal y el valor de intensidad
                        cur_counts = raw_data(zoomdat_windx)(cur_chan) + child_property(windx).min_y
                        MdiMain.TSS_lbl_info.Text = "Channel: " & cur_chan.ToString & "  Intensity: " & Format(cur_counts, "#,###,###,##0")
                    Case 10
                        ' Discriminator bars exist only on window 1, or on window 2 when MUX_FLG
                        ' is set.
                        If windx = 1 Or (MUX_FLG And windx = 2) Then
                            MdiMain.Timer_Refresh.Enabled = False
                            bar_idx = Catch_bar(cur_chan)
                            Me.Cursor = System.Windows.Forms.Cursors.SizeWE
                            WinRescale(hdc, windx, win_min, win_max)
                            ' Pen style 0 is PS_SOLID with width 0, one pixel. The old bar is
                            ' painted over in the background color, then the new one is drawn in
                            ' the inverse color.
                            Dim hpen As Integer = CreatePen(0, 0, RGB(back(0), back(1), back(2)))    'Remove old bar (PS_SOLID)
                            Dim hPenOld As Integer = SelectObject(hdc, hpen)
                            MoveToEx(hdc, EgyDiscrLims(bar_idx), 0, IntPtr.Zero)
                            LineTo(hdc, EgyDiscrLims(bar_idx), 1000)
                            ' The previous pen is selected back before DeleteObject, because GDI
                            ' must not delete a pen that is still selected into a DC.
                            SelectObject(hdc, hPenOld)
                            DeleteObject(hpen)
                            hpen = CreatePen(0, 0, RGB(back(0) Xor 255, back(1) Xor 255, back(2) Xor 255))
                            hPenOld = SelectObject(hdc, hpen)
                            MoveToEx(hdc, cur_chan, 0, IntPtr.Zero)                                                     'Draw new bar
                            LineTo(hdc, cur_chan, 1000)
                            SelectObject(hdc, hPenOld)
                            DeleteObject(hpen)
                            RestoreDC(hdc, -1)
                            MdiMain.TSS_lbl_info.Text = "Move bar keeping mouse button pressed "
                            ' The limit is stored after the redraw, so the next erase hits the bar
                            ' where it was drawn.
                            EgyDiscrLims(bar_idx) = cur_chan
                        End If
                End Select
                '
                'Botón pulsado: Derecho
            ElseIf (pressedMouseButton = MouseButtons.Right) Then
                ' Right button: markers if this is the marker window, otherwise a fit region if a
                ' fit type is chosen.
                If (mrk_windx = windx) Then                  'Marcadores en esta 'marker window'
                    mouse_action = 20
                    Me.Cursor = System.Windows.Forms.Cursors.SizeWE
                    Set_Marker(cur_chan)
                Else
                    'Activamos el ajuste seleccionado siendo 'Type_of_Fit' 
                    'la variable que toma la información del Tag de los elementos del menú MenuStrip1

                    'Type_of_Fit puede tener los siguientes valores
                    '------------------------------------------

                    'Valor Tipo ajuste  Menu
                    '-------------------------------------------------------------------------------------
                    '0:'NO_FIT'         TSM_FIT_Off
                    '1:'LINEAR_FIT'     TSM_FIT_Linear
                    '2:'GAUSSIAN_FIT'   TSM_FIT_GaussGPLab, TSM_FIT_Gauss_QDP, TSM_FIT_Gauss_Cam
                    '3:'LORENTZ_FIT'    TSM_FIT_Lor_origin,TSM_FIT_Lorentz  ; TSM_FIT_L2_origin     ' TSM_FIT_L2QDP, TSM_FIT_L2_Cam

                    If Type_of_Fit > 0 Then
                        '
                        MdiMain.Timer_Refresh.Enabled = False
                        ' Mode 30 makes MouseMove and MouseUp treat the drag as a fit region.
                        ' fit_windx records the window that owns it.
                        mouse_action = 30
                        fit_windx = windx
                        If Zoom_Idx < 17 Then
                            zoomdat_windx = Zoom_Idx
                        Else
                            zoomdat_windx = windx
                        End If
                        cur_y = raw_data(zoomdat_windx)(cur_chan) + child_property(windx).min_y
                        ' fit_windx was just set to windx, so this branch depends only on windx
                        ' being below 17.
                        If fit_windx < 17 Then
                            MdiMain.TSS_lbl_info.Text = "Channel: " & cur_chan.ToString & "  Intensity: " & Format(cur_y, "#,###,###,##0")
                        Else
                            MdiMain.TSS_lbl_info.Text = "Mouse down at: X=" & cur_chan.ToString & " Y=" & e.Y.ToString
                        End If
                        showcoord.DrawLine(p, First_X, 0, First_X, win_height)
                    End If
                End If
            End If
        End If
    End Sub

    'Evento - se mueve el cursor sobre la gráfica activa
    Private Sub PB_Plot_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Plot.MouseMove

        If Not bHaveMouse Then Exit Sub
        If e.Button = MouseButtons.Right And mouse_action = 0 Then Exit Sub
        If e.Button = MouseButtons.Right And mouse_action = 10 Then Exit Sub

        'VARIABLES LOCALES
        Dim cur_chan As Integer                         'The current channel
        Dim win_height As Integer = PB_Plot.Height      'Heigth of the window
        Dim win_min As Integer = child_property(windx).min_chan
        Dim win_max As Integer = child_property(windx).max_chan
        Dim win_range As Integer = win_max - win_min
        Dim data_typ As Byte = child_property(windx).data_typ

        Dim mask_color As System.Drawing.Color = System.Drawing.Color.FromArgb(255 Xor back(0), 255 Xor back(1), 255 Xor back(2))
        Dim back_color As System.Drawing.Color
        back_color = System.Drawing.Color.FromArgb(back(0), back(1), back(2))

        '
        Dim hdc As Integer = GetDC(PB_Plot.Handle)         'Obtiene el device ***
        Dim showcoord As Graphics = PB_Plot.CreateGraphics()                'Permite dibujar sobre la grafica
        Dim p As New Pen(mask_color)                                        'Genera un pen de color mask_color
        Dim b As New Pen(back_color)                                        'Genera un pen de color back_color
        '
        'Si el ratón no se ha desplazado solo informamos sobre el discriminador
        '----------------------------------------------------------
        If First_X = e.X Then
            If (mouse_action = 10) Then
                If windx = 1 Then
                    cur_chan = win_min + CInt(win_range * e.X / PB_Plot.Width)
                    ' If the two limits are out of order they are swapped first, so data_typ
                    ' always indexes the lower limit and data_typ + 1 the upper one.
                    If (EgyDiscrLims(data_typ) >= EgyDiscrLims(data_typ + 1)) Then
                        Dim temp As Integer = EgyDiscrLims(data_typ)
                        EgyDiscrLims(data_typ) = EgyDiscrLims(data_typ + 1)
                        EgyDiscrLims(data_typ + 1) = temp
                    End If
                    ' A limit counts as under the cursor within 20 channels. The lower limit is
                    ' tested first, so it wins when both are that close.
                    If Abs(EgyDiscrLims(data_typ) - cur_chan) < 20 Then
                        Limit_X = EgyDiscrLims(data_typ)
                        MdiMain.TSS_lbl_info.Text = "Lower Energy Discriminator Limit at: " + Limit_X.ToString
                    ElseIf Abs(EgyDiscrLims(data_typ + 1) - cur_chan) < 20 Then
                        Limit_X = EgyDiscrLims(data_typ + 1)
                        MdiMain.TSS_lbl_info.Text = "Upper Energy Discriminator Limit at: " + Limit_X.ToString
                    Else
                        Dim my_str As String
                        my_str = "Move bars with mouse (left button) or cursor keys (+ 'Ctrl' for large steps). "
                        my_str += "Select upper/lower level with up/down cursors. "
                        MdiMain.TSS_lbl_info.Text = my_str
                    End If
                End If
                '
                If MUX_FLG And windx = 2 Then
                    cur_chan = win_min + CInt(win_range * e.X / PB_Plot.Width)
                    If (EgyDiscrLims(data_typ) >= EgyDiscrLims(data_typ + 1)) Then
                        Dim temp As Integer = EgyDiscrLims(data_typ)
                        EgyDiscrLims(data_typ) = EgyDiscrLims(data_typ + 1)
                        EgyDiscrLims(data_typ + 1) = temp
                    End If
                    If Abs(EgyDiscrLims(data_typ) - cur_chan) < 20 Then
                        Limit_X = EgyDiscrLims(data_typ)
                        MdiMain.TSS_lbl_info.Text = "Lower Energy Discriminator Limit at: " + Limit_X.ToString
                    ElseIf Abs(EgyDiscrLims(data_typ + 1) - cur_chan) < 20 Then
                        Limit_X = EgyDiscrLims(data_typ + 1)
                        MdiMain.TSS_lbl_info.Text = "Upper Energy Discriminator Limit at: " + Limit_X.ToString
                    Else
                        Dim my_str As String
                        my_str = "Move bars with mouse (left button) or cursor keys (+ 'Ctrl' for large steps). "
                        my_str += "Select upper/lower level with up/down cursors. "
                        MdiMain.TSS_lbl_info.Text = my_str
                    End If
                End If
            End If
            Exit Sub
        End If
        '
        'Borramos la línea anterior
        '----------------------------------------------------------
        If Last_X <> -1 And mouse_action <> 20 And mouse_action <> 10 Then
            showcoord.DrawLine(b, Last_X, 0, Last_X, win_height)
            Plot_Child_Data(windx)
        End If

        Last_X = e.X
        'Vigilamos que no se desborde el área de trabajo
        If Last_X < 1 Then Last_X = 0
        If Last_X > PB_Plot.Width Then Last_X = PB_Plot.Width
        ''def cur_chan
        cur_chan = win_min + CInt(win_range * Last_X / PB_Plot.Width)
        '
        'Ahora gestionamos los siguientes casos 
        '---------------------------------------
        Select Case mouse_action
            Case 0
                'On message WM_MOUSEMOVE and pressedMouseButton (left)
                If (pressedMouseButton = MouseButtons.Left And First_X <> Last_X) Then
                    'Escribimos información sobre la zona de zoom / región de interés
                    showcoord.DrawLine(p, Last_X, 0, Last_X, win_height)
                    ' X_Bin1 always gets the lower channel and X_Bin2 the higher, whichever way
                    ' the mouse was dragged.
                    If (Last_X > First_X) Then                               'due to zoom
                        X_Bin1 = win_min + CInt(win_range * First_X / PB_Plot.Width)
                        X_Bin2 = win_min + CInt(win_range * Last_X / PB_Plot.Width)
                    Else
                        X_Bin1 = win_min + CInt(win_range * Last_X / PB_Plot.Width)
                        X_Bin2 = win_min + CInt(win_range * First_X / PB_Plot.Width)
                    End If
                    MdiMain.TSS_lbl_info.Text = "Zoom region from: " & X_Bin1.ToString & " to " & X_Bin2.ToString()
                End If
            Case 10 
                'On Message WM_MOUSEMOVE and pressedMouseButton (left) and mouse_action = DISCR_LLD1_ULD2_level 
                '################################################################################################
                If (pressedMouseButton = MouseButtons.Left) Then
                    WinRescale(hdc, windx, win_min, win_max)               'Quita barras anteriores
                    Dim hpen As Integer = CreatePen(0, 0, RGB(back(0), back(1), back(2)))
                    Dim hPenOld As Integer = SelectObject(hdc, hpen)
                    MoveToEx(hdc, EgyDiscrLims(bar_idx), 0, IntPtr.Zero)
                    LineTo(hdc, EgyDiscrLims(bar_idx), 1010)
                    SelectObject(hdc, hPenOld)
                    DeleteObject(hpen)
                    hpen = CreatePen(0, 0, RGB(back(0) Xor 255, back(1) Xor 255, back(2) Xor 255))
                    hPenOld = SelectObject(hdc, hpen)
                    MoveToEx(hdc, cur_chan, 0, IntPtr.Zero)
                    LineTo(hdc, cur_chan, 1010)
                    SelectObject(hdc, hPenOld)
                    DeleteObject(hpen)
                    RestoreDC(hdc, -1)
                    EgyDiscrLims(bar_idx) = cur_chan
                    If bar_idx = 1 Or bar_idx = 3 Then
                        MdiMain.TSS_lbl_info.Text = "Lower Energy Discriminator Limit at: " + cur_chan.ToString
                    ElseIf bar_idx = 2 Or bar_idx = 4 Then
                        MdiMain.TSS_lbl_info.Text = "Upper Energy Discriminator Limit at: " + cur_chan.ToString
                    End If
                End If
            Case 30
                'On Message WM_MOUSEMOVE and pressedMouseButton (right) and mouse_action = FITTING 
                '################################################################################################
                If (pressedMouseButton = MouseButtons.Right And Type_of_Fit > 0) Then
                    If (First_X <> Last_X) Then                 'Fitting 1st mark
                        showcoord.DrawLine(p, Last_X, 0, Last_X, win_height)
                        If (Last_X > First_X) Then
                            X_Bin1 = win_min + CInt(win_range * First_X / PB_Plot.Width)
                            X_Bin2 = win_min + CInt(win_range * Last_X / PB_Plot.Width)
                        Else
                            X_Bin1 = win_min + CInt(win_range * Last_X / PB_Plot.Width)
                            X_Bin2 = win_min + CInt(win_range * First_X / PB_Plot.Width)
                        End If
                        If fit_windx < 17 Then
                            MdiMain.TSS_lbl_info.Text = "Fit region from: " & X_Bin1.ToString & " to " & X_Bin2.ToString()
                        Else
                            MdiMain.TSS_lbl_info.Text = "Mouse down at: X= " & X_Bin1.ToString & " to " & X_Bin2.ToString
                        End If
                    End If
                End If
            Case 20
                'On Message WM_MOUSEMOVE and pressedMouseButton (right) and mouse_action = MARKERS 
                '################################################################################################
                If (pressedMouseButton = MouseButtons.Right And mrk_windx < 17) Then
                    Set_Marker(cur_chan)
                    Marker_Show(windx)
                End If
        End Select
    End Sub

    'Evento - se libera el botón del ratón pulsado sobre la gráfica activa
    Private Sub PB_Plot_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Plot.MouseUp
        If e.Button = MouseButtons.Right And mouse_action = 10 Then Exit Sub
        'VARIABLES LOCALES
        Dim win_height As Integer = PB_Plot.Height              ' height of the actual window
        Dim win_min As Integer = child_property(windx).min_chan
        Dim win_max As Integer = child_property(windx).max_chan
        Dim win_range As Integer = win_max - win_min
        Dim MaskColor As System.Drawing.Color = System.Drawing.Color.FromArgb(255 Xor back(0), 255 Xor back(1), 255 Xor back(2))
        Dim BackColor As System.Drawing.Color = System.Drawing.Color.FromArgb(back(0), back(1), back(2))
        Dim showcoord As Graphics = PB_Plot.CreateGraphics()
        Dim b As New Pen(BackColor)                                        'Genera un pen de color back_color

        
        'Salimos de la subrutina si no hay un botón del ratón pulsado
        '----------------------------------------------------------
        If bHaveMouse = False Then Exit Sub

        'Restauramos la variable
        bHaveMouse = False

       
        'Botón pulsado: Izquierdo 
        If (pressedMouseButton = MouseButtons.Left) Then
            Select Case mouse_action
                Case 0
                    'Pintar con el color de fondo
                    'Si Last_X no es -1 entonces es una zona a la que se ha hecho zoom
                    '----------------------------------------------------------------------
                    'Borramos la línea inicial de la zona de zoom
                    showcoord.DrawLine(b, First_X, 0, First_X, win_height)
                    'Borramos la línea final de la zona de zoom
                    If (Last_X <> -1) Then
                        showcoord.DrawLine(b, Last_X, 0, Last_X, win_height)
                        ' Zoom only for regions wider than 8 channels. Example: 100 to 108 is a
                        ' difference of 8, so there is no zoom and the lines are just cleared.
                        If (X_Bin2 - X_Bin1 > 8) Then
                            Zoom_Initialize(X_Bin1, X_Bin2)
                        End If
                    End If
                    Plot_Child_Only(windx)
                    MdiMain.Timer_Refresh.Enabled = True
                Case 10
                    'LEVEL DISCRIMINATOR 1
                    If (windx = 1 Or (MUX_FLG And windx = 2)) Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        ' The final limit is taken from the release position, not from the last
                        ' drag position.
                        EgyDiscrLims(bar_idx) = win_min + CInt(win_range * e.X / PB_Plot.Width)
                        Delay(100)
                        If mux_psd1_active > 0 Then Plot_Child_Only(1)
                        If mux_psd2_active > 0 Then Plot_Child_Only(2)
                    End If
            End Select
        ElseIf (pressedMouseButton = MouseButtons.Right) Then
            Select Case mouse_action
                Case 20
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Marker_Show(windx)
                    If child_property(windx).Dyn_Flg = False Then Plot_Child_Only(windx)
                Case 30
                    'Pintar con el color de fondo
                    showcoord.DrawLine(b, First_X, 0, First_X, win_height)
                    If (Last_X <> -1) Then
                        showcoord.DrawLine(b, Last_X, 0, Last_X, win_height)
                    End If
                    ' A fit runs only after a drag (Last_X set), with the same more-than-8-channel
                    ' rule as zoom.
                    If (Last_X <> -1) Then
                        If (X_Bin2 - X_Bin1 > 8 And Type_of_Fit > 0) Then           'Do fit only when the region is wider than 8 channels
                            If Type_of_Fit = 1 Then
                                LIN_FIT(windx, X_Bin1, X_Bin2)
                            Else
                                PEAK_FIT(windx, X_Bin1, X_Bin2)
                            End If
                        End If
                        Plot_Child_Only(windx)
                    End If
                    MdiMain.Timer_Refresh.Enabled = True
            End Select
            ' Every right-button release ends marker mode 20 or fit mode 30. A left release keeps
            ' mode 10, so bars can be moved again.
            mouse_action = 0
        End If
    End Sub

    'Evento - el formulario de la gráfica activa se carga. 
    Private Sub Child_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Escribe el color que le corresponde a los 'lables' de los marcadores
        mark_col(1) = Color.FromArgb(255, 0, 255)
        mark_col(2) = Color.FromArgb(0, 255, 0)
        mark_col(3) = Color.FromArgb(0, 255, 255)
        mark_col(4) = Color.FromArgb(255, 255, 0)
        lbl_mark1.BackColor = Color.FromArgb(255, 0, 255)
        lbl_mark2.BackColor = Color.FromArgb(0, 255, 0)
        lbl_mark3.BackColor = Color.FromArgb(0, 255, 255)
        lbl_mark4.BackColor = Color.FromArgb(255, 255, 0)
    End Sub

    'Evento - justo antes de cerrar el formulario de la gráfica activa
    Private Sub Child_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' UserClosed is set only for user closes while psd_changed is not set. Any other close
        ' clears it, so Disposed does not re-tile.
        If e.CloseReason = CloseReason.UserClosing And Not psd_changed Then
            UserClosed = True
            'Beep and return if bar button pressed
            If mouse_action = 10 And (windx = 1 Or windx = 2) Then
                Beep()
                e.Cancel = True

                Exit Sub
            End If
            Dim n_win As Byte
            Dim b As Byte
            ' The closing window is still counted, since its data_typ is reset only in Disposed. A
            ' count of 1 means it is the last window with data.
            For b = 0 To UBound(child_property)
                If child_property(b).data_typ <> 0 Then
                    n_win += 1
                End If
            Next
            If n_win = 1 Then
                WIN_FLG = False
            End If
        Else
            UserClosed = False
        End If
    End Sub

    'Evento - similar al 'MarkClick' de la ventana del ratón
    'Event per un click sobre el marcador siempre se considera que ya disponemos del 'Mark_idx'
    'Luego llamado a 'Marker_Select(Mark_idx:Integer, windx:Integer) este nos define 'Mark_idx'
    'habide cuenta de que windx es conocido en este momento
    Private Sub Lbl_mark1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_mark1.Click
        Marker_Select(1, Me.Tag)
    End Sub

    Private Sub Lbl_mark2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_mark2.Click
        Marker_Select(2, Me.Tag)
    End Sub

    Private Sub Lbl_mark3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_mark3.Click
        Marker_Select(3, Me.Tag)
    End Sub

    Private Sub Lbl_mark4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_mark4.Click
        Marker_Select(4, Me.Tag)
    End Sub

    'Evento - una tecla pulsada sobre el teclado y quiere ser liberada
    Private Sub Child_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Releasing any key ends the key action, so a mouse drag can start again.
        bHaveKey = False
        If e.Shift = True And e.KeyCode = Keys.Back Then e.Handled = False
        ' After marker moves the labels are autosized again and laid side by side, since their
        ' text widths change.
        If mouse_action = 20 Then
            lbl_mark1.AutoSize = True
            lbl_mark2.AutoSize = True
            lbl_mark3.AutoSize = True
            lbl_mark4.AutoSize = True
            lbl_mark2.Left = lbl_mark1.Left + lbl_mark1.Width
            lbl_mark3.Left = lbl_mark2.Left + lbl_mark2.Width
            lbl_mark4.Left = lbl_mark3.Left + lbl_mark3.Width
            mouse_action = 0
        End If
        If Not child_property(Me.Tag).Dyn_Flg Then Plot_Child_Only(windx)
    End Sub

    'Evento - una tecla pulsada sobre el teclado
    Private Sub Child_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys are ignored during a mouse drag in mode 0.
        If bHaveMouse And mouse_action = 0 Then Exit Sub
        Dim mrk_id As Integer
        If (Not e.Shift And Not e.Alt) Then

            Select Case e.KeyValue
                Case Keys.Enter
                    bHaveKey = True
                    If (mouse_action = 10) Then
                        ShowStatus()
                    End If
                    DAQ_Restart()
                    MdiMain.Timer_Refresh.Enabled = True
                    MdiMain.ActiveMdiChild.Focus()
                Case Keys.Escape
                    bHaveKey = True
                    If (mouse_action = 10) Then
                        ShowStatus()
                        MdiMain.Timer_Refresh.Enabled = True
                    End If
                Case Keys.D1, Keys.D2, Keys.D3, Keys.D4
                    'Tecla pulsada en Child_KeyDown
                    bHaveKey = True
                    ' KeyValue minus Keys.D0 gives the marker number. Example: D3 (51) minus D0
                    ' (48) gives 3.
                    If (MdiMain.TSB_Marker.Checked) Then Marker_Select(e.KeyValue - Keys.D0, Me.Tag)
                Case Keys.L
                    bHaveKey = True
                    If (mouse_action <> 10) Then
                        If (child_property(windx).Log_Flg = True) Then
                            Y_ScaleLinear()
                        Else
                            Y_ScaleLOG()
                        End If
                    End If
                Case Keys.I
                    bHaveKey = True
                    If mouse_action <> 10 Then Y_ScaleIncrement()
                Case Keys.D                             'Decrease Y 
                    bHaveKey = True
                    If mouse_action <> 10 Then Y_ScaleDecrement()
                Case Keys.A
                    bHaveKey = True
                    If mouse_action <> 10 Then Y_ScaleAutomatic()
                Case Keys.E
                    bHaveKey = True                                       'for exiting both QEP and tagging
                    MdiMain.ActiveMdiChild.Focus()
                Case Keys.R                             'For exiting from discriminator
                    bHaveKey = True
                    If MdiMain.TSB_SetDisc.Visible Then
                        If mouse_action <> 10 Then DAQ_Restart()
                        MdiMain.Timer_Refresh.Enabled = True
                        MdiMain.ActiveMdiChild.Focus()
                    End If
            End Select
        End If
        ' Any key in mode 0 on the marker window switches to mode 20. KeyUp sets it back to 0.
        If (mouse_action = 0) Or (mouse_action = 20) Then
            'Desplazamiento del marcador: 1 canal, o 20 con 'Ctrl'
            Dim shift As Integer = 1 - CInt(e.Control) * (20 - 1)
            bHaveKey = True
            If mrk_windx = windx Then
                'MARKER
                mouse_action = 20
                ' Arrow keys move the marker from its stored position. Moves past the window edges
                ' are dropped by Set_Marker.
                mrk_id = child_property(windx).marker(mark_idx)
                Select Case e.KeyValue
                    Case Keys.Left
                        Set_Marker(mrk_id - shift)
                        Marker_Show(windx)
                    Case Keys.Right
                        Set_Marker(mrk_id + shift)
                        Marker_Show(windx)
                End Select
            End If

        End If
    End Sub

    'Evento - Controlamos la existencia de tecla o ratón antes de lanzar el evento child_KeyDown
    Private Sub Child_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        Dim PanHeight As Integer = Panel_Info.Height
        Dim win_height As Integer = PB_Plot.Height + PanHeight
        Dim win_min As Integer = child_property(windx).min_chan
        Dim win_max As Integer = child_property(windx).max_chan
        Dim win_range As Integer = win_max - win_min
        Dim mask_color As System.Drawing.Color = System.Drawing.Color.FromArgb(255 Xor back(0), 255 Xor back(1), 255 Xor back(2))
        Dim hdc As Integer = GetDC(PB_Plot.Handle)  

        ' During a zoom drag the key is only marked as input and nothing else happens.
        If bHaveMouse And mouse_action = 0 Then
            e.IsInputKey = True
            Exit Sub
        End If
        If e.Shift = False And e.Alt = False And e.KeyValue <> Keys.Tab Then
            'Y_Scale    
            Select Case e.KeyValue
                Case Keys.Up

                    bHaveKey = True
                    If (mouse_action = 10) Then
                        ' Up selects the upper bar of this window (2 or 4); Down selects the lower
                        ' one (1 or 3).
                        If (windx = 1) Then bar_idx = 2
                        If (windx = 2) Then bar_idx = 4
                        If (bar_idx = 1 Or bar_idx = 3) Then
                            MdiMain.TSS_lbl_info.Text = "Lower Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        ElseIf (bar_idx = 2 Or bar_idx = 4) Then
                            MdiMain.TSS_lbl_info.Text = "Upper Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        End If
                    Else
                        Y_ScaleIncrement()
                    End If
                    ' IsInputKey lets arrow keys reach KeyDown instead of moving the focus.
                    e.IsInputKey = True
                Case Keys.Down

                    bHaveKey = True
                    If (mouse_action = 10) Then
                        If (windx = 1) Then bar_idx = 1
                        If (windx = 2) Then bar_idx = 3
                        If (bar_idx = 1 Or bar_idx = 3) Then
                            MdiMain.TSS_lbl_info.Text = "Lower Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        ElseIf (bar_idx = 2 Or bar_idx = 4) Then
                            MdiMain.TSS_lbl_info.Text = "Upper Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        End If
                    Else
                        Y_ScaleDecrement()
                    End If
                    e.IsInputKey = True
                Case Keys.Left

                    bHaveKey = True
                    If (mouse_action = 10 And (windx = 1 Or windx = 2)) Then
                        WinRescale(hdc, windx, win_min, win_max)
                        Dim hpen, hPenOld As Integer
                        hpen = CreatePen(0, 0, RGB(back(0), back(1), back(2)))   'PS_SOLID, color de fondo
                        hPenOld = SelectObject(hdc, hpen)                               'Delete as to rescale
                        MoveToEx(hdc, EgyDiscrLims(bar_idx), 0, IntPtr.Zero)
                        LineTo(hdc, EgyDiscrLims(bar_idx), 1000)
                        SelectObject(hdc, hPenOld)
                        DeleteObject(hpen)
                        ' The bar is erased at its old channel before the value changes and drawn
                        ' at the new one afterwards. Ctrl moves it by 20 channels.
                        If (e.Control) Then
                            EgyDiscrLims(bar_idx) = EgyDiscrLims(bar_idx) - 20
                        Else
                            EgyDiscrLims(bar_idx) = EgyDiscrLims(bar_idx) - 1
                        End If
                        ' Lower clamp: the bar never goes below channel 1.
                        If EgyDiscrLims(bar_idx) < 1 Then EgyDiscrLims(bar_idx) = 1
                        WinRescale(hdc, windx, win_min, win_max)
                        hpen = CreatePen(0, 0, RGB(back(0) Xor 255, back(1) Xor 255, back(2) Xor 255))       'color inverso al fondo
                        hPenOld = SelectObject(hdc, hpen)                                  'Draw moved bar on discriminator
                        MoveToEx(hdc, EgyDiscrLims(bar_idx), 0, IntPtr.Zero)
                        LineTo(hdc, EgyDiscrLims(bar_idx), 1000)
                        SelectObject(hdc, hPenOld)
                        DeleteObject(hpen)
                        If (bar_idx = 1 Or bar_idx = 3) Then
                            MdiMain.TSS_lbl_info.Text = "Lower Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        ElseIf (bar_idx = 2 Or bar_idx = 4) Then
                            MdiMain.TSS_lbl_info.Text = "Upper Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        End If
                    End If
                    e.IsInputKey = True
                Case Keys.Right

                    bHaveKey = True                         'para conservar keyactive
                    If (mouse_action = 10 And (windx = 1 Or windx = 2)) Then
                        WinRescale(hdc, windx, win_min, win_max)
                        Dim hpen, hPenOld As Integer
                        hpen = CreatePen(0, 0, RGB(back(0), back(1), back(2)))           'Delete as to rescale
                        hPenOld = SelectObject(hdc, hpen) : MoveToEx(hdc, EgyDiscrLims(bar_idx), 0, IntPtr.Zero) : LineTo(hdc, EgyDiscrLims(bar_idx), 1000)
                        SelectObject(hdc, hPenOld)
                        DeleteObject(hpen)
                        If (e.Control) Then
                            EgyDiscrLims(bar_idx) = EgyDiscrLims(bar_idx) + 20
                        Else
                            EgyDiscrLims(bar_idx) = EgyDiscrLims(bar_idx) + 1
                        End If
                        ' Upper clamp: any value above win_max - 1 becomes win_max. Example:
                        ' win_max 1023 and a result of 1030 give 1023.
                        If EgyDiscrLims(bar_idx) > win_max - 1 Then EgyDiscrLims(bar_idx) = win_max
                        WinRescale(hdc, windx, win_min, win_max)
                        hpen = CreatePen(0, 0, RGB(back(0) Xor 255, back(1) Xor 255, back(2) Xor 255))        'Draw moved bar
                        hPenOld = SelectObject(hdc, hpen) : MoveToEx(hdc, EgyDiscrLims(bar_idx), 0, IntPtr.Zero) : LineTo(hdc, EgyDiscrLims(bar_idx), 1000)
                        SelectObject(hdc, hPenOld)
                        DeleteObject(hpen)
                        If (bar_idx = 1 Or bar_idx = 3) Then
                            MdiMain.TSS_lbl_info.Text = "Lower Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        ElseIf (bar_idx = 2 Or bar_idx = 4) Then
                            MdiMain.TSS_lbl_info.Text = "Upper Energy Discriminator Limit at: " & EgyDiscrLims(bar_idx).ToString
                        End If
                    End If
                    e.IsInputKey = True
            End Select
        End If
    End Sub

    'Evento - En caso de tener discriminador ajusta la barra activa a la gráfica
    Private Sub Child_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If (mouse_action = 10) Then

            ' Keeps bar_idx in this window's pair: window 1 uses bars 1 and 2, window 2 uses 3 and
            ' 4. Example: bar_idx 4 on window 1 becomes 2.
            If (windx = 1 And bar_idx > 2) Then bar_idx -= 2
            If (windx = 2 And bar_idx < 3) Then bar_idx += 2
        End If
        PLOT_FLG = True                                        'For exiting from measure mode
    End Sub

    'Evento - Se va a redimensionar el formulario de la gráfica activa
    Private Sub Child_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' The refresh timer is off during a resize drag. ResizeEnd turns it back on and flags a
        ' single replot.
        MdiMain.Timer_Refresh.Enabled = False
    End Sub

    'Evento - Se ha redimensionado el formulario de la gráfica activa
    Private Sub Child_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If (DAT_FLG = True) Or DAQ_FLG = False Then PLOT_FLG = True
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    'Evento - Se cambia el tamaño del formulario de la gráfica
    Private Sub Child_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged 
        'Se vuelve a pintar la gráfica
        PB_Plot.Refresh()
    End Sub

    'Evento - Se pinta el formulario de la gráfica
    Private Sub Child_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint 
        'Establecemos que se debe de realizar el dibujo
        PLOT_FLG = True
    End Sub
End Class
