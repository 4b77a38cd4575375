' A partial piece of the main MDI form that handles menu and toolbar clicks. Measurement settings
' run only when DEV_FLG is set, and the refresh timer is paused while they run. Two external
' rate-meter items send fixed control strings through USB_Ctrl_Trans and update the status label
' when USBMsg_Ok comes back. The internal rate-meter items only change check marks and label
' texts. Other items hand off to routines outside this part, such as OpenRawData, the File_Select
' and Zoom dialogs, and the per-detector clear routines.
Partial Class MdiMain
    Inherits System.Windows.Forms.Form

    Private Delegate Sub D_ATTACH_GUI_CALLBACK(ByVal pDev As Jungo.usb_lib.UsbDevice)
    Private Delegate Sub D_DETACH_GUI_CALLBACK(ByVal pDev As Jungo.usb_lib.UsbDevice)

    '************************ *** *************** ******************************
    '************************ *** *************** ******************************

    Private Sub TSM_Disp_StatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Disp_StatusBar.Click
        ' Status strip visibility follows the item's Checked state as it stands once the click is
        ' handled.
        If TSM_Disp_StatusBar.Checked Then StatusStrip.Visible = True Else StatusStrip.Visible = False
    End Sub

    Private Sub TSB_Set_Measurement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSB_Set_Measurement.Click
        ' Nothing happens unless DEV_FLG is set. The timer is turned back on only after
        ' MeasurementSettings returns, so if that call throws, the timer stays off.
        If DEV_FLG Then
            Timer_Refresh.Enabled = False
            MeasurementSettings()
            Timer_Refresh.Enabled = True
        End If
    End Sub

    Private Sub TSM_FileOpenDAQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_FileOpenDAQ.Click
        OpenRawData()
    End Sub

    Private Sub TSM_FileCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_FileCalc.Click

        ' The mode and the pressed Open button are set before the modal ShowDialog. The button is
        ' unchecked after the dialog closes, so it looks pressed only while the dialog is open.
        fsel_mode = 5                   'Get dataset that was already calculated into du array
        TSB_Open.Checked = True
        File_Select.ShowDialog()
        TSB_Open.CheckState = System.Windows.Forms.CheckState.Unchecked

    End Sub

    '************************ *** *************** ******************************

    Private Sub TSB_Zoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Zoom.Click
        ' Zoom opens modally with this form as owner, and only when WIN_FLG is set.
        If WIN_FLG Then Zoom.ShowDialog(Me)

    End Sub

    '************************ *** *************** ******************************

    Private Sub MenuStrip_MenuDeactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuStrip.MenuDeactivate
        ' PLOT_FLG is set each time the menu strip closes, whichever item was used.
        PLOT_FLG = True

    End Sub

    '************************ *** *************** ******************************

    Private Sub TSM_ExtTriggerRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_ExtTriggerRate.Click

        ' The check marks change before the transfer, whatever its result. Only the status label
        ' depends on getting USBMsg_Ok.
        TSM_ExtDataRate.Checked = False
        TSM_ExtTriggerRate.Checked = True

        If USB_Ctrl_Trans("4002708F01FE00", "") = USBMsg_Ok Then TSS_lbl_Ext.Text = "Ext. RM is displaying Total-Rate"
    End Sub


    Private Sub TSM_ExtDataRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_ExtDataRate.Click

        ' Unlike the trigger-rate item, the check marks and label change here only after
        ' USBMsg_Ok.
        If USB_Ctrl_Trans("4002708F02FD00", "") = USBMsg_Ok Then
            TSM_ExtTriggerRate.Checked = False
            TSM_ExtDataRate.Checked = True
            TSS_lbl_Ext.Text = "Ext. RM is displaying Data-Rate"
        End If

    End Sub

    Private Sub TSM_IntDataRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_IntDataRate.Click
        ' The three internal items act as a radio group: the other two are unchecked, and both
        ' detector labels are retitled to match.
        TSM_IntADCRate.Checked = False
        TSM_IntTriggerRate.Checked = False
        TSM_IntDataRate.Checked = True
        lbl_RM_Int1.Text = "Data-Rate of Det.1:"
        lbl_RM_Int1.ToolTipText = "Displaying actual Data-Rate of Detector 1"
        lbl_RM_Int2.Text = "Data-Rate of Det.2:"
        lbl_RM_Int2.ToolTipText = "Displaying actual Data-Rate of Detector 2"
    End Sub


    Private Sub TSM_IntTriggerRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_IntTriggerRate.Click
        TSM_IntDataRate.Checked = False
        TSM_IntADCRate.Checked = False
        TSM_IntTriggerRate.Checked = True
        lbl_RM_Int1.Text = "Trigger-Rate of Det.1:"
        lbl_RM_Int1.ToolTipText = "Displaying actual Trigger-Rate of Detector 1"
        lbl_RM_Int2.Text = "Trigger-Rate of Det.2:"
        lbl_RM_Int2.ToolTipText = "Displaying actual Trigger-Rate of Detector 2"

    End Sub

    ''' <summary>
    ''' Each erase item clears only its own detector's data.
    ''' </summary>
    Private Sub TSM_Acqu_Erase_PSD2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSM_Acqu_Erase_PSD2.Click
        Clear_Data_PSD2()
    End Sub

    Private Sub TSM_Acqu_Erase_PSD1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSM_Acqu_Erase_PSD1.Click
        Clear_Data_PSD1()
    End Sub

End Class
