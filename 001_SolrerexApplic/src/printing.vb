' Prints the active MDI child's data as two pages: a framed curve of the channel values with
' scaled axes and an optional grid, then a page with an information text. The combo boxes and
' dialogs write the chosen printer, paper, orientation, resolution and margins into
' PrintDocument1, and RefreshMe reloads the combos from it afterwards. Preview and printing both
' go through the same BeginPrint, PrintPage and EndPrint handlers. These handlers share the page
' counter, which BeginPrint resets and PrintPage advances.
Imports System.Drawing.Printing

Public Class Printing

    Private Sub Printing_Load(
      ByVal sender As System.Object,
      ByVal e As System.EventArgs) Handles MyBase.Load

        ' The active MDI child's Tag selects this form's entry in child_property, which decides
        ' the text for page two.
        Dim child As Byte = MdiMain.ActiveMdiChild.Tag
        Dim pd As New PrintDocument

        ' Only printers whose settings report IsValid are listed; picking one in the combo moves
        ' PrintDocument1 to it through Combo_Printer_SelectedIndexChanged.
        For Each sPrinter As String In PrinterSettings.InstalledPrinters
            pd.PrinterSettings.PrinterName = sPrinter
            If pd.PrinterSettings.IsValid Then
                Combo_PrinterSel.Items.Add(sPrinter)
            End If
        Next

        ' Dyn_Flg takes priority; only without it does calc_mode choose between the stored info
        ' text and the file comment.
        If child_property(child).Dyn_Flg Then
            txt_Info.Text = File_Info()
        Else
            If child_property(child).calc_mode = 0 Then
                txt_Info.Text = info_text

            Else
                txt_Info.Text = File_Comment()

            End If
        End If
    End Sub 'Printing_Load

    Private Sub Combo_Printer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_PrinterSel.SelectedIndexChanged
        PrintDocument1.PrinterSettings.PrinterName = Combo_PrinterSel.Text
        Call RefreshMe()
    End Sub 'Combo_Printer_SelectedIndexChanged

    ''' <summary>
    ''' Reloads every combo from PrintDocument1 after any settings change so the form shows what
    ''' will actually be printed; any exception is shown as a message and the cursor is still reset.
    ''' </summary>
    Private Sub RefreshMe()
        Me.Cursor = Cursors.WaitCursor
        Try
            'printer name combo
            Combo_PrinterSel.Text = PrintDocument1.PrinterSettings.PrinterName

            'paper size combo
            Combo_Paper.Items.Clear()
            ' The paper and resolution combos are filled in collection order, so their
            ' SelectedIndex can be used directly as an index into PaperSizes and
            ' PrinterResolutions in the change handlers.
            For Each ps As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                Combo_Paper.Items.Add(ps)
            Next ps
            Combo_Paper.Text = PrintDocument1.DefaultPageSettings.PaperSize.ToString

            'orientation combo
            If PrintDocument1.DefaultPageSettings.Landscape Then Combo_Format.SelectedIndex = 0 Else Combo_Format.SelectedIndex = 1

            'resolution combo
            Combo_Resolution.Items.Clear()
            For Each res As PrinterResolution In
            PrintDocument1.PrinterSettings.PrinterResolutions
                Combo_Resolution.Items.Add(res)
            Next res
            Combo_Resolution.Text =
                PrintDocument1.DefaultPageSettings.PrinterResolution.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub 'RefreshMe

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub 'New

    Dim page As Integer
    ''' <summary>
    ''' Runs once per print or preview run, so each run starts again at page 1.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(
      ByVal sender As Object,
      ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        page = 1
        PrintDocument1.DocumentName = "Solrerex Data"
    End Sub 'PrintDocument1_BeginPrint

    Private Sub PrintDocument1_EndPrint(
      ByVal sender As Object,
      ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        ' Preview rendering also raises EndPrint, so the success message appears only when the
        ' preview dialog is not showing.
        If Not PrintPreviewDialog1.Visible Then
            MessageBox.Show(PrintDocument1.DocumentName & " has been printed successfully!")
        End If
    End Sub 'PrintDocument1_EndPrint

    Private Sub PrintDocument1_PrintPage(
      ByVal sender As Object,
      ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim RD As Random = New Random() 'Für Zufallswerte
        Dim Pr As New Pen(Color.Black, 1) 'Stift für Rahmen und Ticks
        Dim Grid As New Pen(Color.Gray, 1) 'Stift für Gitterlinien
        Dim LblFont As New Font("Arial", 4, FontStyle.Regular, GraphicsUnit.Millimeter) 'Schrift für Achsenbeschriftung
        Dim G As Graphics = e.Graphics 'Holt Grafikmodul
        Dim page_nr As Integer = 0
        Dim TD As Date = Now()
        Dim RectF1 As New RectangleF
        Dim child As Byte = MdiMain.ActiveMdiChild.Tag
        Dim display_index As Byte
        ' Channels min_ch to max_ch inclusive are plotted; raw_data is indexed directly by channel
        ' number.
        Dim min_ch As Integer = child_property(child).min_chan
        Dim max_ch As Integer = child_property(child).max_chan
        Dim scale_y As Double = 0 'Vollausschlag Y-Achse
        Dim y_factor As Double = 0 'Skalierfaktor für lineare Y-Achse
        Dim scale_ylog As Double = 0 'Skalierfaktor für logarithmische Y-Achse
        Dim scale_val As Double 'Wert an der Y-Skala
        Dim Log_Flg As Boolean = child_property(child).Log_Flg
        Dim X0, Y0, X1, Y1 As Integer
        Dim XS As Integer 'X-Startposition Grafik
        Dim YS As Integer 'Y-Startposition Grafik
        Dim XE As Integer 'X-Endposition Grafik
        Dim YE As Integer 'Y-Endposition Grafik
        Dim YT As Integer 'Y-Position Tick
        Dim MGN As Integer = 25 'Platzbedarf X-Achse
        Dim XD As Integer = 0 'Platzbedarf Y-Achse
        Dim x_width As Integer = 0 'Weite Druckbereich
        Dim y_height As Integer 'Höhe Druckbereich
        Dim scale_x As Double = 0
        Dim i, c_r, c_s, c_step As Integer
        Dim scale_text As String

        G.PageUnit = GraphicsUnit.Millimeter
        ' Maps the call counter to a logical page; with SomePages and FromPage 2, the first call
        ' gets page_nr 2 and prints only the text page. Other ranges leave page_nr at 0, so
        ' nothing is drawn.
        Select Case e.PageSettings.PrinterSettings.PrintRange

            Case PrintRange.AllPages
                page_nr = page
            Case PrintRange.SomePages
                page_nr = page + e.PageSettings.PrinterSettings.FromPage - 1
            Case Else
        End Select

        Select Case page_nr
            Case = 1
                'Rahmen: X_Start, Y_Start, X_Breite, Y_Höhe
                Y_height = e.PageBounds.Height - (2 * e.MarginBounds.Y)
                X_width = e.PageBounds.Width - (2 * e.MarginBounds.X)

                G.PageUnit = GraphicsUnit.Display 'Displayeinheiten für Textausgabe

                ' A nonzero manual exponent overrides the automatic one; auto_Y 10 gives a full
                ' scale of 1024.
                If child_property(child).manu_Y = 0 Then
                    scale_y = 2 ^ child_property(child).auto_Y
                Else
                    scale_y = 2 ^ child_property(child).manu_Y
                End If

                ' A Zoom_Idx below 17 selects that data set; otherwise the child's own index is
                ' plotted.
                If child_property(child).Zoom_Idx < 17 Then
                    display_index = child_property(child).Zoom_Idx
                Else
                    display_index = child
                End If

                c_r = max_ch - min_ch
                ' The X tick spacing grows with the channel span, e.g. 0 to 300 gives a span of
                ' 300 and ticks every 50 channels.
                If c_r < 128 Then
                    c_step = 10
                ElseIf c_r < 256 Then
                    c_step = 20
                ElseIf c_r < 512 Then
                    c_step = 50
                ElseIf c_r < 1024 Then
                    c_step = 100
                ElseIf c_r < 2048 Then
                    c_step = 200
                ElseIf c_r < 4096 Then
                    c_step = 400
                End If

                ' i serves as tick length and label offset; a full scale of 1024 gives
                ' Len("1024")+2 = 6.
                i = Len(scale_y.ToString) + 2 'Weite Y-Achsenscala

                scale_x = X_width / (max_ch - min_ch + 1)
                ' Left room for the Y labels; a width of 700 over 1024 channels gives scale_x
                ' about 0.68, so 6/0.68 rounds to 9 and XD becomes 39.
                XD = CInt(i / scale_x) + 30

                ' Linear mapping: a value of 0 lands on YE and a value of scale_y lands on YS.
                y_factor = (Y_height - MGN) / scale_y

                XS = e.MarginBounds.X + XD
                XE = X_width + e.MarginBounds.X
                YS = e.MarginBounds.Y
                YE = Y_height + e.MarginBounds.Y - MGN

                If Log_Flg Then
                    ' The decades of max_y map onto the frame height.
                    scale_ylog = (Y_height - MGN) / (Len(child_property(child).max_y.ToString) * Math.Log(10))
                End If
                ' Recomputed over the frame width itself so the last channel ends exactly on XE.
                scale_x = (XE - XS) / (max_ch - min_ch + 1)
                ' The curve starts from the value of the channel just before min_ch, so raw_data
                ' must hold an entry at min_ch - 1.
                Y0 = CInt((scale_y - raw_data(display_index)(min_ch - 1)) * y_factor) + e.MarginBounds.Y
                G.DrawLine(Pr, XS, YS, XE, YS) 'oberer Rahmen
                G.DrawLine(Pr, XS, YE, XE, YE) 'unterer Rahmen
                G.DrawLine(Pr, XS, YS, XS, YE) 'links Rahmen
                G.DrawLine(Pr, XE, YS, XE, YE) 'rechts Rahmen

                'Y-Skala und Gitter
                If Log_Flg Then
                    c_s = Len(child_property(child).max_y.ToString)
                    ' Log scale: one tick per decade from 10^0 at the bottom to 10^c_s at the top,
                    ' e.g. six ticks for c_s 5.
                    For c_r = 0 To c_s
                        scale_val = (10 ^ c_r)
                        scale_text = scale_val.ToString
                        YT = e.MarginBounds.Y + CInt(((Y_height - MGN) * (c_s - c_r)) / c_s)
                        'Tick
                        G.DrawLine(Pr, XS - i, YT, XS, YT)
                        ' Labels sit left of the tick, shifted by i*4 plus 6 per character; with i
                        ' 6 and "768" that is XS-42.
                        G.DrawString(scale_text, LblFont, Brushes.Black, XS - (i * 4) - (Len(scale_text) * 6), YT - i)
                        'Gitterlinien
                        If Chk_Grid.Checked = True Then
                            G.DrawLine(Grid, XS, YT, XE, YT)
                        End If
                    Next c_r

                Else
                    ' Linear scale: nine ticks from full scale at the top down to 0; c_r 2 with a
                    ' full scale of 1024 is labelled 768.
                    For c_r = 0 To 8
                        scale_val = ((8 - c_r) / 8) * scale_y
                        scale_text = scale_val.ToString
                        YT = e.MarginBounds.Y + CInt(((Y_height - MGN) * c_r) / 8)
                        'Tick
                        G.DrawLine(Pr, XS - i, YT, XS, YT)
                        G.DrawString(scale_text, LblFont, Brushes.Black, XS - (i * 4) - (Len(scale_text) * 6), YT - i)
                        'Gitterlinien
                        If Chk_Grid.Checked = True Then
                            G.DrawLine(Grid, XS, YT, XE, YT)
                        End If
                    Next c_r
                End If


                X0 = XS
                c_s = 0

                'Kurve und X-Skala
                For c_r = min_ch To max_ch
                    c_s = c_s + 1
                    ' Equals XS plus c_s*scale_x, so the first point is one step right of the
                    ' frame edge and the last is on XE.
                    X1 = CInt(c_s * scale_x) + e.MarginBounds.X + XD
                    If Log_Flg Then
                        ' Zero or negative values cannot be logged and are drawn on the bottom
                        ' line.
                        If raw_data(display_index)(c_r) > 0 Then
                            Y1 = YE - CInt(Math.Log(raw_data(display_index)(c_r)) * scale_ylog)
                        Else
                            Y1 = YE
                        End If
                    Else
                        Y1 = CInt((scale_y - raw_data(display_index)(c_r)) * y_factor) + e.MarginBounds.Y
                    End If

                    ' Values above full scale are clamped to the top frame line so the curve stays
                    ' inside the frame.
                    If Y1 < YS Then Y1 = YS 'Sichert Grafik gegen überlauf ab.
                    G.DrawLine(Pr, X0, Y0, X1, Y1)


                    'Tick, Gitterlinen und Zahl
                    If ((c_r Mod c_step) = 0) Then
                        G.DrawLine(Pr, X1, YE, X1, YE + i)
                        If Chk_Grid.Checked = True Then
                            G.DrawLine(Grid, X1, YS, X1, YE)
                        End If
                        G.DrawString(c_r.ToString, LblFont, Brushes.Black, X1 - (Len(c_r.ToString) * 6), YE + i)
                    End If

                    ' Each segment joins the previous point to the current one, giving a
                    ' continuous polyline.
                    Y0 = Y1
                    X0 = X1
                Next




            Case 2
                Dim sf As StringFormat

                sf = New StringFormat()
                ' The info text wraps inside the margin rectangle.
                RectF1 = e.MarginBounds
                G.PageUnit = GraphicsUnit.Display 'Displayeinheiten für Textausgabe
                G.DrawString(txt_Info.Text, New Font("Arial", 5, FontStyle.Regular, GraphicsUnit.Millimeter), Brushes.Black, RectF1)
                G.PageUnit = GraphicsUnit.Millimeter
            Case Else
        End Select

        ' With AllPages, exactly two pages are produced: HasMorePages is true after the first call
        ' (page 2) and false after the second (page 3).
        page += 1
        Select Case e.PageSettings.PrinterSettings.PrintRange

            Case PrintRange.AllPages
                e.HasMorePages = page < 3
            Case PrintRange.SomePages
                ' With SomePages, printing continues until the logical page reaches ToPage.
                e.HasMorePages =
                page_nr < e.PageSettings.PrinterSettings.ToPage
            Case Else
        End Select

        ' Pens and the label font are created on each call, so they are released at the end of
        ' each page.
        LblFont.Dispose()
        Grid.Dispose()
        Pr.Dispose()
    End Sub 'PrintDocument1_PrintPage

    Private Sub Combo_Resolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Resolution.SelectedIndexChanged
        ' The index is valid only because RefreshMe filled the combo in PrinterResolutions order.
        PrintDocument1.DefaultPageSettings.PrinterResolution = PrintDocument1.PrinterSettings.PrinterResolutions(Combo_Resolution.SelectedIndex)
    End Sub 'Combo_Resolution_SelectedIndexChanged

    Private Sub Combo_Format_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Format.SelectedIndexChanged
        ' Index 0 means landscape, matching the way RefreshMe sets the combo.
        PrintDocument1.DefaultPageSettings.Landscape = Combo_Format.SelectedIndex = 0
        Call RefreshMe()
    End Sub 'Combo_Format_SelectedIndexChanged

    Private Sub Combo_Paper_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Paper.SelectedIndexChanged
        ' Relies on the combo holding PaperSizes in the same order as filled by RefreshMe.
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes(Combo_Paper.SelectedIndex)
    End Sub 'Combo_Paper_SelectedIndexChanged

    Private Sub Printing_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button_PrinterSetup_Click(
      ByVal sender As System.Object,
      ByVal e As System.EventArgs) Handles _
      Button_PrinterSetup.Click
        ' The dialog's result is not checked; the form is refreshed from PrintDocument1 in either
        ' case.
        PrintDialog1.ShowDialog()
        Call RefreshMe()
    End Sub 'Button_PrinterSetup_Click

    Private Sub Button_PageLayout_Click(
      ByVal sender As System.Object,
      ByVal e As System.EventArgs) Handles _
      Button_PageLayout.Click
        ' The clone is taken before the metric scaling below, so Cancel restores the margins as
        ' they were before the dialog opened.
        Dim old_margins As Margins = CType(PageSetupDialog1.PageSettings.Margins.Clone(), Margins)
        ' On a metric locale every opening multiplies all four margins by 2.54 and rounds, e.g. 100
        ' becomes 254.
        If System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
            PageSetupDialog1.PageSettings.Margins.Left = CInt(PageSetupDialog1.PageSettings.Margins.Left * 2.54)
            PageSetupDialog1.PageSettings.Margins.Top = CInt(PageSetupDialog1.PageSettings.Margins.Top * 2.54)
            PageSetupDialog1.PageSettings.Margins.Right = CInt(PageSetupDialog1.PageSettings.Margins.Right * 2.54)
            PageSetupDialog1.PageSettings.Margins.Bottom = CInt(PageSetupDialog1.PageSettings.Margins.Bottom * 2.54)
        End If
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then
            PageSetupDialog1.PageSettings.Margins = old_margins
        End If
        Call RefreshMe()
    End Sub 'Button_PageLayout_Click

    Private Sub Button_Preview_Click(
      ByVal sender As System.Object,
      ByVal e As System.EventArgs) Handles _
      Button_Preview.Click
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        ' The preview renders through PrintDocument1's handlers, so it shows the same two pages as
        ' printing.
        PrintPreviewDialog1.ShowDialog()
    End Sub 'Button_Preview_Click

    Private Sub Button_Print_Click(
    ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles _
    Button_Print.Click
        ' Starts a print run that raises BeginPrint, one PrintPage per page and EndPrint.
        PrintDocument1.Print()
    End Sub

    Private Sub Button_Close_Click(
      ByVal sender As System.Object,
      ByVal e As System.EventArgs) Handles Button_Close.Click
        ' The form reports Cancel to its caller and is then disposed.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        MyBase.Dispose()
    End Sub 'Button_Close_Click

End Class 'Printing
