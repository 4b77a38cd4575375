Imports Solrerex_Applic
Imports Solrerex_Applic.Basic_Routines

Public Class StartTests

    <Fact>
    Public Sub MdiMain_StartsInDemoModeWithPsd1Window()
        ' Without a device file Main001 starts in demo mode.
        Dim main As MdiMain = Main001()
        Assert.False(DEV_FLG)
        Assert.Equal("Running in DEMO-Mode! ", main.TSS_lbl_info.Text)
        Assert.Contains(main.MdiChildren, Function(c) c.Text.StartsWith("Acquired Data: PSD1"))
    End Sub

    <Fact>
    Public Sub Main_Cfg_OpensWithItsDialogs()
        ' The form is ElbeZa's default instance, shown directly without the Main002 setup.
        Dim cfg As ElbeZa.Main_Cfg = ElbeZa.My.MyProject.Forms.Main_Cfg
        cfg.Show()
        Pump()
        ' WithDialog returns True only if a new visible form opened during the click; a Nothing
        ' inspector just closes it.
        Assert.True(WithDialog(Sub() cfg.TSM_About.PerformClick(), Nothing))
        Assert.True(WithDialog(Sub() cfg.TSM_MoreParameters.PerformClick(), Nothing))
        cfg.Close()
    End Sub

    <Fact>
    Public Sub ColorDialog_SavesWhatGetIniParaReads()
        Main001()
        Dim ini As String = ini_path & "Solrerex.ini"
        ' The INI text is written back in Finally because the dialog saves into the shared file.
        Dim kept As String = IO.File.ReadAllText(ini)
        Try
            WithDialog(Sub() Solrerex_Applic.My.MyProject.Forms.DLGColor.ShowDialog(),
                       Sub(f)
                           Dim dlg As DLGColor = DirectCast(f, DLGColor)
                           ' 99 is the value the test expects Get_ini_para to read back from key
                           ' back in section COLORS.
                           dlg.NUD_BackG.Value = 99
                           dlg.ChkBox_Green.Checked = True
                           dlg.Button_Ok.PerformClick()
                       End Sub)
            Assert.Equal(99, Get_ini_para(ini, 2, "COLORS", "back", 256, -1))
            ' Checking the green box is expected to store LineCol 6 in section FIT.
            Assert.Equal(6, Get_ini_para(ini, 1, "FIT", "LineCol", 7, 0))
            ' back(1) shows that the value in memory changed as well as the file.
            Assert.Equal(99, back(1))
        Finally
            IO.File.WriteAllText(ini, kept)
        End Try
    End Sub

End Class
