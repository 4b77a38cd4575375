' Shows, builds and exchanges a 32-character device serial number over USB. Load parses the stored
' General.Cfg_SerNo, and Receive_SerNo parses a reply from General.USB_Ctrl_Trans, into the same
' text boxes, combo boxes and scrollbar. cmd_create rebuilds the four text fields from the current
' week and the chosen options, and cmd_transfer sends them to the device. All of these share one
' layout: characters 17-20 are the date, 21-24 the article, 25-28 the type digits and 29-32 the
' incremental number, stored XORed with 8465.
Option Strict On
Public Class SerialNo
    ''' <summary>
    ''' Scratch value holding each parsed field before its range check against the target control.
    ''' </summary>
    Private myInt As Integer
    Private myStrg As String


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks the device for its serial number; a reply that is not exactly 32 characters leaves the
    ''' form unchanged.
    ''' </summary>
    Private Sub Receive_SerNo()

        Dim USBbuf As String

        USBbuf = General.USB_Ctrl_Trans("C00343BC02FD10", Nothing)

        If USBbuf.Length = 32 Then
            txt_SN_date.Text = Mid(USBbuf, 17, 4)                   'Format YYWW
            txt_SN_article.Text = Mid(USBbuf, 21, 4)                'Artikel Nummer
            ' Article 0101 gives 1 (DUAL); values of 10 or more drop by ten, so 0111 also gives 1.
            myInt = CInt(Mid(USBbuf, 21, 4)) - 100                  'Solrerex Type
            If myInt >= 10 Then myInt -= 10                         'Correction Solrerex 10 Oct 07
            ' Only the upper bound is checked, so an index past the list leaves the previous
            ' selection in place.
            If myInt < cmb_dev_type.Items.Count Then cmb_dev_type.SelectedIndex = myInt
            txt_SN_type.Text = Mid(USBbuf, 25, 4)                   'TYP
            myInt = CInt(Mid(USBbuf, 25, 1))
            If myInt < cmb_gas_cfg.Items.Count Then cmb_gas_cfg.SelectedIndex = myInt '0= INT Trigger
            myInt = CInt(Mid(USBbuf, 26, 1))
            If myInt < cmb_MEM_cfg.Items.Count Then cmb_MEM_cfg.SelectedIndex = myInt '0= One SRAM HW-Installed
            myInt = CInt(Mid(USBbuf, 27, 1))
            If myInt < cmb_HV_cfg.Items.Count Then cmb_HV_cfg.SelectedIndex = myInt '0= no HV-Modul
            txt_SN_inc.Text = Mid(USBbuf, 29, 4)                    'Incremental Number
            ' XOR with 8465 undoes the encoding in cmd_create: a stored 8468 gives 5.
            myInt = CInt(Mid(USBbuf, 29, 4)) Xor 8465               'Invertieren 
            ' An out-of-range value is skipped, and the label then shows the scrollbar's unchanged
            ' value.
            If myInt <= Me.HSc_Inc_no.Maximum Then Me.HSc_Inc_no.Value = myInt
            Me.lbl_inc_no.Text = CStr(HSc_Inc_no.Value)             'Anzeigen
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' The combo lists must be filled before the stored serial selects indexes into them.
    ''' </summary>
    Private Sub SerialNo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmb_dev_type.Items.Add("Solrerex Single")
        cmb_dev_type.Items.Add("Solrerex DUAL")

        cmb_gas_cfg.Items.Add("INT Trigger")
        cmb_gas_cfg.Items.Add("EXT Trigger")

        cmb_HV_cfg.Items.Add("Without")
        cmb_HV_cfg.Items.Add("HV-Module int.")
        cmb_HV_cfg.Items.Add("HV-Module ext.")

        cmb_MEM_cfg.Items.Add("One SRAM installed")
        cmb_MEM_cfg.Items.Add("Two SRAMs installed")

        ' Sending to the device is possible only if PWD_FLG was set when the form loaded.
        cmd_transfer.Enabled = General.PWD_FLG                  'only allow can be transferred 

        If General.Cfg_SerNo.Length = 32 Then
            txt_SN_date.Text = Mid(General.Cfg_SerNo, 17, 4)                   'Format YYWW
            txt_SN_article.Text = Mid(General.Cfg_SerNo, 21, 4)                'Artikel Nummer
            myInt = CInt(Mid(General.Cfg_SerNo, 21, 4)) - 100                  'Solrerex Type
            If myInt >= 10 Then myInt -= 10                                    'Correction Solrerex 10 Oct 07
            If myInt < cmb_dev_type.Items.Count Then cmb_dev_type.SelectedIndex = myInt
            txt_SN_type.Text = Mid(General.Cfg_SerNo, 25, 4)                   'TYP
            myInt = CInt(Mid(General.Cfg_SerNo, 25, 1))
            If myInt < cmb_gas_cfg.Items.Count Then cmb_gas_cfg.SelectedIndex = myInt '0= INT Trigger
            myInt = CInt(Mid(General.Cfg_SerNo, 26, 1))
            If myInt < cmb_MEM_cfg.Items.Count Then cmb_MEM_cfg.SelectedIndex = myInt '0= One SRAM HW-Installed
            ' Here the HV digit is read as hexadecimal, so A-F give 10-15 and fail the count
            ' check.
            myInt = Convert.ToByte(Mid(General.Cfg_SerNo, 27, 1), 16)
            If myInt < cmb_HV_cfg.Items.Count Then cmb_HV_cfg.SelectedIndex = myInt '0= no HV-Modul
            txt_SN_inc.Text = Mid(General.Cfg_SerNo, 29, 4)                    'Incremental Number
            myInt = CInt(Mid(General.Cfg_SerNo, 29, 4)) Xor 8465               'Bit-Config got inverted
            If myInt <= Me.HSc_Inc_no.Maximum Then Me.HSc_Inc_no.Value = myInt
            Me.lbl_inc_no.Text = CStr(HSc_Inc_no.Value)

        End If
    End Sub

    Private Sub cmd_receive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_receive.Click
        Receive_SerNo()
    End Sub

    Private Sub cmd_create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_create.Click

        Dim d As Date
        Dim yr, wkno As Integer

        d = Now
        yr = Year(d)

        ' Counts the Sunday boundaries crossed since 1 January, plus one, so 1 January itself is
        ' week 01.
        wkno = CInt(DateDiff(DateInterval.WeekOfYear, CDate("1/1/" & yr), d, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) + 1

        ' Takes the last two digits of a four-digit year, giving YYWW.
        txt_SN_date.Text = Mid(CStr(yr), 3, 2).PadLeft(2, "0"c) & CStr(wkno).PadLeft(2, "0"c)

        txt_SN_article.Text = Format(100 + (cmb_dev_type.SelectedIndex), "0000")
        ' Trigger goes to thousands, memory to hundreds, HV to tens (digits 25-27, as read back); e.g. 1, 0, 2 gives "1020".
        txt_SN_type.Text = Format((cmb_gas_cfg.SelectedIndex * 1000) + (cmb_MEM_cfg.SelectedIndex * 100) + (cmb_HV_cfg.SelectedIndex * 10), "0000")

        ' Reads the label, not the scrollbar; 5 Xor 8465 gives 8468, stored as "8468".
        txt_SN_inc.Text = Format(CInt(lbl_inc_no.Text) Xor 8465, "0000")       'Bitmuster invertieren!!!

    End Sub

    Private Sub cmd_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Disposes the form rather than closing it, ending its use.
        Me.Dispose()
    End Sub

    Private Sub HSc_Inc_no_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HSc_Inc_no.Scroll
        ' Keeps the label in step with the scrollbar, since cmd_create takes the number from the
        ' label.
        Me.lbl_inc_no.Text = CStr(HSc_Inc_no.Value)
    End Sub

    Private Sub cmd_transfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_transfer.Click

        Dim USBbuf As String

        ' Sixteen zeros plus the four fields make 32 characters only when each field holds exactly
        ' four characters.
        USBbuf = "0000000000000000" + txt_SN_date.Text + txt_SN_article.Text + txt_SN_type.Text + txt_SN_inc.Text

        ' The device's reply is not used.
        General.USB_Ctrl_Trans("4004966902FD10", USBbuf)

    End Sub

End Class
