''' <summary>
''' A dialog that builds an output value from fourteen bit checkboxes, shows it in decimal and hex,
''' and sends it to the DDO with USB_Ctrl_Trans control transfers. The shared field out_dat is
''' changed only by toggling or inverting bits. Every change goes through out_data_chged, which
''' disables the output button. The user must latch the value first, which enables the button again.
''' Pressing and releasing that button then send two different commands. On load the form reads a
''' mode answer, and when that answer is two characters long it shows the answer's two low bits and
''' locks bits 11 to 13.
''' </summary>
Public Class DDO_Test

    ' data to be written to DDO
    Dim out_dat As Integer

    Private Sub cmd_esc_Click(sender As Object, e As EventArgs) Handles cmd_esc.Click

        ' The result is set before the closing command is sent and the form is disposed, so the
        ' caller sees Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        USB_Ctrl_Trans("4001916E01FE00", Nothing)
        Me.Dispose()
    End Sub


    Private Sub cmd_latch_Click(sender As Object, e As EventArgs) Handles cmd_latch.Click

        ' Hex gives at least one digit and PadLeft makes it at least four, then Mid from length-3
        ' keeps the last four: 5 gives "0005", while an inverted -1 gives "FFFFFFFF" and is cut to
        ' "FFFF", the digits sent with the latch command.
        Dim s_dat As String = Hex(out_dat).PadLeft(4, "0"c)
        s_dat = Mid(s_dat, s_dat.Length - 3, s_dat.Length)

        ' latch new data at DDO
        USB_Ctrl_Trans("4004C03F01FE02", s_dat)

        ' Output is allowed only after a latch, because out_data_chged disables this button again
        ' whenever the value changes.
        cmd_out.Enabled = True

    End Sub


    Private Sub DDO_Test_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim S_Ans As String

        ' read out current resolution mode
        S_Ans = USB_Ctrl_Trans("4001906F01FE00", Nothing)
        cmd_out.Enabled = False

        S_Ans = USB_Ctrl_Trans("C003B04F01FE01", Nothing)

        ' Only a two-character answer is treated as a mode; any other length leaves bits 11 to 13
        ' usable.
        If S_Ans.Length = 2 Then
            lbl_mode.Text = "Mode: " + S_Ans
            ' For answer "03", A0 is 3 Mod 2 = 1 and A1 is Int(3/2) Mod 2 = 1; for "02" they are 0
            ' and 1.
            lbl_A0.Text = "A0: " + CStr(CDbl(S_Ans) Mod 2)
            lbl_A1.Text = "A1: " + CStr(Int(CDbl(S_Ans) / 2) Mod 2)

            ' disable usage of bits with enhanced resolution
            ChkBit11.Enabled = False
            ChkBit12.Enabled = False
            ChkBit13.Enabled = False

        Else
            ChkBit11.Enabled = True
            ChkBit12.Enabled = True
            ChkBit13.Enabled = True
        End If

    End Sub

    Private Sub out_data_chged()
        ' Runs after every change to out_dat and refreshes both labels with the same
        ' last-four-digit cut as the latch.
        lbl_DecVal.Text = "Decimal: " + CStr(out_dat)
        Dim s_hex As String = Hex(out_dat).PadLeft(4, "0"c)
        lbl_HexVal.Text = "Hexadecimal: 0x" + Mid(s_hex, s_hex.Length - 3, s_hex.Length)
        cmd_out.Enabled = False
    End Sub


    '---------------------------
    ' EVENT HANDLERS FOR CHECKBOXES
    '---------------------------

    Private Sub ChkBox0_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit0.CheckedChanged
        ' Xor makes checking and unchecking undo each other; the handlers below follow the same
        ' pattern with powers of two up to 8192 for bit 13, and after an inversion they still flip
        ' single bits of the inverted value.
        out_dat = out_dat Xor 1
        out_data_chged()
    End Sub

    Private Sub ChkBox1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit1.CheckedChanged
        out_dat = out_dat Xor 2
        out_data_chged()
    End Sub

    Private Sub ChkBox2_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit2.CheckedChanged
        out_dat = out_dat Xor 4
        out_data_chged()
    End Sub

    Private Sub ChkBox3_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit3.CheckedChanged
        out_dat = out_dat Xor 8
        out_data_chged()
    End Sub

    Private Sub ChkBox4_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit4.CheckedChanged
        out_dat = out_dat Xor 16
        out_data_chged()
    End Sub

    Private Sub ChkBox5_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit5.CheckedChanged
        out_dat = out_dat Xor 32
        out_data_chged()
    End Sub

    Private Sub ChkBox6_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit6.CheckedChanged
        out_dat = out_dat Xor 64
        out_data_chged()
    End Sub

    Private Sub ChkBox7_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit7.CheckedChanged
        out_dat = out_dat Xor 128
        out_data_chged()
    End Sub

    Private Sub ChkBox8_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit8.CheckedChanged
        out_dat = out_dat Xor 256
        out_data_chged()
    End Sub

    Private Sub ChkBox9_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit9.CheckedChanged
        out_dat = out_dat Xor 512
        out_data_chged()
    End Sub

    Private Sub ChkBox10_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit10.CheckedChanged
        out_dat = out_dat Xor 1024
        out_data_chged()
    End Sub

    Private Sub ChkBox11_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit11.CheckedChanged
        out_dat = out_dat Xor 2048
        out_data_chged()
    End Sub

    Private Sub ChkBox12_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit12.CheckedChanged
        out_dat = out_dat Xor 4096
        out_data_chged()
    End Sub

    Private Sub ChkBox13_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBit13.CheckedChanged
        out_dat = out_dat Xor 8192
        out_data_chged()
    End Sub

    Private Sub cmd_GetRes_Click(sender As Object, e As EventArgs) Handles cmd_GetRes.Click
        Dim i As Byte
        Dim S_Ans As String

        ' read out current resolution mode
        S_Ans = USB_Ctrl_Trans("C003B04F01FE01", Nothing)

        If S_Ans.Length = 2 Then
            lbl_mode.Text = "Mode: " + S_Ans
            ' Decodes the mode as on load, but with CInt, and unlike load it leaves the bit
            ' checkboxes' enabled state as it is.
            lbl_A0.Text = "A0: " + CStr(CInt(S_Ans) Mod 2)
            lbl_A1.Text = "A1: " + CStr(Int(CInt(S_Ans) / 2) Mod 2)

            For i = 0 To CByte(S_Ans)
                ' do nothing
            Next

        Else
            For i = 11 To 13

            Next
        End If

    End Sub

    Private Sub cmd_out_KeyDown(sender As Object, e As KeyEventArgs) Handles cmd_out.KeyDown
        ' Pressing the output button by key or mouse sends this command, and releasing it sends
        ' the one in the matching Up handler.
        USB_Ctrl_Trans("4001A05F01FE00", Nothing)
    End Sub

    Private Sub cmd_out_KeyUp(sender As Object, e As KeyEventArgs) Handles cmd_out.KeyUp
        USB_Ctrl_Trans("4001A05F02FD00", Nothing)
    End Sub

    Private Sub cmd_out_MouseDown(sender As Object, e As MouseEventArgs) Handles cmd_out.MouseDown
        USB_Ctrl_Trans("4001A05F01FE00", Nothing)
    End Sub

    Private Sub cmd_out_MouseUp(sender As Object, e As MouseEventArgs) Handles cmd_out.MouseUp
        USB_Ctrl_Trans("4001A05F02FD00", Nothing)
    End Sub

    Private Sub ChkBox_InvOut_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBox_InvOut.CheckedChanged
        ' Not flips all 32 bits, so out_dat turns negative, e.g. 0 becomes -1, unless bits 11 to 13
        ' are disabled, in which case only bits 0 to 10 are kept.
        out_dat = If(ChkBit11.Enabled, Not out_dat, (Not out_dat) And &H7FF)
        out_data_chged()
    End Sub

    Private Sub cmd_out_Click(sender As Object, e As EventArgs) Handles cmd_out.Click
        ' A click sends the release command and then the press command, the second only when the
        ' first answers USBMsg_Ok.
        If USB_Ctrl_Trans("4001A05F02FD00", "") = USBMsg_Ok Then
            If USB_Ctrl_Trans("4001A05F01FE00", "") = USBMsg_Ok Then
            End If
        End If
    End Sub
End Class
