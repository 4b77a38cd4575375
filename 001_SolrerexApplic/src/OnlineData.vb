''' <summary>
''' Dialog for choosing automatic or manual data refresh and, for automatic, the refresh interval.
''' On load it reads the main window's timer interval and the shared DAT_FLG, and shows the interval
''' on a trackbar in steps of 10 ms. Radio clicks change DAT_FLG at once, and the checked-changed
''' handlers toggle the main toolbar's refresh button. OK applies the choice to the main window's
''' timer and toolbar and writes it to the ini file; Cancel restores DAT_FLG to its value at load.
''' </summary>
Public Class OnlineData


    Private Ref_Rate As Integer
    Private Start_DAT_FLG As Boolean

    Private Sub OnlineData_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '**********************************
        Ref_Rate = MdiMain.Timer_Refresh.Interval
        ' Kept so Cancel can undo the DAT_FLG changes that the radio clicks make before OK.
        Start_DAT_FLG = DAT_FLG
        ' The trackbar holds the interval divided by 10, e.g. a 500 ms timer gives the value 50.
        TB_RefRate.Value = CInt((Ref_Rate / 10))  'Scroll.Interval'.Value
        lbl_RefRate.Text = "Refresh-Rate: " & Ref_Rate.ToString & " msec."       'Timer.Interval.Tostring
        If DAT_FLG = True Then
            RBut_Manu.Checked = True
            GBox_RefRate.Enabled = False
        Else
            RBut_Auto.Checked = True
            GBox_RefRate.Enabled = True
        End If
    End Sub

    Private Sub RBut_Auto_Click(sender As Object, e As System.EventArgs) Handles RBut_Auto.Click
        '******************************************
        DAT_FLG = False
        GBox_RefRate.Enabled = True
    End Sub
    Private Sub RBut_Manu_Click(sender As Object, e As System.EventArgs) Handles RBut_Manu.Click
        '*******************************************
        If DEV_FLG = True Then
            ' DAT_FLG only turns True when DEV_FLG is set, but the interval box is disabled either
            ' way.
            DAT_FLG = True
        End If
        GBox_RefRate.Enabled = False
    End Sub
    Private Sub RBut_Manu_CheckedChanged(sender As Object, e As System.EventArgs) Handles RBut_Manu.CheckedChanged
        '********************************************************************************************************
        MdiMain.TSB_Refresh.Enabled = True
    End Sub
    Private Sub RBut_Auto_CheckedChanged(sender As Object, e As System.EventArgs) Handles RBut_Auto.CheckedChanged
        '*********************************************************************************************************
        MdiMain.TSB_Refresh.Enabled = False
    End Sub
    '---- if refresh is set to automatic
    Private Sub TB_RefRate_Scroll(sender As Object, e As System.EventArgs) Handles TB_RefRate.Scroll
        '***********************************************************************************
        Ref_Rate = TB_RefRate.Value * 10
        lbl_RefRate.Text = "Refresh-Rate: " & Ref_Rate.ToString & " msec."       'Timer.Interval.Tostring
    End Sub

    Private Sub Button_Ok_Click(sender As Object, e As System.EventArgs) Handles Button_Ok.Click
        '****************************************************************************
        Dim section As String
        Dim key As String
        Dim value As String
        Dim inifile As String

        If RBut_Auto.Checked = True Then
            MdiMain.TSB_Refresh.Visible = False
            MdiMain.Timer_Refresh.Interval = Ref_Rate
            DAT_FLG = False
            'write into INI
            section = "APPLICATION"
            key = "refrate"
            ' Stored in trackbar units, so 250 ms is written as "25"; the manual branch writes 0
            ' instead.
            value = (Ref_Rate / 10).ToString
            inifile = ini_path & "Solrerex.ini"
            Call WritePrivateProfileString(section, key, value, inifile)
        ElseIf RBut_Manu.Checked = True Then
            MsgBox("Click 'Refresh'-Button in the Toolbar to transfer data!" & vbNewLine &
                   "On each click, new data are transferred.", MsgBoxStyle.Information, " Refresh Button Information")
            MdiMain.TSB_Refresh.Visible = True
            DAT_FLG = True
            'write into INI
            inifile = "APPLICATION"
            key = "refrate"
            value = 0.ToString
            section = ini_path & "Solrerex.ini"
            Call WritePrivateProfileString(inifile, key, value, section)
        End If
        'close
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub Button_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Button_Cancel.Click
        '*********************************************************************************************
        DAT_FLG = Start_DAT_FLG
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub
End Class
