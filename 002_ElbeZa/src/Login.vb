''' <summary>
''' Password gate: the Windows user name is filled in on load, and the typed password is encoded and
''' compared with HW_Pwd. The result is left in the shared PWD_FLG (True on a match, False on cancel
''' or too many failures), and the form closes either way.
''' </summary>
Public Class Login
    Private pwd_cnt As Byte
    Public Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" ( _
              ByVal lpBuffer As String, ByRef nSize As Int32) As Int32
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim buffer As String = New String(Chr(32), 50)
        Dim sizee As Int32 = 50
        ' The API writes a null-terminated name into the 50-space buffer, so the text before the
        ' first Chr(0) is the name.
        GetUserName(buffer, sizee)
        txt_user.Text = buffer.Substring(0, buffer.IndexOf(Chr(0)))
        txt_passwd.Select()
    End Sub
    Private Function GetUserName() As String
        Dim buffer As String = New String(Chr(32), 50)
        Dim sizee As Int32 = 50
        Dim TheUser As String
        GetUserName(buffer, sizee)
        TheUser = buffer.Substring(0, buffer.IndexOf(Chr(0)))
        GetUserName = TheUser
    End Function

    Private Sub Cmd_ok_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_ok.Click
        Dim Test_Pwd = ""
        Act_Pwd = txt_passwd.Text
        ' Inputs of one character or fewer skip encoding, so Test_Pwd keeps its initial value.
        If Len(Act_Pwd) > 1 Then
            Test_Pwd = EncodeStr(Act_Pwd, "<ENCODING_KEY>")
        End If
        If Test_Pwd = HW_Pwd Then
            PWD_FLG = True
            Me.Close()
        Else
            ' pwd_cnt starts at 0, so failures report 3, 2, then 1 trials left, and the fourth
            ' failure closes with PWD_FLG False.
            If pwd_cnt < 3 Then
                MsgBox("Invalid Password, try again!" & vbNewLine _
            & 3 - pwd_cnt & " trials left.", , " Login")
                txt_passwd.Focus()
                txt_passwd.Select(0, txt_passwd.Text.Length)
                pwd_cnt += 1
            Else
                PWD_FLG = False
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cmd_esc_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_esc.Click
        PWD_FLG = False
        Me.Close()
    End Sub
End Class
