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

    ''' <summary>Pumps the message loop until the condition holds or the seconds run out.</summary>
    Public Sub PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 15)
        Dim t As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < t
            Pump(100)
        End While
    End Sub

    ''' <summary>
    ''' 001's main form started anew, as the application framework does, with the given device
    ''' file attached (Nothing: demo mode) and the shipped INI changed by edit. The acquisition
    ''' state of the previous start is cleared.
    ''' </summary>
    Private shippedIni As String

    Public Function Main001(Optional ByVal dev As DeviceFile = Nothing, Optional ByVal edit As Func(Of String, String) = Nothing) As Solrerex_Applic.MdiMain
        Dim forms = Solrerex_Applic.My.MyProject.Forms
        If forms.MdiMain.Visible Then forms.MdiMain.Dispose()
        Solrerex_Applic.Basic_Routines.DEV_FLG = False
        Solrerex_Applic.Basic_Routines.DAQ_FLG = False
        Solrerex_Applic.Basic_Routines.daq_status = 0
        Solrerex_Applic.Basic_Routines.Serial_No = Nothing
        Solrerex_Applic.Basic_Routines.DAT_FLG = False
        ' Each start reads the INI as shipped, not as an earlier test's dialogs left it.
        Dim ini As String = Solrerex_Applic.Basic_Routines.ini_path & "Solrerex.ini"
        If shippedIni Is Nothing Then shippedIni = IO.File.ReadAllText(ini)
        IO.File.WriteAllText(ini, If(edit Is Nothing, shippedIni, edit(shippedIni)))
        Environment.SetEnvironmentVariable("USB_DEVICE_FILE", If(dev Is Nothing, Nothing, dev.Path))
        Try
            forms.MdiMain.Show()
            Pump(1500)
        Finally
            Environment.SetEnvironmentVariable("USB_DEVICE_FILE", Nothing)
        End Try
        Return forms.MdiMain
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

    ''' <summary>Gives the key a new value in the device file.</summary>
    Public Sub SetValue(ByVal key As String, ByVal value As String)
        IO.File.WriteAllLines(Path, IO.File.ReadAllLines(Path).Where(Function(l) Not l.StartsWith(key & "=")).Concat({key & "=" & value}))
    End Sub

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

Module Dialogs
    ''' <summary>
    ''' Runs an action while a timer answers the forms it opens: each new visible form is offered to
    ''' the steps in turn until one returns True (handled).
    ''' </summary>
    Public Sub Answer(ByVal open As Action, ByVal ParamArray steps() As Func(Of Form, Boolean))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If before.Contains(f) OrElse Not f.Visible Then Continue For
                                       For Each stp In steps
                                           If stp(f) Then before.Add(f) : Exit For
                                       Next
                                   Next
                               End Sub
        failure = Nothing
        timer.Start()
        Try
            open()
        Finally
            timer.Stop()
        End Try
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>
    ''' The first exception of a posted step action. Mono keeps such exceptions in the unread
    ''' BeginInvoke result, so Answer throws it when its action is done.
    ''' </summary>
    Private failure As Exception

    Private Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    ''' <summary>A step that answers Mono's open or save file dialog with the given path, or Cancel for Nothing.</summary>
    Public Function FileDialogAnswer(ByVal path As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.GetType().FullName <> "System.Windows.Forms.CommonDialog+DialogForm" Then Return False
                   If path Is Nothing Then Controls(f).OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick() : Return Not f.Visible
                   Dim name As ComboBox = Controls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   name.Text = path
                   Controls(f).OfType(Of Button).First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
                   ' A dialog still busy listing its folder ignores the click; it is answered again.
                   Return Not f.Visible
               End Function
    End Function

    ''' <summary>True while a message box or a file dialog is open over the program's forms.</summary>
    Public Function BoxOpen() As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(x) x.Visible AndAlso (x.GetType().Name = "MessageBoxForm" OrElse x.GetType().Name = "DialogForm"))
    End Function

    ''' <summary>A step that handles a form of type T, once the given condition holds.</summary>
    Public Function OnForm(Of T As Form)(ByVal act As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is T OrElse (ready IsNot Nothing AndAlso Not ready(DirectCast(f, T))) Then Return False
                   ' Posted, so a dialog the action opens runs outside this timer's tick.
                   f.BeginInvoke(Sub()
                                     Try
                                         act(DirectCast(f, T))
                                     Catch ex As Exception
                                         If failure Is Nothing Then failure = ex
                                     End Try
                                 End Sub)
                   Return True
               End Function
    End Function
    Public ReadOnly CloseMessages As Func(Of Form, Boolean) =
        Function(f)
            If f.GetType().Name <> "MessageBoxForm" Then Return False
            f.Close()
            Return True
        End Function

    ''' <summary>A step that hands a message box's caption to seen, then closes the box.</summary>
    Public Function CloseMessage(ByVal seen As Action(Of String)) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.GetType().Name <> "MessageBoxForm" Then Return False
                   seen(f.Text)
                   f.Close()
                   Return True
               End Function
    End Function

    ''' <summary>File > Open Raw-Data (or Calc-Data) of one file, as a user picks it; returns the new window's index.</summary>
    Public Function OpenFile(ByVal item As ToolStripMenuItem, ByVal file As String, ByVal ParamArray more() As Func(Of Form, Boolean)) As Integer
        Dim before As Integer = Solrerex_Applic.Basic_Routines.graphs.Count(Function(g) g IsNot Nothing AndAlso Not g.IsDisposed)
        Dim steps As New List(Of Func(Of Form, Boolean)) From {
            FileDialogAnswer(file),
            OnForm(Of Solrerex_Applic.File_Select)(Sub(fs) fs.Button_Ok.PerformClick(), Function(fs) fs.FileListBox.SelectedItem IsNot Nothing AndAlso Not BoxOpen())}
        steps.AddRange(more)
        steps.Add(CloseMessages)
        Answer(Sub() item.PerformClick(), steps.ToArray())
        Pump()
        Return Array.FindLastIndex(Solrerex_Applic.Basic_Routines.graphs, Function(g) g IsNot Nothing AndAlso Not g.IsDisposed AndAlso g.Text.Contains(file))
    End Function

    ''' <summary>A step that answers a message box with Yes (or OK).</summary>
    Public ReadOnly Yes As Func(Of Form, Boolean) =
        Function(f)
            If f.GetType().Name <> "MessageBoxForm" Then Return False
            f.BeginInvoke(Sub() f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Yes" OrElse b.Text = "OK").PerformClick())
            Return True
        End Function

    ''' <summary>Opens a spectrum file of the given channel values and makes its window the active one.</summary>
    Public Function OpenSpectrum(ByVal main As Solrerex_Applic.MdiMain, ByVal values As IEnumerable(Of Integer)) As Integer
        Dim file As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "spectrum.egy")
        IO.File.WriteAllLines(file, {"-1"}.Concat(values.Select(Function(v) v.ToString())))
        IO.File.WriteAllText(IO.Path.ChangeExtension(file, ".inf"), "test spectrum")
        Dim idx As Integer = OpenFile(main.TSM_FileOpenDAQ, file)
        Solrerex_Applic.Basic_Routines.graphs(idx).Activate()
        Pump()
        Return idx
    End Function

    ''' <summary>512 channels: a Gaussian peak of height 1000 and sigma 10 at channel 200 over 20 counts.</summary>
    Public Function Peak() As IEnumerable(Of Integer)
        Return Enumerable.Range(1, 512).Select(Function(k) CInt(20 + 1000 * Math.Exp(-((k - 200) / 10.0) ^ 2 / 2)))
    End Function

End Module
