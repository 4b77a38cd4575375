' Holds the field declarations for the main MDI window: the menu, toolbar and status strip
' controls, a Win32 scroll-bar import, the MDI client reference, and the USB state built on the
' Jungo usb_lib types. Every control is declared WithEvents, so Handles clauses in other parts of
' the partial class can attach to it. The USB block pairs a device manager and a device object
' with fixed vendor and product IDs and a driver name. This part declares no methods, so it sets
' no order of calls.
Imports Jungo.usb_lib
Imports System.Threading.Thread


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The top-level menus (File, Settings, Display, Tools, Window, Help, Acquire) come first; the
    ''' items below are grouped by their prefix, such as TSM_File, TSM_Acqu, TSM_Disp, TSM_Fit,
    ''' TSM_Set and TSM_Win.
    ''' </summary>
    Friend WithEvents TSMI_File As ToolStripMenuItem
    Friend WithEvents TSMI_Settings As ToolStripMenuItem
    Friend WithEvents TSMI_Display As ToolStripMenuItem
    Friend WithEvents TSMI_Tools As ToolStripMenuItem
    Friend WithEvents TSMI_Window As ToolStripMenuItem
    Friend WithEvents TSMI_Help As ToolStripMenuItem
    Friend WithEvents TSMI_Acquire As ToolStripMenuItem
    Friend WithEvents TSM_FileOpenDAQ As ToolStripMenuItem
    Friend WithEvents TSM_FileSaveAs As ToolStripMenuItem
    Friend WithEvents TSM_FileSeparator1 As ToolStripSeparator
    Friend WithEvents TSM_FilePrint As ToolStripMenuItem
    Friend WithEvents TSM_FileSeparator2 As ToolStripSeparator
    Friend WithEvents TSM_FileExit As ToolStripMenuItem
    ''' <summary>
    ''' These acquisition commands are declared together with their separators; the two erase items
    ''' (PSD1 here and PSD2 at the end of the list) form a numbered pair.
    ''' </summary>
    Friend WithEvents TSM_Acqu_Break As ToolStripMenuItem
    Friend WithEvents TSM_Acqu_Cont As ToolStripMenuItem
    Friend WithEvents TSM_Acqu_Repeat As ToolStripMenuItem
    Friend WithEvents TSM_Acqu_Start As ToolStripMenuItem
    Friend WithEvents TSM_AcquSeparator1 As ToolStripSeparator
    Friend WithEvents TSM_Acqu_RestartButton As ToolStripMenuItem
    Friend WithEvents TSM_AcquSeparator2 As ToolStripSeparator
    Friend WithEvents TSM_Acqu_Erase_PSD1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As ToolStripSeparator
    ''' <summary>
    ''' The rate-meter entries come in internal and external variants (TSM_Int* and TSM_Ext*), each
    ''' covering ADC, data or trigger rate.
    ''' </summary>
    Friend WithEvents TSM_Disp_ColStyle As ToolStripMenuItem
    Friend WithEvents TSM_IntRateMeter As ToolStripMenuItem
    Friend WithEvents TSM_IntADCRate As ToolStripMenuItem
    Friend WithEvents TSM_IntDataRate As ToolStripMenuItem
    Friend WithEvents TSM_DispSeparator1 As ToolStripSeparator
    Friend WithEvents TSM_Disp_Markers As ToolStripMenuItem
    Friend WithEvents TSM_Disp_StatusBar As ToolStripMenuItem
    Friend WithEvents TSM_DispSeparator2 As ToolStripSeparator
    Friend WithEvents TSM_Disp_LinLog As ToolStripMenuItem
    Friend WithEvents TSM_Disp_Zoom As ToolStripMenuItem
    Friend WithEvents TSM_DispSeparator3 As ToolStripSeparator
    Friend WithEvents TSM_Disp_OnLineData As ToolStripMenuItem
    ''' <summary>
    ''' Each peak shape (error, Gaussian, Gauss-Lorentz, Laplace, logistic, Pearson VII, Lorentzian)
    ''' has its own menu item, so adding a fit model means declaring another TSM_Fit field.
    ''' </summary>
    Friend WithEvents TSM_DataFit As ToolStripMenuItem
    Friend WithEvents TSM_FitLinearLine As ToolStripMenuItem
    Friend WithEvents TSM_FitSeparator1 As ToolStripSeparator
    Friend WithEvents TSM_FitErrorPeak As ToolStripMenuItem
    Friend WithEvents TSM_FitGaussianPeak As ToolStripMenuItem
    Friend WithEvents TSM_FitGaussLorentz As ToolStripMenuItem
    Friend WithEvents TSM_ToolsSeparator1 As ToolStripSeparator
    Friend WithEvents TSM_SimpleMath As ToolStripMenuItem
    Friend WithEvents TSM_Smoothing As ToolStripMenuItem
    Friend WithEvents TSM_FitLaplacePeak As ToolStripMenuItem
    Friend WithEvents TSM_FitLogisticPeak As ToolStripMenuItem
    Friend WithEvents TSM_FitPearsonVIIPeak As ToolStripMenuItem
    ''' <summary>
    ''' The date and time labels sit on the main status strip. They are separate from the two
    ''' StatusStrip_Time strips declared further down.
    ''' </summary>
    Friend WithEvents TSS_lbl_date As ToolStripStatusLabel
    Friend WithEvents TSS_lbl_time As ToolStripStatusLabel
    Friend WithEvents TSM_WinCascade As ToolStripMenuItem
    Friend WithEvents TSM_WinHorizontal As ToolStripMenuItem
    Friend WithEvents TSB_Exit As ToolStripButton
    Friend WithEvents TSM_HelpContents As ToolStripMenuItem
    Friend WithEvents TSM_HelpSearch As ToolStripMenuItem
    Friend WithEvents TSM_HelpAbout As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents TSM_EMailToSupport As ToolStripMenuItem
    Friend WithEvents TSM_HelpHomepage As ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As ToolStripSeparator
    Friend WithEvents TSM_ExtRateMeter As ToolStripMenuItem
    Friend WithEvents TSM_ExtDataRate As ToolStripMenuItem
    Friend WithEvents TSM_ExtTriggerRate As ToolStripMenuItem
    Friend WithEvents TSM_IntTriggerRate As ToolStripMenuItem
    Friend WithEvents TSM_Disp_Flatness As ToolStripMenuItem
    Friend WithEvents TSM_Show_Separator1 As ToolStripSeparator
    Friend WithEvents TSM_WinAutoArrange As ToolStripMenuItem
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents USBConnect_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TSM_FitLorentzianPeak As ToolStripMenuItem
    Friend WithEvents TSM_Set_CalibMarker As ToolStripMenuItem
    Friend WithEvents TSM_Set_FitPara As ToolStripMenuItem
    Friend WithEvents TSM_SetSeparator1 As ToolStripSeparator
    Friend WithEvents TSM_Set_HV As ToolStripMenuItem
    Friend WithEvents TSM_SetSeparator2 As ToolStripSeparator
    Friend WithEvents TSM_Set_Measurement As ToolStripMenuItem
    Friend WithEvents TSM_Set_FWUpdate As ToolStripMenuItem
    Friend WithEvents TSM_SetSeparator3 As ToolStripSeparator
    Friend WithEvents TSM_Set_HWReset As ToolStripMenuItem
    Friend WithEvents TSM_PeakFinder As ToolStripMenuItem
    Friend WithEvents TSB_MultiStop As ToolStripButton
    Friend WithEvents TSS_lbl_Ext As ToolStripStatusLabel
    Friend WithEvents TSB_Separator3 As ToolStripSeparator
    Friend WithEvents SaveFileDialog As SaveFileDialog
    Friend WithEvents TSB_Refresh As ToolStripButton
    Friend WithEvents TSB_Restart As ToolStripButton
    Friend WithEvents TSB_SetDisc As ToolStripButton
    Friend WithEvents TSB_EscDisc As ToolStripButton
    Friend WithEvents TSM_FileCalc As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TSB_Zoom As ToolStripButton
    ''' <summary>
    ''' The controls ending in 1 and 2 (time, losses, rate-meter interval, rate value and progress
    ''' bar) make two parallel sets, one on each of the two StatusStrip_Time strips. A change to one
    ''' set usually needs the same change in the other.
    ''' </summary>
    Friend WithEvents StatusStrip_Time1 As StatusStrip
    Friend WithEvents lbl_Time1 As ToolStripStatusLabel
    Friend WithEvents StatusStrip_Time2 As StatusStrip
    Friend WithEvents lbl_Losses1 As ToolStripStatusLabel
    Friend WithEvents lbl_Time2 As ToolStripStatusLabel
    Friend WithEvents lbl_Losses2 As ToolStripStatusLabel
    Friend WithEvents lbl_RM_Int1 As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar2 As ToolStripStatusLabel
    Friend WithEvents lbl_RM_Int2 As ToolStripStatusLabel
    Friend WithEvents lbl_RateVal1 As ToolStripStatusLabel
    Friend WithEvents lbl_myTest As ToolStripStatusLabel
    Friend WithEvents ProgressBar_RM2 As ToolStripProgressBar
    Friend WithEvents lbl_RateVal2 As ToolStripStatusLabel
    Friend WithEvents ProgressBar_RM1 As ToolStripProgressBar
    Friend WithEvents TSM_Acqu_Erase_PSD2 As ToolStripMenuItem

#Region "Private Members"
    ''' <summary>
    ''' This is a Win32 P/Invoke. hwnd is the window whose scroll bars change, wBar picks which bar,
    ''' and a nonzero bShow shows the bar while zero hides it.
    ''' </summary>
    Private Declare Function ShowScrollBar Lib "user32" (ByVal hwnd As IntPtr, ByVal wBar As Integer, ByVal bShow As Integer) As Integer
    ''' <summary>
    ''' In the Win32 API, 3 passed as wBar to ShowScrollBar means both the horizontal and the
    ''' vertical bar.
    ''' </summary>
    Private Const SB_BOTH As Integer = 3
    Private Const WM_NCCALCSIZE As Integer = 0

    ''' <summary>
    ''' Holds the MdiClient control that hosts the child windows, typically the handle passed to
    ''' ShowScrollBar.
    ''' </summary>
    Private MdiClient As System.Windows.Forms.MdiClient
    Private MDIMaximized As Boolean

#End Region

    Private AppRunning_FLG As Boolean ' True when Solrerex Starts, False when program ending
    Private SMEM_ERR As Boolean

#Region "USB Stuff"
    ''' <summary>
    ''' Holds a single device object, although NoDevices below keeps a count of devices.
    ''' </summary>
    Private myUsbDev As UsbDevice
    ''' <summary>
    ''' UInt32 matches the unsigned counts used by the USB library types.
    ''' </summary>
    Private NoDevices As UInt32


    Private Const LICENSE_STRING As String = _
        "YOUR_WINDRIVER_LICENSE_STRING"
    ''' <summary>
    ''' USB descriptors store vendor and product IDs as 16-bit fields, which is why these constants
    ''' are UInt16.
    ''' </summary>
    Const VENDOR_ID As UInt16 = &H4B4
    Const PRODUCT_ID As UInt16 = &H1003
    ''' <summary>
    ''' Driver name used together with the Jungo usb_lib device manager.
    ''' </summary>
    Const DEFAULT_DRIVER_NAME As String = "windrvr6"

    ''' <summary>
    ''' These are declared as Short, unlike the UInt16 IDs above, so comparing or passing them may
    ''' need a conversion.
    ''' </summary>
    Const DEFAULT_VENDOR_ID As Short = &H0
    Const DEFAULT_PRODUCT_ID As Short = &H0

    ''' <summary>
    ''' Manager object from usb_lib; myUsbDev above is the single device field kept alongside it.
    ''' </summary>
    Dim uDevManager As UsbDeviceManager
    ''' <summary>
    ''' Holds a pipe number as UInt32, the same unsigned type as NoDevices.
    ''' </summary>
    Dim dwPipeNum As UInt32
#End Region


End Class
