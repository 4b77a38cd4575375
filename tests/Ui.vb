Imports System.Threading
Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the programs' forms on the test thread, as the message loop would.</summary>
Module Ui

    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim t As DateTime = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < t
    End Sub

    ''' <summary>001's main form, started once as the application framework does.</summary>
    Public Function Main001() As Solrerex_Applic.MdiMain
        Dim f As Solrerex_Applic.MdiMain = Solrerex_Applic.My.MyProject.Forms.MdiMain
        If Not f.Visible Then
            f.Show()
            Pump(1500)
        End If
        Return f
    End Function

    ''' <summary>Runs a modal action; the first form it opens is handed to inspect, then closed.</summary>
    Public Function WithDialog(ByVal open As Action, ByVal inspect As Action(Of Form)) As Boolean
        Dim seen As Boolean = False
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If Not before.Contains(f) AndAlso f.Visible Then
                                           timer.Stop()
                                           seen = True
                                           If inspect IsNot Nothing Then inspect(f)
                                           If Not f.IsDisposed Then f.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        open()
        timer.Stop()
        Return seen
    End Function

End Module

''' <summary>A copy of the example device file in a fresh folder; its log lands beside it.</summary>
Public Class DeviceFile
    Public ReadOnly Path As String

    Public Sub New()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Path = IO.Path.Combine(dir, "device.txt")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "device-example.txt"), Path)
    End Sub

    Public Function Device() As Jungo.usb_lib.UsbDevice
        Return New Jungo.usb_lib.UsbDevice(Path)
    End Function

    Public Function Log() As String()
        Return If(IO.File.Exists(Path & ".log"), IO.File.ReadAllLines(Path & ".log"), New String() {})
    End Function
End Class

Module Cfg
    ''' <summary>002's main form started anew, with the given device file attached (Nothing: none).</summary>
    Public Function Main002(ByVal dev As DeviceFile) As ElbeZa.Main_Cfg
        Dim forms = ElbeZa.My.MyProject.Forms
        If forms.Main_Cfg.Visible Then forms.Main_Cfg.Close()
        ElbeZa.General.DEV_FLG = False
        ElbeZa.General.PWD_FLG = False
        Environment.SetEnvironmentVariable("USB_DEVICE_FILE", If(dev Is Nothing, Nothing, dev.Path))
        Try
            forms.Main_Cfg.Show()
            Pump()
        Finally
            Environment.SetEnvironmentVariable("USB_DEVICE_FILE", Nothing)
        End Try
        Return forms.Main_Cfg
    End Function

    ''' <summary>Clicks a button that opens a message box and returns the box's caption.</summary>
    Public Function MessageOf(ByVal click As Action) As String
        Dim caption As String = Nothing
        WithDialog(click, Sub(m) caption = m.Text)
        Return caption
    End Function
End Module
