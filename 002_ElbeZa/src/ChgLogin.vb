Public Class ChgLogin
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim enc_pwd As String = Nothing
        Dim hex_pwd As String

        If txt_OldPwd.Text = Act_Pwd Then
            New_Pwd = txt_NewPwd.Text

            ' encrypt new password
            ' Login encodes only passwords of two or more characters, so shorter ones are refused
            ' before any device write.
            If Len(New_Pwd) > 1 Then
                enc_pwd = EncodeStr(New_Pwd, "<PASSWORD_KEY>")
            Else
                MsgBox("Password too short!", , " Invalid Password")
                Exit Sub
            End If

            ' to hex string for disply and interface
            hex_pwd = char_to_hex(enc_pwd)

            If USB_Ctrl_Trans("4004966901FE10", hex_pwd) = USBMsg_Ok Then
                PWD_FLG = True
                Close()
            Else
                MsgBox("Password could not be changed!", , " Change Password")
                PWD_FLG = False
            End If
        Else
            MsgBox("Old Password invalid!", , " Change Password")
        End If
        ' Every path except Cancel reaches here, so DialogResult is OK even after a failure;
        ' PWD_FLG, not DialogResult, shows whether the device accepted the change.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
