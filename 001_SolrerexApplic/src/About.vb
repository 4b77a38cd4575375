Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Response As String
        Dim Flash_Info As String
        Dim FPGA_Code_Revision As Byte
        Dim FPGA_Code_SubRev As Byte
        Dim GPIO_Config As Byte
        Dim FLASH_insert As String

        lbl_title.Text = My.Application.Info.Title
        lbl_SW_revision.Text = "SW-Release: " + My.Application.Info.Version.ToString
        lbl_copyright.Text = "Copyright ©: " + My.Application.Info.Copyright

        ' Read the FPGA Configuration
        Response = Basic_Routines.USB_Ctrl_Trans("C00331CE01FE02", "")
        ' Only a four-character hex reply is parsed. For example, "1A0C" gives configuration 1,
        ' revision 10 and subrevision 12, shown as "FW-Release: 10.12 (FRAM)".
        If Response <> USBMsg_NoHW And Len(Response) = 4 Then

            GPIO_Config = Convert.ToByte(Mid(Response, 1, 1), 16)
            FPGA_Code_Revision = Convert.ToByte(Mid(Response, 2, 1), 16)
            FPGA_Code_SubRev = Convert.ToByte(Mid(Response, 3, 2), 16)

            ' Pin setting
            Select Case GPIO_Config
                Case 0
                    lbl_purpose.Text = "For DAQ-Calibration only"
                Case 1
                    lbl_purpose.Text = "For Position Sensitive Detectors"
                Case 2
                    lbl_purpose.Text = "For Digitizing Units (e.g TDCs)"
                Case 3
                    lbl_purpose.Text = "For Mixed Mode with TDCs or ADCs"
                Case 4
                    lbl_purpose.Text = "For Delay-Line Detectors"
                Case 5
                    lbl_purpose.Text = "For Diffractometer Operation"
                Case 6
                    lbl_purpose.Text = "For INEL Curved PSDs"
            End Select

            ' FW-Revision
            If FPGA_Code_Revision < 1 Then
                FLASH_insert = "(EEPROM)"
            Else
                FLASH_insert = "(FRAM)"
            End If
            lbl_FW_revision.Text = "FW-Release: " + FPGA_Code_Revision.ToString + "." _
                + FPGA_Code_SubRev.ToString + " " + FLASH_insert

        Else
            lbl_purpose.Text = "Demo Operation"
            lbl_FW_revision.Text = "FW-Release: not available"
        End If

        ' Serial_No (no variables in Flash here - use Real Defined Constant!)
        If Len(Serial_No) = 32 Then
            lbl_serno.Text = "Serial-No.: " + Mid(Serial_No, 17, 4)
            lbl_serno.Text = lbl_serno.Text + "-" + Mid(Serial_No, 21, 4)
            lbl_serno.Text = lbl_serno.Text + "-" + Mid(Serial_No, 25, 4)
            lbl_serno.Text = lbl_serno.Text + "-" + Mid(Serial_No, 29, 4)
        Else
            lbl_serno.Text = "Serial-No.: not available"
        End If

    End Sub

    Private Sub lbl_type_Click(sender As Object, e As EventArgs) Handles lbl_type.Click

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
