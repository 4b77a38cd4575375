''' <summary>
''' Main form of the configurator: shows the hardware settings that the Printing report reads and
''' opens every dialog.
''' </summary>
Public Class Main_Cfg

    Private Sub TSM_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Print.Click
        Printing.ShowDialog()
    End Sub

    Private Sub TSM_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Exit.Click
        Me.Close()
    End Sub

    Private Sub TSM_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Login.Click
        Login.ShowDialog()
    End Sub

    Private Sub TSM_NewLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_NewLogin.Click
        NewLogin.ShowDialog()
    End Sub

    Private Sub TSM_ChgLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_ChgLogin.Click
        ChgLogin.ShowDialog()
    End Sub

    Private Sub TSM_SerialNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_SerialNo.Click
        SerialNo.ShowDialog()
    End Sub

    Private Sub TSM_Memory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Memory.Click
        Memory.ShowDialog()
    End Sub

    Private Sub TSM_ADC_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_ADC_Test.Click
        ADC_Test.ShowDialog()
    End Sub

    Private Sub TSM_DDO_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_DDO_Test.Click
        DDO_Test.ShowDialog()
    End Sub

    Private Sub TSM_PWM_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_PWM_Test.Click
        PWM_Test.ShowDialog()
    End Sub

    Private Sub TSM_MoreParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_MoreParameters.Click
        MoreParameters.ShowDialog()
    End Sub

    Private Sub TSM_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_About.Click
        About.ShowDialog()
    End Sub

End Class
