Imports System.Drawing.Printing
Public Class Printing

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Close()

    End Sub

    Private Sub Printing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SerialNumber, FW_rev As String
        Dim achName As String = String.Empty

        ' An empty list here leaves the printer box empty and RefreshMe shows the document's
        ' default printer.
        For Each strPrinters As String In PrinterSettings.InstalledPrinters
            CmB_PrinterSel.Items.Add(strPrinters)
        Next

        ' Setting the combo boxes in RefreshMe raises their SelectedIndexChanged handlers, which
        ' call RefreshMe again. The nesting ends because setting an index that is already selected
        ' raises no event.
        RefreshMe()

        Dim Report_TMP As String = "Solrerex Configuration Report" & vbNewLine
        SerialNumber = General.USB_Ctrl_Trans("C00343BC02FD10", Nothing)
        Report_TMP = Report_TMP + "Serial No.: " + SerialNumber + vbNewLine
        FW_rev = General.USB_Ctrl_Trans("C00331CE01FE02", Nothing)
        Report_TMP = Report_TMP + "Firmware Revision: " + FW_rev + vbNewLine
        Report_TMP = Report_TMP + vbNewLine
        Report_TMP = Report_TMP + "Hardware Settings" + vbNewLine
        ' CBool of a CheckState gives False only for Unchecked. Checked and Indeterminate both
        ' print as True.
        Report_TMP = Report_TMP + "Multiplexer: " + CStr(CBool(Main_Cfg.ChkBox_Mux.CheckState)) + vbNewLine
        Report_TMP = Report_TMP + "High-Voltage Module: " + CStr(CBool(Main_Cfg.ChkBox_HVM.CheckState)) + vbNewLine
        If Main_Cfg.ChkBox_Clock.Checked Then
            achName = "external 32kHz oscillator"
        Else
            achName = "derived from internal clock"
        End If
        Report_TMP = Report_TMP + "Real-Time-Clock Source: " + achName + vbNewLine
        Report_TMP = Report_TMP + "System Dead-Time: " + Main_Cfg.lbl_deadtime.Text + vbNewLine
        ' achName is reused across sections. If neither button is checked, the text from the
        ' section before is printed.
        If Main_Cfg.RBut_Mem1.Checked = True Then
            achName = "512 kByte SRAM"
        End If
        If Main_Cfg.RBut_Mem2.Checked = True Then
            achName = "1024 kByte SRAM"
        End If
        Report_TMP = Report_TMP + "Installed Memory: " + achName + vbNewLine
        If Main_Cfg.RBut_ExtRM1.Checked = True Then
            achName = "Total Rate"
        End If
        If Main_Cfg.RBut_ExtRM2.Checked = True Then
            achName = "Position Rate"
        End If
        Report_TMP = Report_TMP + "External Rate-Meter displaying: " + achName + vbNewLine
        Report_TMP = Report_TMP + "Internal Rate-Averaging: " + Main_Cfg.lbl_RateAvg.Text + vbNewLine
        Report_TMP = Report_TMP + vbNewLine
        Report_TMP = Report_TMP + "High-Voltage Module" + vbNewLine
        Report_TMP = Report_TMP + "High-Voltage Maximum: " + Main_Cfg.lbl_hvm_max.Text + vbNewLine
        Report_TMP = Report_TMP + "Smallest High-Voltage Step: " + Main_Cfg.lbl_hv_step.Text + vbNewLine
        Report_TMP = Report_TMP + vbNewLine
        Report_TMP = Report_TMP + "High-Voltage Control" + vbNewLine
        Report_TMP = Report_TMP + "Type of HV-Control: " + achName + vbNewLine
        Report_TMP = Report_TMP + vbNewLine

        Me.txt_useradd.Text = "User Comments: "
        Me.txt_report.Text = Report_TMP
    End Sub

    Private Sub Combo_Printer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_PrinterSel.SelectedIndexChanged
        PrintDocument1.PrinterSettings.PrinterName = CmB_PrinterSel.Text
        RefreshMe()
    End Sub

    Private Sub RefreshMe()
        CmB_PrinterSel.Text = PrintDocument1.PrinterSettings.PrinterName
        ' add all paper sizes of the selected printer to the second combobox.
        CmB_Paper.Items.Clear()
        For Each paperkind As PaperSize In
            PrintDocument1.PrinterSettings.PaperSizes
            ' Items are added in the order of PaperSizes, so that CmB_Paper.SelectedIndex can
            ' index PaperSizes directly.
            CmB_Paper.Items.Add(paperkind)
        Next
        ' reflect the current selected values on the other controls.
        CmB_Paper.Text = PrintDocument1.DefaultPageSettings.PaperSize.ToString

        ' Index 0 is "Querformat" (landscape) and 1 is "Hochformat" (portrait). This must match
        ' the test in CmB_Format_SelectedIndexChanged.
        If (PrintDocument1.DefaultPageSettings.Landscape = True) Then
            CmB_Format.SelectedIndex = 0
        Else
            CmB_Format.SelectedIndex = 1
        End If

        ' add the supported resolutions of the selected printer to the third combobox.
        CmB_Resolution.Items.Clear()
        For Each res As PrinterResolution In
            PrintDocument1.PrinterSettings.PrinterResolutions
            ' The same order rule as for paper applies to PrinterResolutions.
            CmB_Resolution.Items.Add(res)
        Next
        CmB_Resolution.Text = PrintDocument1.DefaultPageSettings.PrinterResolution.ToString
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' This is reset in BeginPrint, so preview and print each count from 1.
    ''' </summary>
    Dim page As Integer

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        '------------------------------------------------------------------------
        ' here we initialize the counter variable and document name
        '------------------------------------------------------------------------
        page = 1
        PrintDocument1.DocumentName = "Solrerex Configuration"
    End Sub

    Private Sub PrintDocument1_EndPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        '------------------------------------------------------------------------
        ' this event is fired when printing of the document has finished.
        '------------------------------------------------------------------------

        ' here, we show a message box only when we *actually* want to
        ' show the document that has just been printed.  If we're showing
        ' a Preview, we don't want to show this.
        If PrintPreviewDialog1.Visible = False Then
            MessageBox.Show(PrintDocument1.DocumentName & " has been printed successfully!")
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        '------------------------------------------------------------------------
        ' here's the actual page where the PrintEngine calls this event whenever
        ' it's time to construct a page.
        '------------------------------------------------------------------------

        ' some values to use...
        Dim rndRand As New Random
        Dim penBlack As New Pen(Color.Black, 1)

        Dim objGraphics As Graphics = e.Graphics
        Dim intCurrentPageNumber As Integer = 0

        ' This is read on every page, so each page is stamped with its own render time.
        Dim PrintJobStartDateTime As DateTime = Now()

        objGraphics.PageUnit = GraphicsUnit.Millimeter

        Select Case e.PageSettings.PrinterSettings.PrintRange

            Case PrintRange.SomePages
                ' For example, FromPage 3 on the first call gives page 3. Pages 3, 4, 5 are
                ' rendered when ToPage is 5.
                intCurrentPageNumber = page + e.PageSettings.PrinterSettings.FromPage - 1

            Case PrintRange.AllPages
                intCurrentPageNumber = page

        End Select

        Dim Object_StringFormat As New StringFormat()
        Dim MyRecF As New RectangleF()
        MyRecF = e.MarginBounds
        ' MarginBounds is in hundredths of an inch, which is the Display unit on a printer, so the
        ' rectangle lands on the margins.
        objGraphics.PageUnit = GraphicsUnit.Display
        ' Every page draws the same text from its start. Lines that do not fit inside the margins
        ' are not carried to a later page.
        Using fntReport As New Font("Arial", 5, FontStyle.Regular, GraphicsUnit.Millimeter)
            objGraphics.DrawString(Me.txt_report.Text + Me.txt_useradd.Text, fntReport, Brushes.Black, MyRecF)
        End Using
        ' This is switched back so the date is placed 10 mm right and 10 mm down in the page's
        ' drawing area.
        objGraphics.PageUnit = GraphicsUnit.Millimeter
        Using fntDate As New Font("Arial", 4, FontStyle.Bold, GraphicsUnit.Millimeter)
            objGraphics.DrawString("Date : " & PrintJobStartDateTime.ToString, fntDate, Brushes.Red, 10, 10)
        End Using
        penBlack.Dispose()

        page += 1
        Select Case e.PageSettings.PrinterSettings.PrintRange

            Case PrintRange.SomePages
                If intCurrentPageNumber < e.PageSettings.PrinterSettings.ToPage Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If

            Case PrintRange.AllPages
                ' page is already incremented, so it is 2 after the first page and AllPages always
                ' yields one page.
                If page < 2 Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If

        End Select

    End Sub

    Private Sub CmB_Paper_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Paper.SelectedIndexChanged
        ' This relies on the order of items set in RefreshMe.
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes(CmB_Paper.SelectedIndex)
    End Sub

    Private Sub CmB_Format_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Format.SelectedIndexChanged
        ' RefreshMe is called because a change of orientation may change what the printer reports.
        PrintDocument1.DefaultPageSettings.Landscape = (CmB_Format.SelectedIndex = 0)
        RefreshMe()
    End Sub

    Private Sub CmB_Resolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Resolution.SelectedIndexChanged
        PrintDocument1.DefaultPageSettings.PrinterResolution = PrintDocument1.PrinterSettings.PrinterResolutions(CmB_Resolution.SelectedIndex)
    End Sub

    Private Sub cmd_printersetup_Click(sender As Object, e As EventArgs) Handles cmd_printersetup.Click
        ' show the printer- setup dialog. The properties of PrintDocument1 will be passed to the dialog.
        ' if the user clicks ok, the pd properties will be changed.
        PrintDialog1.ShowDialog()
        ' reflect the changes on the controls of this form.
        RefreshMe()
    End Sub

    Private Sub cmd_pagelayout_Click(sender As Object, e As EventArgs) Handles cmd_pagelayout.Click
        Dim marginsBefore As Margins = CType(PageSetupDialog1.PageSettings.Margins.Clone(), Margins)
        ' on a metric locale, scale the margins by 2.54 before showing the page- setup dialog.
        If System.Globalization.RegionInfo.CurrentRegion.IsMetric Then
            PageSetupDialog1.PageSettings.Margins.Left *= 2.54
            PageSetupDialog1.PageSettings.Margins.Top *= 2.54
            PageSetupDialog1.PageSettings.Margins.Right *= 2.54
            PageSetupDialog1.PageSettings.Margins.Bottom *= 2.54
        End If
        ' show the page- setup dialog. The properties of PrintDocument1 will be passed to the dialog.
        ' if the user clicks ok, the pd properties will be changed.
        If PageSetupDialog1.ShowDialog() <> DialogResult.OK Then
            PageSetupDialog1.PageSettings.Margins = marginsBefore
        End If
        ' reflect the changes on the controls of this form.
        RefreshMe()
    End Sub

    Private Sub cmd_preview_Click(sender As Object, e As EventArgs) Handles cmd_preview.Click
        ' This is set before ShowDialog so the preview opens maximized.
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        ' show a maximized window of the print preview dialog.
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub cmd_print_Click(sender As Object, e As EventArgs) Handles cmd_print.Click
        ' print the document.
        PrintDocument1.Print()
    End Sub

    Private Sub txt_useradd_Validated(sender As Object, e As EventArgs) Handles txt_useradd.Validated

    End Sub

End Class
