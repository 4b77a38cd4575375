Imports Jungo.usb_lib
Module General
    '****************************************************
    '*               Bi-Rdy Config Definitions          *
    '****************************************************
    Public DEV_FLG As Boolean                               ' USB device found flag
    Public DEV_ERR As Boolean
    Public PWD_FLG As Boolean                               ' Password flag
    Public MUX_FLG As Boolean                               ' Multiplex flag
    Public HVM_FLG As Boolean                               ' HVM Flag (not configured here)
    Public PARA_FLG As Boolean                              ' Parameterization flag
    Public SMEM_ERR As Boolean = True                       ' Memory status error
    '****************************************************
    '*                Version Definitions               *
    '****************************************************
    ' Address 0x00-0x03: Hardware Version (not updated)
    ' Address 0x04-0x06: Software version (to be updated in safe memory location)
    Public Const GET_FW_VERS As String = "C00331CE01FE02"           ' [Firmware version (4 bytes)]

    Public CtrlPipe As UsbPipe
    Public FW_String As String
    Public DAQ_Status As Byte                                       ' Status of running ADC
    Public USB_Status As String                                     ' Status of USB control
    Private Const TIME_OUT As Integer = 1000                        ' USB timeout
    Private err_cnt As Integer                                      ' Error count
    '****************************************************
    '*                 HVM configurations               *
    '****************************************************
    Public HVM_Range As Integer = &HA000                    ' Range the HVM is set to
    '****************************************************
    '*                Security Definitions              *
    '****************************************************
    Public Act_Pwd As String                                ' Actual password entered
    Public HW_Pwd As String                                 ' Hardware Password Returned
    Public New_Pwd As String                                ' New Password entered
    '****************************************************
    '*           Execution Status definitions           *
    '****************************************************
    Public USBMsg_Ok As String = "Ok"                       ' USB Status ok
    Public USBMsg_NoHW As String = "No_HW"                  ' USB No_HW
    Public USBMsg_NoRet As String = "No_Response"           ' USB No_response
    Public USBMsg_CtrlErr As String = "Ctrl_Error"          ' USB control error
    Public USBMsg_BufSize As String = "Invalid_Buffer_Size" ' USB buffer size incorrect
    Public USBMsg_inUse As String = "Pipe_In_Use"           ' USB pipe in use
    '****************************************************
    '*                Password Definitions              *
    '****************************************************
    Private Const MAX_INP_LEN As Byte = 16                  ' Maximum length of password
    '****************************************************
    '*           Configuration Data Definitions         *
    '****************************************************
    Public RTC_Clock As Byte                                ' Selects clock used for sampling
    Public discr_lims(3) As Integer                         ' Discrimination limits
    Public muxtime(2) As Integer                            ' Multiplex timer
    Public pwm_ifact As Integer                             ' Byte representation of current factor
    Public pwm_pfact As Integer                             ' Byte representation of power factor
    Public pwr_of_bins As Byte                              ' Power of data bins
    '****************************************************
    '*                Configurator Buffers              *
    '****************************************************
    Public HEX_FileName As String                           ' Hex firmware filename
    '****************************************************
    '*                Unique Serial No                  *
    '****************************************************
    Public Cfg_SerNo As String = String.Empty
    '****************************************************
    '*                Public Functions                  *
    '****************************************************
    Public Function hex_to_char(ByVal in_hex As String) As String
        ' Purpose:      Converts a string of hex data into a char sring
        '               "00" pairs are skipped
        '               NOTE: the function works in a case of strings only
        Dim out_asc As String = ""
        Dim CharString As String
        Dim chr_ind As Byte
        For chr_ind = 1 To Len(in_hex) Step 2
            CharString = Mid(in_hex, chr_ind, 2)
            If CharString <> "00" Then
                out_asc = out_asc & Chr(CInt("&h" & CharString))
            End If
        Next chr_ind
        hex_to_char = out_asc
    End Function
    Private Sub EncodeString(ByRef Text As String, ByRef Password As String)
        ' Purpose: Encode String from calling function
        '          (Calls the Encode byte array subroutine
        Dim ByteAsciiArray() As Byte = _
               System.Text.Encoding.GetEncoding(1252).GetBytes(Text)  'Messed up encoding with unicode
        EncodeArray(ByteAsciiArray, Password)
        Text = System.Text.Encoding.GetEncoding(1252).GetString(ByteAsciiArray)
    End Sub
    Public Function USB_Ctrl_Trans(ByRef CmdStrg As String, Optional ByVal in_data As String = Nothing) As String
        ' Purpose: Transfers command and data to the usb interface on the proper port
        'EXIT:    Returns "Ok" if no data is to be returned, a response or error messages if such data
        '          is to be returned to the calling function
        ' Command string has the following format:
        '               CpTxAxRl
        '       Where:  C = Command number
        '               p = pipe number (0-4)
        '               Tx= 8 (read pipe) or 0 (write pipe)
        '               Ax= Address ( 1-15)
        '               Rl= Lenth 0-16
        Dim trans_pip As Boolean                                                ' pipe direction
        Dim DevAddr As UInteger = Convert.ToUInt32(0)                           ' address passed
        Dim DataSize As UInteger = Convert.ToUInt32(0)                          ' size passed
        Dim DataArray() As Byte = Nothing                                       ' data buffer for read and write requests
        Dim CtlBuffer(7) As Byte                                                ' control buffer (for error reporting)
        Dim twait As UInteger = Convert.ToUInt32(TIME_OUT)                                 ' data wait time
        Dim ind As Byte                                                         ' index variable for loops
        Dim ind_cnt As Integer = 1
        Dim out_asc As String = ""
        Try                                                 ' Executes the try part of the loop, when error occurs or user exits the "catch" part executes
            '--------- Do not continue if no hw is found ----------
            If DEV_FLG = True Then
                '--- Assemble the control pipe buffer
                For ind = 0 To 6                                                ' Only 7 bytes are needed in the buffer
                    CtlBuffer(ind) = Convert.ToByte(Mid(CmdStrg, ind_cnt, 2), 16)
                    ind_cnt += 2
                Next
                DataSize = CtlBuffer(6)     ' Note string DataSize is not be confused with the buffer size itself
                If DataSize > 0 Then ReDim DataArray(DataSize - 1)
                '------------
                If (Convert.ToByte(Mid(CmdStrg, 1, 1), 16) And &H8) = &H0 Then trans_pip = False
                If (Convert.ToByte(Mid(CmdStrg, 1, 1), 16) And &H8) = &H8 Then trans_pip = True
                '----
                If trans_pip = False And DataSize > 0 Then ' Write pipe - Transfer the data to the buffer
                    ind_cnt = 0
                    For ind = 0 To DataSize - 1
                        DataArray(ind) = Convert.ToByte(Mid(in_data, ind_cnt + 1, 2), 16)
                        ind_cnt += 2
                    Next
                End If
                Dim DataSize_Ret As UInteger = Convert.ToUInt32(0)
                '----
                CtrlPipe.UsbPipeTransfer(trans_pip, DevAddr, _
                            DataArray, DataSize, DataSize_Ret, _
                            CtlBuffer, twait)
                '----
                If trans_pip = True Then
                    For ind = 0 To DataSize - 1
                        If ind < DataSize_Ret Then
                            out_asc = out_asc & Hex(DataArray(ind)).PadLeft(2, "0")
                        Else
                            If err_cnt < 255 Then err_cnt = err_cnt + 1
                            Return "No Response"
                        End If
                    Next
                Else
                    out_asc = USBMsg_Ok
                End If
                Return out_asc
            End If      ' DEV_FLG check if device is found
            Return USBMsg_NoHW
        Catch ex As Exception
            '-------- error that occurs here is related to the USB control, not to the software
            Return USBMsg_CtrlErr
            '--------------------------------------------------------------------------
        End Try
    End Function
    Public Function EncodeStr(ByRef Text As String, ByRef Password As String) As String
        Dim sTemp As String = Text
        EncodeString(sTemp, Password)         ' One stop calling routine
        Return sTemp
    End Function
    Private Sub EncodeArray(ByRef ByteArray() As Byte, ByRef Password As String)
        ' Purpose: decodes or encodes byterarray depending on the password status.
        '  ENTRY: -
        '  EXIT:  Decoded/Encoded byte array            
        Const FIXED_PASS As Byte = 138           ' Fixed XOR value
        '-------------------------------------
        Dim lenP As Integer = Len(Password)      ' Get password length
        Dim pByt As Byte                         ' Password Byte
        Dim posP, ind, Step_cnt As Integer
        '---------------------------------
        ' if Len(Password)=0, encode the msg array with the fixed value only
        '      Len(Password)=1 then encode the msg array with the password value
        '      otherwise encode the msg array with each password character in turn
        Select Case lenP
            Case 0
                ' XOR each byte with the fixed value and its index
                For ind = LBound(ByteArray) To UBound(ByteArray)
                    ByteArray(ind) = (ByteArray(ind) Xor FIXED_PASS Xor (ind And &HFF))
                Next
            Case 1
                pByt = Asc(Password) Xor FIXED_PASS
                ' XOR the byte value into each element of the array
                For ind = LBound(ByteArray) To UBound(ByteArray)
                    ByteArray(ind) = (ByteArray(ind) Xor pByt Xor (ind And &HFF))
                Next
            Case Else
                posP = LBound(ByteArray)
                For Step_cnt = 1 To lenP
                    pByt = Asc(Mid(Password, Step_cnt, 1)) Xor FIXED_PASS
                    ' XOR the byte value of each password index into every lenP-th element of the array
                    ' Start from the password index posP
                    For ind = posP To UBound(ByteArray) Step lenP
                        ByteArray(ind) = (ByteArray(ind) Xor pByt Xor (ind And &HFF))
                    Next
                    posP += 1
                Next
        End Select
    End Sub
    Public Sub Delay(ByVal DLY As Integer)
        '------------------- Delay Function -----------------------------
        '   DLY- Delay time in milliseconds
        Dim mywatch As New Stopwatch()
        Dim endTime As Date
        Dim tick_cnt As Long
        Dim last As Long
        endTime = Now.AddMilliseconds(DLY)
        mywatch.Start()
        Do
            Application.DoEvents()
            If mywatch.ElapsedMilliseconds <> last Then
                tick_cnt += 1
                last = mywatch.ElapsedMilliseconds
            End If
        Loop While Date.Compare(Now, endTime) <= 0
        mywatch.Stop()
    End Sub
    Public Function char_to_hex(ByVal in_strg As String) As String
        Dim out_hex As String = ""
        Dim str_ind As Byte
        Dim chr_ind As Byte

        For chr_ind = 1 To MAX_INP_LEN
            If chr_ind < MAX_INP_LEN - Len(in_strg) + 1 Then
                ' If there are still characters to be placed leave them at zero
                out_hex = out_hex & "00"
            Else
                ' Once limit is reached, start assigning characters
                str_ind += 1
                Dim char_sel As String = Mid(in_strg, str_ind, 1)
                out_hex = out_hex & Hex(Asc(char_sel))
            End If
        Next
        char_to_hex = out_hex
    End Function
End Module
