' STAND-IN for the Jungo WinDriver .NET USB library (Jungo.usb_lib), which cannot be had here.
' It simulates one detector controller from a plain text device file. The environment variable
' USB_DEVICE_FILE names that file; unset (or missing file) means no device is attached.
' Device file: one KEY=VALUE a line, lines starting with # or ; are comments.
'   VID / PID            hex, default 04B4 / 1003
'   DESCRIPTION          text returned by DeviceDescription
'   <14 hex digits>      reply (hex) to that control read command, padded with 00
'   PSD1_STATUS / PSD2_STATUS   12 decimal 32-bit words of the status block
'   PSD1_BINS / PSD2_BINS       decimal counts of channel 13, 14, ... (the bins after the block)
' Every control write is appended as "COMMAND DATA" (hex) to <device file>.log.
Imports System.Collections
Imports System.IO

Namespace Jungo.usb_lib

    Public Delegate Sub D_USER_ATTACH_CALLBACK(ByVal pDev As UsbDevice)
    Public Delegate Sub D_USER_DETACH_CALLBACK(ByVal pDev As UsbDevice)

    Public Class UsbDeviceManager
        Public Sub New(ByVal attachCb As D_USER_ATTACH_CALLBACK, ByVal detachCb As D_USER_DETACH_CALLBACK, _
                       ByVal vid As UInt16, ByVal pid As UInt16, ByVal driverName As String, ByVal license As String)
            Dim path As String = Environment.GetEnvironmentVariable("USB_DEVICE_FILE")
            If Not String.IsNullOrEmpty(path) AndAlso File.Exists(path) Then
                attachCb(New UsbDevice(path))
            End If
        End Sub
    End Class

    Public Class UsbDevice
        Friend ReadOnly FilePath As String
        Private ReadOnly pipes As New ArrayList

        Public Sub New(ByVal path As String)
            FilePath = System.IO.Path.GetFullPath(path)
            pipes.Add(New UsbPipe(Me, 0))
            pipes.Add(New UsbPipe(Me, 1))
        End Sub

        ''' <summary>Reads the device file anew, so edits show at the next transfer.</summary>
        Friend Function Value(ByVal key As String) As String
            For Each line As String In File.ReadAllLines(FilePath)
                Dim eq As Integer = line.IndexOf("="c)
                If eq > 0 AndAlso Not line.StartsWith("#") AndAlso Not line.StartsWith(";") AndAlso _
                   String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return line.Substring(eq + 1).Trim()
                End If
            Next
            Return Nothing
        End Function

        Public Function GetVid() As UShort
            Return Convert.ToUInt16(If(Value("VID"), "04B4"), 16)
        End Function

        Public Function GetPid() As UShort
            Return Convert.ToUInt16(If(Value("PID"), "1003"), 16)
        End Function

        Public Function DeviceDescription() As String
            Return If(Value("DESCRIPTION"), "")
        End Function

        Public Function ChangeAlternateSetting(ByVal iface As UInt32, ByVal alt As UInt32) As UInt32
            Return 0
        End Function

        Public Function GetpPipesList() As ArrayList
            Return pipes
        End Function
    End Class

    Public Class UsbPipe
        Private ReadOnly dev As UsbDevice
        Private ReadOnly num As UInt32
        ' Detector whose block the data pipe returns, chosen by the last read-out control write.
        Private Shared detector As Integer = 1

        Friend Sub New(ByVal device As UsbDevice, ByVal pipeNum As UInt32)
            dev = device
            num = pipeNum
        End Sub

        Public ReadOnly Property GetPipeNum As UInt32
            Get
                Return num
            End Get
        End Property

        Public ReadOnly Property IsInUse As Boolean
            Get
                Return False
            End Get
        End Property

        Public Function HaltTransferOnPipe() As UInt32
            Return 0
        End Function

        Public Function UsbPipeTransfer(ByVal fRead As Boolean, ByVal options As UInt32, ByVal buf As Byte(), _
                                        ByVal size As UInt32, ByRef transferred As UInt32, _
                                        ByVal setup As Byte(), ByVal timeoutMs As UInt32) As UInt32
            If num = 1 Then Return DataTransfer(buf, size, transferred)
            Dim cmd As String = BitConverter.ToString(setup, 0, 7).Replace("-", "")
            Dim data As String = If(buf Is Nothing OrElse size = 0, "", BitConverter.ToString(buf, 0, CInt(size)).Replace("-", ""))
            If fRead Then
                Dim reply As String = If(dev.Value(cmd), "")
                For i As Integer = 0 To CInt(size) - 1
                    buf(i) = If(2 * i + 2 <= reply.Length, Convert.ToByte(reply.Substring(2 * i, 2), 16), CByte(0))
                Next
            Else
                File.AppendAllText(dev.FilePath & ".log", cmd & " " & data & Environment.NewLine)
                ' 400120DF / 400121DE with index 01 or 02 select the read-out of detector 1 or 2.
                If setup(0) = &H40 AndAlso setup(1) = 1 AndAlso (setup(2) = &H20 OrElse setup(2) = &H21) Then detector = setup(4)
            End If
            transferred = size
            Return 0
        End Function

        ''' <summary>Status block (12 little-endian words) and bins of the selected detector.</summary>
        Private Function DataTransfer(ByVal buf As Byte(), ByVal size As UInt32, ByRef transferred As UInt32) As UInt32
            Dim words As New List(Of UInt32)
            For Each key As String In {"PSD" & detector & "_STATUS", "PSD" & detector & "_BINS"}
                Dim list As String = If(dev.Value(key), "")
                Dim fields As String() = list.Split(","c)
                For i As Integer = 0 To If(key.EndsWith("STATUS"), 11, fields.Length - 1)
                    words.Add(If(i < fields.Length AndAlso fields(i).Trim() <> "", UInt32.Parse(fields(i).Trim()), 0UI))
                Next
            Next
            Array.Clear(buf, 0, CInt(size))
            For i As Integer = 0 To Math.Min(words.Count, CInt(size) \ 4) - 1
                BitConverter.GetBytes(words(i)).CopyTo(buf, 4 * i)
            Next
            transferred = size
            Return 0
        End Function
    End Class

End Namespace
