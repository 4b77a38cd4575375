''' <summary>
''' A dialog that reads two PWM channel values from a USB-attached device into two horizontal scroll
''' bars and writes each new scroll position back to the device. On load, read_pwm_val asks the
''' device for a minimum shared by both bars and for each channel's current value. PWM1_Prev_Val and
''' PWM2_Prev_Val then hold the last value the device accepted. On each scroll, the value goes out
''' as four hex digits through General.USB_Ctrl_Trans; on success the label and saved value update,
''' otherwise the bar snaps back. Cancel sends one more command and closes the dialog only if the
''' device acknowledges it.
''' </summary>
Public Class PWM_Test
    Dim PWM1_Prev_Val As Integer
    Dim PWM2_Prev_Val As Integer

    Private Sub PWM_Test_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        read_pwm_val()
        ' These are saved after the read so that a failed first scroll can restore the value the
        ' device reported.
        PWM1_Prev_Val = HSc_PWM1.Value
        PWM2_Prev_Val = HSc_PWM2.Value
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Dim Str_Tx As String

        ' выключим ПВМ
        Str_Tx = "4001609F02FD00"
        ' If the transfer does not return USBMsg_Ok, the dialog stays open and DialogResult is
        ' left unset.
        If General.USB_Ctrl_Trans(Str_Tx, Nothing) = USBMsg_Ok Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If

    End Sub
    Private Sub Read_Click(sender As Object, e As EventArgs) Handles Read.Click
        read_pwm_val()
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ' ===============================================================================================================================================================================================
    Private Sub write_pwm_val()
    End Sub
    Private Sub read_pwm_val()
        Dim Str_Tx, Str_Rx As String
        Dim N As Byte
        Dim Val As Integer

        ' производительность событий
        Str_Tx = "C003756A01FE02"
        Str_Rx = General.USB_Ctrl_Trans(Str_Tx, Nothing)
        ' The last two characters of the command, "02", are parsed as hex and doubled, so 2 bytes
        ' mean a 4-character reply is expected. A reply of any other length, or the no-hardware
        ' message, leaves the bars unchanged.
        N = Convert.ToByte(Mid("C003756A01FE02", 13, 2), 16) * 2  ' ожидаемая длина ответа, 2 символа на байт
        If (Str_Rx <> USBMsg_NoHW) And (Str_Rx.Length = N) Then
            ' The first four reply characters are read as hex, so "0064" gives 100, and the same
            ' minimum is applied to both bars.
            HSc_PWM1.Minimum = Convert.ToInt32(Mid(Str_Rx, 1, 4), 16)
            HSc_PWM2.Minimum = HSc_PWM1.Minimum
        End If

        Str_Tx = "C003718E01FE02"
        Str_Rx = General.USB_Ctrl_Trans(Str_Tx, Nothing)
        N = Convert.ToByte(Mid("C003718E01FE02", 13, 2), 16) * 2  ' ожидаемая длина ответа, 2 символа на байт
        If (Str_Rx <> USBMsg_NoHW) And (Str_Rx.Length = N) Then
            Val = Convert.ToInt32(Mid(Str_Rx, 1, 4), 16)
            ' A reported value below the minimum is clamped to it, because assigning a ScrollBar
            ' Value below Minimum throws.
            If HSc_PWM1.Minimum > Val Then
                HSc_PWM1.Value = HSc_PWM1.Minimum
            Else
                HSc_PWM1.Value = Val
            End If

            lbl_PWM1.Text = HSc_PWM1.Value
        End If

        ' This repeats the channel 1 read for the second channel, clamping against
        ' HSc_PWM2.Minimum.
        Str_Tx = "C003718E02FD02"
        Str_Rx = General.USB_Ctrl_Trans(Str_Tx, Nothing)
        N = Convert.ToByte(Mid("C003718E02FD02", 13, 2), 16) * 2  ' ожидаемая длина ответа, 2 символа на байт
        If (Str_Rx <> USBMsg_NoHW) And (Str_Rx.Length = N) Then
            Val = Convert.ToInt32(Mid(Str_Rx, 1, 4), 16)
            If HSc_PWM2.Minimum > Val Then
                HSc_PWM2.Value = HSc_PWM2.Minimum
            Else
                HSc_PWM2.Value = Val
            End If

            lbl_PWM2.Text = HSc_PWM2.Value
        End If

    End Sub
    Private Sub HSc_PWM1_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_PWM1.Scroll
        Dim Str_Data As String
        Dim Str_Tx As String

        ' The value is sent as four hex digits, so 300 becomes "12C" and then "012C".
        Str_Data = Hex(HSc_PWM1.Value).PadLeft(4, "0"c)
        Str_Tx = "4004758A01FE02"

        If General.USB_Ctrl_Trans(Str_Tx, Str_Data) = USBMsg_Ok Then
            lbl_PWM1.Text = HSc_PWM1.Value.ToString
            PWM1_Prev_Val = HSc_PWM1.Value
            Exit Sub  ' все отлично
        End If

        ' Falls back to the last value the device accepted, saved on load and after each
        ' successful write.
        HSc_PWM1.Value = PWM1_Prev_Val
    End Sub
    Private Sub HSc_PWM2_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_PWM2.Scroll
        Dim Str_Data As String
        Dim Str_Tx As String

        Str_Data = Hex(HSc_PWM2.Value).PadLeft(4, "0"c)
        Str_Tx = "4004758A02FD02"

        If General.USB_Ctrl_Trans(Str_Tx, Str_Data) = USBMsg_Ok Then
            lbl_PWM2.Text = HSc_PWM2.Value.ToString
            PWM2_Prev_Val = HSc_PWM2.Value
            Exit Sub  ' все отлично
        End If

        HSc_PWM2.Value = PWM2_Prev_Val
    End Sub

End Class
