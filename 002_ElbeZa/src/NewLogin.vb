Public Class NewLogin


    Private Sub cmd_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_ok.Click
        Dim enc_str, to_enc_str As String
        Dim enc_pwd As String = Nothing
        ' A mismatch leaves New_Pwd and the device untouched.
        If txt_PwdNew.Text = txt_PwdConf.Text Then
            ElbeZa.General.New_Pwd = txt_PwdConf.Text
            ' Passwords shorter than two characters are refused before any device write.
            If Len(ElbeZa.General.New_Pwd) > 1 Then
                enc_pwd = ElbeZa.General.EncodeStr(ElbeZa.General.New_Pwd, "Borimgrantisluda")
            Else
                MsgBox("Password too short!", , " Invalid Password")
                Exit Sub
            End If

            enc_str = ElbeZa.General.char_to_hex(enc_pwd)
            'Write the password
            to_enc_str = "4004966901FE10"
            Dim stored As Boolean = ElbeZa.General.USB_Ctrl_Trans(to_enc_str, enc_str) = ElbeZa.General.USBMsg_Ok

            'Enable the USB communication 
            to_enc_str = "4004956A01FE01"
            ' The flag is set only when both entries match and the device took both writes.
            If stored And ElbeZa.General.USB_Ctrl_Trans(to_enc_str, "01") = ElbeZa.General.USBMsg_Ok Then
                ElbeZa.General.PWD_FLG = True
                Me.Close()
            Else
                MsgBox("Password could not be stored!", , " New Password")
            End If

        Else

            MsgBox("Verification failed!", , " Password Mismatch")
        End If
    End Sub

    Private Sub cmd_esc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_esc.Click
        Me.Close()
    End Sub
End Class
