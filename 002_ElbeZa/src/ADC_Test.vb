''' <summary>
''' A dialog that sends sampling-timer values for channels 14 and 15 through General.USB_Ctrl_Trans
''' and reads channel 14 back. The scrollbars hold the values, and the config button sends each one
''' as four hex digits. Reading first gets a four-character hex length, then fetches and discards
''' 64-byte blocks, then fetches the remainder and shows its tail.
''' </summary>
Public Class ADC_Test

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub cmd_SR_Cfg_Click(sender As Object, e As EventArgs) Handles cmd_SR_Cfg.Click
        Dim Data_tx As String
        Dim SR_Timer As String

        ' The value is padded to four hex digits; for example, 300 becomes "12C" and then "012C".
        SR_Timer = Hex(HSc_SR_Ch14.Value).PadLeft(4, "0")
        Data_tx = "400450AF01FE02"
        General.USB_Ctrl_Trans(Data_tx, SR_Timer)

        SR_Timer = Hex(HSc_SR_Ch15.Value).PadLeft(4, "0")
        Data_tx = "400450AF02FD02"
        General.USB_Ctrl_Trans(Data_tx, SR_Timer)
    End Sub

    Private Sub HSc_SR_Ch14_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_SR_Ch14.Scroll
        lbl_Sampling_Ch14.Text = HSc_SR_Ch14.Value & " s"
    End Sub

    Private Sub HSc_SR_Ch15_Scroll(sender As Object, e As ScrollEventArgs) Handles HSc_SR_Ch15.Scroll
        lbl_Sampling_Ch15.Text = HSc_SR_Ch15.Value & " s"
    End Sub

    Private Sub cmd_read_14_Click(sender As Object, e As EventArgs) Handles cmd_read_14.Click
        Dim Data_rx As String
        Dim Data_tx As String
        Dim Data_rx_len As Integer

        Dim Data_buf_16 As String
        Dim buf_len As Integer
        Dim buf_hex As String

        Data_tx = "C003906F01FE02"
        Data_rx = General.USB_Ctrl_Trans(Data_tx, Nothing)

        ' Only a four-character reply is parsed as a length; any other reply leaves the labels
        ' unchanged.
        If (Data_rx.Length = 4) Then

            'Display ADC-Value
            lbl_ADC_digval.Text = Data_rx

            'Retrieve Data from Buffer
            Data_rx_len = Convert.ToInt32(Data_rx, 16)

            If (Data_rx_len > 0) Then

                Dim i As Byte
                Dim num_of_blks As Byte
                ' Int gives the number of whole blocks; for example, a length of 150 gives 2
                ' blocks and leaves 22 bytes.
                num_of_blks = Int(Data_rx_len / 64)

                If (num_of_blks > 0) Then

                    'Skip 64Byte-blks
                    For i = 1 To num_of_blks Step 1

                        ' Each block's reply overwrites Data_rx, so no block data is kept.
                        Data_tx = "C003A06F01FE40"
                        Data_rx = General.USB_Ctrl_Trans(Data_tx, Nothing)
                        buf_len = buf_len + 64
                    Next
                End If

                'Retrieve data from first byte to data_len
                buf_hex = Hex(Data_rx_len - buf_len).PadLeft(2, "0")
                ' Mid keeps the last two hex digits; 150 - 128 = 22 gives "16".
                Data_buf_16 = Mid(buf_hex, buf_hex.Length - 1, 2)
                Data_tx = "C003A06F01FE" + Data_buf_16
                Data_rx = General.USB_Ctrl_Trans(Data_tx, Nothing)

                lbl_buf_len.Text = Data_rx.Length
                ' Shows at most the last eight characters of the reply.
                lbl_ADC_digval.Text = Mid(Data_rx, Math.Max(1, Data_rx.Length - 7), Data_rx.Length)
            End If
        End If
    End Sub


End Class
