' Provides a dialog for reading and writing single bytes of a serial memory over USB control
' transfers. Each transfer is built as a hex string and passed to USB_Ctrl_Trans. Key filters on
' the address and data boxes admit only hex digits and backspace, and Enter moves focus to the
' matching read or write button. Every transfer handler does nothing unless DEV_FLG is True. The
' test button writes, then reads back a fixed address and reports whether it holds "30".
Option Explicit On

Imports usb_lib_dotnet

Public Class Memory


    Private Sub txt_addr_rd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_addr_rd.KeyPress
        Select Case Asc(e.KeyChar)
            ' Hex digits 0-9, A-F and a-f fall through unhandled, so the TextBox accepts them; any
            ' other key except backspace and Enter is dropped.
            Case 48 To 57, 65 To 70, 97 To 102
            Case 8
            ' nothing to do...
            Case 13
                cmd_read.Focus()
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub cmd_read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_read.Click
        Dim Readback_Byte As String
        Dim USB_Setup As String

        If DEV_FLG = True Then
            txt_Byte.Text = ""
            ' The typed address is left-padded to four hex digits, so "1A" becomes "001A"; a
            ' longer entry is sent as is.
            USB_Setup = "C00345" & "BA" & txt_addr_rd.Text.PadLeft(4, "0") & "01"
            Readback_Byte = USB_Ctrl_Trans(USB_Setup)

            ' Only a reply of exactly two characters, one hex byte, is shown; any other reply
            ' leaves the box empty as cleared above.
            If Readback_Byte.Length = 2 Then
                txt_Byte.Text = Readback_Byte
            End If
        End If
    End Sub

    Private Sub cmd_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_write.Click
        Dim USB_Data As String
        Dim USB_Setup As String
        Dim Byte_tmp1 As String
        Dim Byte_tmp2 As String

        If DEV_FLG = True Then
            Byte_tmp1 = txt_addr_wr.Text.PadLeft(4, "0")
            ' Only the last two characters of the data box are sent, so "1F3" sends "F3"; a single
            ' character is sent alone.
            Byte_tmp2 = Microsoft.VisualBasic.Right(xfer_Byte.Text, 2)
            'eprom write
            USB_Data = Byte_tmp1 & Byte_tmp2
            USB_Setup = "4004" & "95" & "6A" & "02" & "FD" & "03"
            USB_Ctrl_Trans(USB_Setup, USB_Data)
        End If
    End Sub

    Private Sub xfer_Byte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles xfer_Byte.KeyPress
        Select Case Asc(e.KeyChar)
            Case 48 To 57, 65 To 70, 97 To 102
            Case 8
            ' nothing to do...
            Case 13
                cmd_write.Focus()

            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub cmd_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Test.Click
        'eeprom part
        Dim USB_Data As String
        Dim USB_Setup As String
        Dim Readback_Byte As String


        If DEV_FLG = True Then

            USB_Setup = "4004" & "95" & "6A" & "02" & "FD" & "03"
            USB_Data = "0002FF"
            Readback_Byte = USB_Ctrl_Trans(USB_Setup, USB_Data)

            USB_Setup = "4002B04F01FE00"
            Readback_Byte = USB_Ctrl_Trans(USB_Setup)

            'eeprom read
            USB_Setup = "C00345" & "BA" & "000201"
            Readback_Byte = USB_Ctrl_Trans(USB_Setup)

            ' A reply other than two characters ends the test without any message.
            If Readback_Byte.Length = 2 Then
                If Readback_Byte = "30" Then
                    MsgBox("Test successfull!", MsgBoxStyle.OkOnly, " Serial-Memory Test")
                Else
                    Beep()
                    MsgBox("Error with Byte: " & Readback_Byte, MsgBoxStyle.OkOnly, " Serial-Memory Test")
                End If

            End If

        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Fill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Fill.Click
        'eeprom part
        Dim USB_Data As String
        Dim USB_Setup As String

        If DEV_FLG = True Then
            'eeprom write
            USB_Setup = "4004" & "95" & "6A" & "03" & "FC" & "01"
            ' Unlike the single-byte write, the data box text goes out untrimmed.
            USB_Ctrl_Trans(USB_Setup, xfer_Byte.Text)
        End If

    End Sub

End Class
