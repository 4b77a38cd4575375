Partial Class MdiMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MdiMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.TSMI_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FileOpenDAQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FileCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FileSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_FilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FileSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_FileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Acquire = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Acqu_Break = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Acqu_Cont = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Acqu_Repeat = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Acqu_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_AcquSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Acqu_RestartButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_AcquSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Acqu_Erase_PSD1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Acqu_Erase_PSD2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Set_CalibMarker = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Set_FitPara = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_SetSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Set_HV = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_SetSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Set_Measurement = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_SetSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Set_FWUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Set_HWReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Display = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Disp_ColStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_ExtRateMeter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_ExtDataRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_ExtTriggerRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_IntRateMeter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_IntADCRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_IntDataRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_IntTriggerRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_DispSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Disp_Markers = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Disp_StatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_DispSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Disp_LinLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Disp_Zoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_DispSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Disp_OnLineData = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Disp_Flatness = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Tools = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_DataFit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitLinearLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_FitErrorPeak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitGaussianPeak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitGaussLorentz = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitLaplacePeak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitLogisticPeak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitLorentzianPeak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitPearsonVIIPeak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitStudentPeak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_FitExtremeLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitExtremeRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitLogNormalLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitLogNormRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FitAssymetricMix = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_ToolsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_SimpleMath = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Smoothing = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_ToolsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_DifferentiateSmooth = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Differentiate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_ToolsSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Indexing = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_PeakFinder = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_ToolsSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_ConvoluteACFCCF = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_FourierFFTIFFT = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Window = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_WinCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_WinHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_WinVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Show_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_WinAutoArrange = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Show_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_ShowData = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HelpHomepage = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HelpSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_HelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_EMailToSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.USBConnect_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSB_Open = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Print = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_DAQStart = New System.Windows.Forms.ToolStripButton()
        Me.TSB_DAQRepeat = New System.Windows.Forms.ToolStripButton()
        Me.TSB_DAQPause = New System.Windows.Forms.ToolStripButton()
        Me.TSB_MultiStop = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Auto = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Dec = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Inc = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_LIN = New System.Windows.Forms.ToolStripButton()
        Me.TSB_LOG = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Set_Measurement = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Zoom = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Marker = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_TileVert = New System.Windows.Forms.ToolStripButton()
        Me.TSB_TileHor = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Cascade = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Help = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Separator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Exit = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Restart = New System.Windows.Forms.ToolStripButton()
        Me.TSB_SetDisc = New System.Windows.Forms.ToolStripButton()
        Me.TSB_EscDisc = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.TSS_lbl_info = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSS_lbl_USB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSS_lbl_Ext = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSS_lbl_date = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSS_lbl_time = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer_Clock = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Refresh = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip_Time1 = New System.Windows.Forms.StatusStrip()
        Me.lbl_Time1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_Losses1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_RM_Int1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar_RM1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lbl_RateVal1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_myTest = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_Time2 = New System.Windows.Forms.StatusStrip()
        Me.lbl_Time2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_Losses2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_RM_Int2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar_RM2 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lbl_RateVal2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.StatusStrip_Time1.SuspendLayout()
        Me.StatusStrip_Time2.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip
        Me.MenuStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_File, Me.TSMI_Acquire, Me.TSMI_Settings, Me.TSMI_Display, Me.TSMI_Tools, Me.TSMI_Window, Me.TSMI_Help})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.TSMI_Window
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(9, 3, 0, 3)
        Me.MenuStrip.Size = New System.Drawing.Size(1434, 32)
        Me.MenuStrip.TabIndex = 2
        Me.MenuStrip.Text = "MenuStrip1"
        'TSMI_File
        Me.TSMI_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_FileOpenDAQ, Me.TSM_FileCalc, Me.TSM_FileSaveAs, Me.TSM_FileSeparator1, Me.TSM_FilePrint, Me.TSM_FileSeparator2, Me.TSM_FileExit})
        Me.TSMI_File.Name = "TSMI_File"
        Me.TSMI_File.Size = New System.Drawing.Size(51, 26)
        Me.TSMI_File.Text = "&File"
        'TSM_FileOpenDAQ
        Me.TSM_FileOpenDAQ.Name = "TSM_FileOpenDAQ"
        Me.TSM_FileOpenDAQ.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.TSM_FileOpenDAQ.Size = New System.Drawing.Size(304, 30)
        Me.TSM_FileOpenDAQ.Text = "&Open Raw-Data..."
        'TSM_FileCalc
        Me.TSM_FileCalc.Name = "TSM_FileCalc"
        Me.TSM_FileCalc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.TSM_FileCalc.Size = New System.Drawing.Size(304, 30)
        Me.TSM_FileCalc.Text = "Open Calc-Data..."
        'TSM_FileSaveAs
        Me.TSM_FileSaveAs.Name = "TSM_FileSaveAs"
        Me.TSM_FileSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.TSM_FileSaveAs.Size = New System.Drawing.Size(304, 30)
        Me.TSM_FileSaveAs.Text = "&Save as..."
        'TSM_FileSeparator1
        Me.TSM_FileSeparator1.Name = "TSM_FileSeparator1"
        Me.TSM_FileSeparator1.Size = New System.Drawing.Size(301, 6)
        'TSM_FilePrint
        Me.TSM_FilePrint.Name = "TSM_FilePrint"
        Me.TSM_FilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.TSM_FilePrint.Size = New System.Drawing.Size(304, 30)
        Me.TSM_FilePrint.Text = "&Print..."
        'TSM_FileSeparator2
        Me.TSM_FileSeparator2.Name = "TSM_FileSeparator2"
        Me.TSM_FileSeparator2.Size = New System.Drawing.Size(301, 6)
        'TSM_FileExit
        Me.TSM_FileExit.Name = "TSM_FileExit"
        Me.TSM_FileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.TSM_FileExit.Size = New System.Drawing.Size(304, 30)
        Me.TSM_FileExit.Text = "E&xit"
        'TSMI_Acquire
        Me.TSMI_Acquire.AutoToolTip = True
        Me.TSMI_Acquire.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Acqu_Break, Me.TSM_Acqu_Cont, Me.TSM_Acqu_Repeat, Me.TSM_Acqu_Start, Me.TSM_AcquSeparator1, Me.TSM_Acqu_RestartButton, Me.TSM_AcquSeparator2, Me.TSM_Acqu_Erase_PSD1, Me.TSM_Acqu_Erase_PSD2})
        Me.TSMI_Acquire.Name = "TSMI_Acquire"
        Me.TSMI_Acquire.Size = New System.Drawing.Size(83, 26)
        Me.TSMI_Acquire.Text = "&Acquire"
        'TSM_Acqu_Break
        Me.TSM_Acqu_Break.Enabled = False
        Me.TSM_Acqu_Break.Name = "TSM_Acqu_Break"
        Me.TSM_Acqu_Break.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.TSM_Acqu_Break.Size = New System.Drawing.Size(292, 30)
        Me.TSM_Acqu_Break.Text = "&Break"
        'TSM_Acqu_Cont
        Me.TSM_Acqu_Cont.Enabled = False
        Me.TSM_Acqu_Cont.Name = "TSM_Acqu_Cont"
        Me.TSM_Acqu_Cont.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.TSM_Acqu_Cont.Size = New System.Drawing.Size(292, 30)
        Me.TSM_Acqu_Cont.Text = "&Continue"
        'TSM_Acqu_Repeat
        Me.TSM_Acqu_Repeat.Enabled = False
        Me.TSM_Acqu_Repeat.Name = "TSM_Acqu_Repeat"
        Me.TSM_Acqu_Repeat.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.TSM_Acqu_Repeat.Size = New System.Drawing.Size(292, 30)
        Me.TSM_Acqu_Repeat.Text = "&Repeat"
        'TSM_Acqu_Start
        Me.TSM_Acqu_Start.Name = "TSM_Acqu_Start"
        Me.TSM_Acqu_Start.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.TSM_Acqu_Start.Size = New System.Drawing.Size(292, 30)
        Me.TSM_Acqu_Start.Text = "&Start"
        'TSM_AcquSeparator1
        Me.TSM_AcquSeparator1.Name = "TSM_AcquSeparator1"
        Me.TSM_AcquSeparator1.Size = New System.Drawing.Size(289, 6)
        'TSM_Acqu_RestartButton
        Me.TSM_Acqu_RestartButton.Name = "TSM_Acqu_RestartButton"
        Me.TSM_Acqu_RestartButton.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.TSM_Acqu_RestartButton.Size = New System.Drawing.Size(292, 30)
        Me.TSM_Acqu_RestartButton.Text = "Restart Button"
        'TSM_AcquSeparator2
        Me.TSM_AcquSeparator2.Name = "TSM_AcquSeparator2"
        Me.TSM_AcquSeparator2.Size = New System.Drawing.Size(289, 6)
        'TSM_Acqu_Erase_PSD1
        Me.TSM_Acqu_Erase_PSD1.Name = "TSM_Acqu_Erase_PSD1"
        Me.TSM_Acqu_Erase_PSD1.Size = New System.Drawing.Size(292, 30)
        Me.TSM_Acqu_Erase_PSD1.Text = "Erase Spectrum of PSD&1"
        'TSM_Acqu_Erase_PSD2
        Me.TSM_Acqu_Erase_PSD2.Enabled = False
        Me.TSM_Acqu_Erase_PSD2.Name = "TSM_Acqu_Erase_PSD2"
        Me.TSM_Acqu_Erase_PSD2.Size = New System.Drawing.Size(292, 30)
        Me.TSM_Acqu_Erase_PSD2.Text = "Erase Spectrum of PSD&2"
        'TSMI_Settings
        Me.TSMI_Settings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Set_CalibMarker, Me.TSM_Set_FitPara, Me.TSM_SetSeparator1, Me.TSM_Set_HV, Me.TSM_SetSeparator2, Me.TSM_Set_Measurement, Me.TSM_SetSeparator3, Me.TSM_Set_FWUpdate, Me.TSM_Set_HWReset})
        Me.TSMI_Settings.Name = "TSMI_Settings"
        Me.TSMI_Settings.Size = New System.Drawing.Size(87, 26)
        Me.TSMI_Settings.Text = "&Settings"
        'TSM_Set_CalibMarker
        Me.TSM_Set_CalibMarker.Name = "TSM_Set_CalibMarker"
        Me.TSM_Set_CalibMarker.Size = New System.Drawing.Size(281, 30)
        Me.TSM_Set_CalibMarker.Text = "&Calibrate Marker..."
        'TSM_Set_FitPara
        Me.TSM_Set_FitPara.Name = "TSM_Set_FitPara"
        Me.TSM_Set_FitPara.Size = New System.Drawing.Size(281, 30)
        Me.TSM_Set_FitPara.Text = "&Fit Parameter..."
        'TSM_SetSeparator1
        Me.TSM_SetSeparator1.Name = "TSM_SetSeparator1"
        Me.TSM_SetSeparator1.Size = New System.Drawing.Size(278, 6)
        'TSM_Set_HV
        Me.TSM_Set_HV.Enabled = False
        Me.TSM_Set_HV.Name = "TSM_Set_HV"
        Me.TSM_Set_HV.Size = New System.Drawing.Size(281, 30)
        Me.TSM_Set_HV.Text = "&Set High-Voltage..."
        'TSM_SetSeparator2
        Me.TSM_SetSeparator2.Name = "TSM_SetSeparator2"
        Me.TSM_SetSeparator2.Size = New System.Drawing.Size(278, 6)
        'TSM_Set_Measurement
        Me.TSM_Set_Measurement.Name = "TSM_Set_Measurement"
        Me.TSM_Set_Measurement.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.TSM_Set_Measurement.Size = New System.Drawing.Size(281, 30)
        Me.TSM_Set_Measurement.Text = "&Measurement..."
        'TSM_SetSeparator3
        Me.TSM_SetSeparator3.Name = "TSM_SetSeparator3"
        Me.TSM_SetSeparator3.Size = New System.Drawing.Size(278, 6)
        'TSM_Set_FWUpdate
        Me.TSM_Set_FWUpdate.Name = "TSM_Set_FWUpdate"
        Me.TSM_Set_FWUpdate.Size = New System.Drawing.Size(281, 30)
        Me.TSM_Set_FWUpdate.Text = "Firmware &Update..."
        'TSM_Set_HWReset
        Me.TSM_Set_HWReset.Name = "TSM_Set_HWReset"
        Me.TSM_Set_HWReset.Size = New System.Drawing.Size(281, 30)
        Me.TSM_Set_HWReset.Text = "Hardware &Reset"
        Me.TSM_Set_HWReset.ToolTipText = "Application will close after Reset!"
        'TSMI_Display
        Me.TSMI_Display.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Disp_ColStyle, Me.TSM_ExtRateMeter, Me.TSM_IntRateMeter, Me.TSM_DispSeparator1, Me.TSM_Disp_Markers, Me.TSM_Disp_StatusBar, Me.TSM_DispSeparator2, Me.TSM_Disp_LinLog, Me.TSM_Disp_Zoom, Me.TSM_DispSeparator3, Me.TSM_Disp_OnLineData, Me.TSM_Disp_Flatness})
        Me.TSMI_Display.Name = "TSMI_Display"
        Me.TSMI_Display.Size = New System.Drawing.Size(81, 26)
        Me.TSMI_Display.Text = "&Display"
        'TSM_Disp_ColStyle
        Me.TSM_Disp_ColStyle.Name = "TSM_Disp_ColStyle"
        Me.TSM_Disp_ColStyle.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.TSM_Disp_ColStyle.Size = New System.Drawing.Size(288, 30)
        Me.TSM_Disp_ColStyle.Text = "&Colors && Style..."
        'TSM_ExtRateMeter
        Me.TSM_ExtRateMeter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_ExtDataRate, Me.TSM_ExtTriggerRate})
        Me.TSM_ExtRateMeter.Name = "TSM_ExtRateMeter"
        Me.TSM_ExtRateMeter.Size = New System.Drawing.Size(288, 30)
        Me.TSM_ExtRateMeter.Text = "&Ext. Rate-Meter"
        'TSM_ExtDataRate
        Me.TSM_ExtDataRate.Name = "TSM_ExtDataRate"
        Me.TSM_ExtDataRate.Size = New System.Drawing.Size(220, 30)
        Me.TSM_ExtDataRate.Text = "Processed &Data"
        'TSM_ExtTriggerRate
        Me.TSM_ExtTriggerRate.Checked = True
        Me.TSM_ExtTriggerRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_ExtTriggerRate.Name = "TSM_ExtTriggerRate"
        Me.TSM_ExtTriggerRate.Size = New System.Drawing.Size(220, 30)
        Me.TSM_ExtTriggerRate.Text = "&Trigger Pulses"
        'TSM_IntRateMeter
        Me.TSM_IntRateMeter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_IntADCRate, Me.TSM_IntDataRate, Me.TSM_IntTriggerRate})
        Me.TSM_IntRateMeter.Name = "TSM_IntRateMeter"
        Me.TSM_IntRateMeter.Size = New System.Drawing.Size(288, 30)
        Me.TSM_IntRateMeter.Text = "&Int. Rate-Meter"
        'TSM_IntADCRate
        Me.TSM_IntADCRate.Name = "TSM_IntADCRate"
        Me.TSM_IntADCRate.Size = New System.Drawing.Size(238, 30)
        Me.TSM_IntADCRate.Text = "&Conversion (ADC)"
        'TSM_IntDataRate
        Me.TSM_IntDataRate.Checked = True
        Me.TSM_IntDataRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_IntDataRate.Name = "TSM_IntDataRate"
        Me.TSM_IntDataRate.Size = New System.Drawing.Size(238, 30)
        Me.TSM_IntDataRate.Text = "Valid &Data (comp)"
        'TSM_IntTriggerRate
        Me.TSM_IntTriggerRate.Name = "TSM_IntTriggerRate"
        Me.TSM_IntTriggerRate.Size = New System.Drawing.Size(238, 30)
        Me.TSM_IntTriggerRate.Text = "&Trigger Pulses"
        'TSM_DispSeparator1
        Me.TSM_DispSeparator1.Name = "TSM_DispSeparator1"
        Me.TSM_DispSeparator1.Size = New System.Drawing.Size(285, 6)
        'TSM_Disp_Markers
        Me.TSM_Disp_Markers.Name = "TSM_Disp_Markers"
        Me.TSM_Disp_Markers.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.TSM_Disp_Markers.Size = New System.Drawing.Size(288, 30)
        Me.TSM_Disp_Markers.Text = "&Markers"
        'TSM_Disp_StatusBar
        Me.TSM_Disp_StatusBar.Checked = True
        Me.TSM_Disp_StatusBar.CheckOnClick = True
        Me.TSM_Disp_StatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_Disp_StatusBar.Name = "TSM_Disp_StatusBar"
        Me.TSM_Disp_StatusBar.Size = New System.Drawing.Size(288, 30)
        Me.TSM_Disp_StatusBar.Text = "&Show Status Bar"
        'TSM_DispSeparator2
        Me.TSM_DispSeparator2.Name = "TSM_DispSeparator2"
        Me.TSM_DispSeparator2.Size = New System.Drawing.Size(285, 6)
        'TSM_Disp_LinLog
        Me.TSM_Disp_LinLog.Name = "TSM_Disp_LinLog"
        Me.TSM_Disp_LinLog.Size = New System.Drawing.Size(288, 30)
        Me.TSM_Disp_LinLog.Text = "&Log. Scale"
        'TSM_Disp_Zoom
        Me.TSM_Disp_Zoom.Name = "TSM_Disp_Zoom"
        Me.TSM_Disp_Zoom.Size = New System.Drawing.Size(288, 30)
        Me.TSM_Disp_Zoom.Text = "&Zoom..."
        'TSM_DispSeparator3
        Me.TSM_DispSeparator3.Name = "TSM_DispSeparator3"
        Me.TSM_DispSeparator3.Size = New System.Drawing.Size(285, 6)
        'TSM_Disp_OnLineData
        Me.TSM_Disp_OnLineData.Name = "TSM_Disp_OnLineData"
        Me.TSM_Disp_OnLineData.Size = New System.Drawing.Size(288, 30)
        Me.TSM_Disp_OnLineData.Text = "&Online-Data..."
        'TSM_Disp_Flatness
        Me.TSM_Disp_Flatness.Name = "TSM_Disp_Flatness"
        Me.TSM_Disp_Flatness.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.TSM_Disp_Flatness.Size = New System.Drawing.Size(288, 30)
        Me.TSM_Disp_Flatness.Text = "&Flatness"
        'TSMI_Tools
        Me.TSMI_Tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_DataFit, Me.TSM_ToolsSeparator1, Me.TSM_SimpleMath, Me.TSM_Smoothing, Me.TSM_ToolsSeparator2, Me.TSM_DifferentiateSmooth, Me.TSM_Differentiate, Me.TSM_ToolsSeparator3, Me.TSM_Indexing, Me.TSM_PeakFinder, Me.TSM_ToolsSeparator4, Me.TSM_ConvoluteACFCCF, Me.TSM_FourierFFTIFFT})
        Me.TSMI_Tools.Name = "TSMI_Tools"
        Me.TSMI_Tools.Size = New System.Drawing.Size(67, 26)
        Me.TSMI_Tools.Text = "&Tools"
        'TSM_DataFit
        Me.TSM_DataFit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_FitLinearLine, Me.TSM_FitSeparator1, Me.TSM_FitErrorPeak, Me.TSM_FitGaussianPeak, Me.TSM_FitGaussLorentz, Me.TSM_FitLaplacePeak, Me.TSM_FitLogisticPeak, Me.TSM_FitLorentzianPeak, Me.TSM_FitPearsonVIIPeak, Me.TSM_FitStudentPeak, Me.TSM_FitSeparator2, Me.TSM_FitExtremeLeft, Me.TSM_FitExtremeRight, Me.TSM_FitLogNormalLeft, Me.TSM_FitLogNormRight, Me.TSM_FitAssymetricMix})
        Me.TSM_DataFit.Name = "TSM_DataFit"
        Me.TSM_DataFit.Size = New System.Drawing.Size(283, 30)
        Me.TSM_DataFit.Text = "&Fit Data"
        'TSM_FitLinearLine
        Me.TSM_FitLinearLine.CheckOnClick = True
        Me.TSM_FitLinearLine.Name = "TSM_FitLinearLine"
        Me.TSM_FitLinearLine.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitLinearLine.Text = "Linear / Line"
        'TSM_FitSeparator1
        Me.TSM_FitSeparator1.Name = "TSM_FitSeparator1"
        Me.TSM_FitSeparator1.Size = New System.Drawing.Size(255, 6)
        'TSM_FitErrorPeak
        Me.TSM_FitErrorPeak.CheckOnClick = True
        Me.TSM_FitErrorPeak.Name = "TSM_FitErrorPeak"
        Me.TSM_FitErrorPeak.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitErrorPeak.Text = "Error Peak"
        'TSM_FitGaussianPeak
        Me.TSM_FitGaussianPeak.CheckOnClick = True
        Me.TSM_FitGaussianPeak.Name = "TSM_FitGaussianPeak"
        Me.TSM_FitGaussianPeak.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitGaussianPeak.Text = "Gaussian Peak"
        'TSM_FitGaussLorentz
        Me.TSM_FitGaussLorentz.CheckOnClick = True
        Me.TSM_FitGaussLorentz.Name = "TSM_FitGaussLorentz"
        Me.TSM_FitGaussLorentz.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitGaussLorentz.Text = "Gauss-Lorentz Mix"
        'TSM_FitLaplacePeak
        Me.TSM_FitLaplacePeak.CheckOnClick = True
        Me.TSM_FitLaplacePeak.Name = "TSM_FitLaplacePeak"
        Me.TSM_FitLaplacePeak.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitLaplacePeak.Text = "Laplace Peak"
        'TSM_FitLogisticPeak
        Me.TSM_FitLogisticPeak.CheckOnClick = True
        Me.TSM_FitLogisticPeak.Name = "TSM_FitLogisticPeak"
        Me.TSM_FitLogisticPeak.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitLogisticPeak.Text = "Logistic Peak"
        'TSM_FitLorentzianPeak
        Me.TSM_FitLorentzianPeak.CheckOnClick = True
        Me.TSM_FitLorentzianPeak.Name = "TSM_FitLorentzianPeak"
        Me.TSM_FitLorentzianPeak.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitLorentzianPeak.Text = "Lorentzian Peak"
        'TSM_FitPearsonVIIPeak
        Me.TSM_FitPearsonVIIPeak.CheckOnClick = True
        Me.TSM_FitPearsonVIIPeak.Name = "TSM_FitPearsonVIIPeak"
        Me.TSM_FitPearsonVIIPeak.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitPearsonVIIPeak.Text = "Pearson VII Peak"
        'TSM_FitStudentPeak
        Me.TSM_FitStudentPeak.CheckOnClick = True
        Me.TSM_FitStudentPeak.Name = "TSM_FitStudentPeak"
        Me.TSM_FitStudentPeak.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitStudentPeak.Text = "Student Peak"
        'TSM_FitSeparator2
        Me.TSM_FitSeparator2.Name = "TSM_FitSeparator2"
        Me.TSM_FitSeparator2.Size = New System.Drawing.Size(255, 6)
        'TSM_FitExtremeLeft
        Me.TSM_FitExtremeLeft.CheckOnClick = True
        Me.TSM_FitExtremeLeft.Name = "TSM_FitExtremeLeft"
        Me.TSM_FitExtremeLeft.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitExtremeLeft.Text = "Extreme Left _|\_"
        'TSM_FitExtremeRight
        Me.TSM_FitExtremeRight.CheckOnClick = True
        Me.TSM_FitExtremeRight.Name = "TSM_FitExtremeRight"
        Me.TSM_FitExtremeRight.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitExtremeRight.Text = "Extreme Right /|_"
        'TSM_FitLogNormalLeft
        Me.TSM_FitLogNormalLeft.CheckOnClick = True
        Me.TSM_FitLogNormalLeft.Name = "TSM_FitLogNormalLeft"
        Me.TSM_FitLogNormalLeft.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitLogNormalLeft.Text = "Log-Norm. Left _|\_"
        'TSM_FitLogNormRight
        Me.TSM_FitLogNormRight.CheckOnClick = True
        Me.TSM_FitLogNormRight.Name = "TSM_FitLogNormRight"
        Me.TSM_FitLogNormRight.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitLogNormRight.Text = "Log-Norm. Right _/|_"
        'TSM_FitAssymetricMix
        Me.TSM_FitAssymetricMix.Enabled = False
        Me.TSM_FitAssymetricMix.Name = "TSM_FitAssymetricMix"
        Me.TSM_FitAssymetricMix.Size = New System.Drawing.Size(258, 30)
        Me.TSM_FitAssymetricMix.Text = "Assymetric Mix"
        'TSM_ToolsSeparator1
        Me.TSM_ToolsSeparator1.Name = "TSM_ToolsSeparator1"
        Me.TSM_ToolsSeparator1.Size = New System.Drawing.Size(280, 6)
        'TSM_SimpleMath
        Me.TSM_SimpleMath.Enabled = False
        Me.TSM_SimpleMath.Name = "TSM_SimpleMath"
        Me.TSM_SimpleMath.Size = New System.Drawing.Size(283, 30)
        Me.TSM_SimpleMath.Text = "Simple &Math..."
        'TSM_Smoothing
        Me.TSM_Smoothing.Name = "TSM_Smoothing"
        Me.TSM_Smoothing.Size = New System.Drawing.Size(283, 30)
        Me.TSM_Smoothing.Text = "&Smoothing..."
        'TSM_ToolsSeparator2
        Me.TSM_ToolsSeparator2.Name = "TSM_ToolsSeparator2"
        Me.TSM_ToolsSeparator2.Size = New System.Drawing.Size(280, 6)
        'TSM_DifferentiateSmooth
        Me.TSM_DifferentiateSmooth.Name = "TSM_DifferentiateSmooth"
        Me.TSM_DifferentiateSmooth.Size = New System.Drawing.Size(283, 30)
        Me.TSM_DifferentiateSmooth.Text = "&Derivative+Smooth..."
        'TSM_Differentiate
        Me.TSM_Differentiate.Enabled = False
        Me.TSM_Differentiate.Name = "TSM_Differentiate"
        Me.TSM_Differentiate.Size = New System.Drawing.Size(283, 30)
        Me.TSM_Differentiate.Text = "Deri&vative (1st order)"
        'TSM_ToolsSeparator3
        Me.TSM_ToolsSeparator3.Name = "TSM_ToolsSeparator3"
        Me.TSM_ToolsSeparator3.Size = New System.Drawing.Size(280, 6)
        'TSM_Indexing
        Me.TSM_Indexing.Name = "TSM_Indexing"
        Me.TSM_Indexing.Size = New System.Drawing.Size(283, 30)
        Me.TSM_Indexing.Text = "&Lattice Spacing..."
        'TSM_PeakFinder
        Me.TSM_PeakFinder.Name = "TSM_PeakFinder"
        Me.TSM_PeakFinder.Size = New System.Drawing.Size(283, 30)
        Me.TSM_PeakFinder.Text = "&Peak Finder..."
        'TSM_ToolsSeparator4
        Me.TSM_ToolsSeparator4.Name = "TSM_ToolsSeparator4"
        Me.TSM_ToolsSeparator4.Size = New System.Drawing.Size(280, 6)
        'TSM_ConvoluteACFCCF
        Me.TSM_ConvoluteACFCCF.Name = "TSM_ConvoluteACFCCF"
        Me.TSM_ConvoluteACFCCF.Size = New System.Drawing.Size(283, 30)
        Me.TSM_ConvoluteACFCCF.Text = "&Convolute (ACF/CCF)..."
        'TSM_FourierFFTIFFT
        Me.TSM_FourierFFTIFFT.Name = "TSM_FourierFFTIFFT"
        Me.TSM_FourierFFTIFFT.Size = New System.Drawing.Size(283, 30)
        Me.TSM_FourierFFTIFFT.Text = "F&ourier (FFT/IFFT)..."
        'TSMI_Window
        Me.TSMI_Window.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_WinCascade, Me.TSM_WinHorizontal, Me.TSM_WinVertical, Me.TSM_Show_Separator1, Me.TSM_WinAutoArrange, Me.TSM_Show_Separator2, Me.TSM_ShowData})
        Me.TSMI_Window.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSMI_Window.Name = "TSMI_Window"
        Me.TSMI_Window.Size = New System.Drawing.Size(86, 26)
        Me.TSMI_Window.Text = "&Window"
        'TSM_WinCascade
        Me.TSM_WinCascade.Name = "TSM_WinCascade"
        Me.TSM_WinCascade.Size = New System.Drawing.Size(250, 30)
        Me.TSM_WinCascade.Text = "&Cascade"
        'TSM_WinHorizontal
        Me.TSM_WinHorizontal.Name = "TSM_WinHorizontal"
        Me.TSM_WinHorizontal.Size = New System.Drawing.Size(250, 30)
        Me.TSM_WinHorizontal.Text = "&Horizontal"
        'TSM_WinVertical
        Me.TSM_WinVertical.Name = "TSM_WinVertical"
        Me.TSM_WinVertical.Size = New System.Drawing.Size(250, 30)
        Me.TSM_WinVertical.Text = "&Vertical"
        'TSM_Show_Separator1
        Me.TSM_Show_Separator1.Name = "TSM_Show_Separator1"
        Me.TSM_Show_Separator1.Size = New System.Drawing.Size(247, 6)
        'TSM_WinAutoArrange
        Me.TSM_WinAutoArrange.Checked = True
        Me.TSM_WinAutoArrange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSM_WinAutoArrange.Name = "TSM_WinAutoArrange"
        Me.TSM_WinAutoArrange.Size = New System.Drawing.Size(250, 30)
        Me.TSM_WinAutoArrange.Text = "&Auto-Arrange"
        'TSM_Show_Separator2
        Me.TSM_Show_Separator2.Name = "TSM_Show_Separator2"
        Me.TSM_Show_Separator2.Size = New System.Drawing.Size(247, 6)
        'TSM_ShowData
        Me.TSM_ShowData.Enabled = False
        Me.TSM_ShowData.Name = "TSM_ShowData"
        Me.TSM_ShowData.Size = New System.Drawing.Size(250, 30)
        Me.TSM_ShowData.Text = "Show &Data-Window"
        'TSMI_Help
        Me.TSMI_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_HelpContents, Me.TSM_HelpHomepage, Me.TSM_HelpSearch, Me.SearchToolStripMenuItem, Me.TSM_HelpAbout, Me.ToolStripSeparator9, Me.TSM_EMailToSupport})
        Me.TSMI_Help.Name = "TSMI_Help"
        Me.TSMI_Help.Size = New System.Drawing.Size(59, 26)
        Me.TSMI_Help.Text = "&Help"
        'TSM_HelpContents
        Me.TSM_HelpContents.Enabled = False
        Me.TSM_HelpContents.Name = "TSM_HelpContents"
        Me.TSM_HelpContents.Size = New System.Drawing.Size(250, 30)
        Me.TSM_HelpContents.Text = "&Contents..."
        'TSM_HelpHomepage
        Me.TSM_HelpHomepage.Name = "TSM_HelpHomepage"
        Me.TSM_HelpHomepage.Size = New System.Drawing.Size(250, 30)
        Me.TSM_HelpHomepage.Text = "&Homepage..."
        'TSM_HelpSearch
        Me.TSM_HelpSearch.Enabled = False
        Me.TSM_HelpSearch.Name = "TSM_HelpSearch"
        Me.TSM_HelpSearch.Size = New System.Drawing.Size(250, 30)
        Me.TSM_HelpSearch.Text = "&Search..."
        'SearchToolStripMenuItem
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(247, 6)
        'TSM_HelpAbout
        Me.TSM_HelpAbout.Name = "TSM_HelpAbout"
        Me.TSM_HelpAbout.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.TSM_HelpAbout.Size = New System.Drawing.Size(250, 30)
        Me.TSM_HelpAbout.Text = "&About Me..."
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(247, 6)
        'TSM_EMailToSupport
        Me.TSM_EMailToSupport.Name = "TSM_EMailToSupport"
        Me.TSM_EMailToSupport.Size = New System.Drawing.Size(250, 30)
        Me.TSM_EMailToSupport.Text = "&E-Mail to Support"
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(170, 6)
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(170, 6)
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(170, 6)
        'USBConnect_ToolStripMenuItem
        Me.USBConnect_ToolStripMenuItem.Name = "USBConnect_ToolStripMenuItem"
        Me.USBConnect_ToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.USBConnect_ToolStripMenuItem.Text = "US&B Re-Connect"
        'ToolStrip
        Me.ToolStrip.AllowMerge = False
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Open, Me.TSB_Save, Me.TSB_Print, Me.TSB_Separator1, Me.TSB_DAQStart, Me.TSB_DAQRepeat, Me.TSB_DAQPause, Me.TSB_MultiStop, Me.TSB_Separator3, Me.TSB_Auto, Me.TSB_Dec, Me.TSB_Inc, Me.TSB_Separator4, Me.TSB_LIN, Me.TSB_LOG, Me.TSB_Separator5, Me.TSB_Set_Measurement, Me.TSB_Separator6, Me.TSB_Zoom, Me.TSB_Marker, Me.TSB_Separator7, Me.TSB_TileVert, Me.TSB_TileHor, Me.TSB_Cascade, Me.TSB_Separator8, Me.TSB_Help, Me.TSB_Separator9, Me.TSB_Exit, Me.TSB_Refresh, Me.TSB_Restart, Me.TSB_SetDisc, Me.TSB_EscDisc})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 32)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.ToolStrip.Size = New System.Drawing.Size(1434, 31)
        Me.ToolStrip.TabIndex = 4
        Me.ToolStrip.Text = "ToolStrip1"
        'TSB_Open
        Me.TSB_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Open.Image = CType(resources.GetObject("TSB_Open.Image"), System.Drawing.Image)
        Me.TSB_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Open.Name = "TSB_Open"
        Me.TSB_Open.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Open.ToolTipText = "Open Data"
        'TSB_Save
        Me.TSB_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Save.Image = CType(resources.GetObject("TSB_Save.Image"), System.Drawing.Image)
        Me.TSB_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Save.ToolTipText = "Save Data in Active Window"
        'TSB_Print
        Me.TSB_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Print.Image = CType(resources.GetObject("TSB_Print.Image"), System.Drawing.Image)
        Me.TSB_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Print.Name = "TSB_Print"
        Me.TSB_Print.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Print.ToolTipText = "Print Data in Active Window"
        'TSB_Separator1
        Me.TSB_Separator1.Name = "TSB_Separator1"
        Me.TSB_Separator1.Size = New System.Drawing.Size(6, 31)
        'TSB_DAQStart
        Me.TSB_DAQStart.CheckOnClick = True
        Me.TSB_DAQStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_DAQStart.Image = CType(resources.GetObject("TSB_DAQStart.Image"), System.Drawing.Image)
        Me.TSB_DAQStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DAQStart.Name = "TSB_DAQStart"
        Me.TSB_DAQStart.Size = New System.Drawing.Size(28, 28)
        Me.TSB_DAQStart.ToolTipText = "Start or Continue Acquisition"
        'TSB_DAQRepeat
        Me.TSB_DAQRepeat.CheckOnClick = True
        Me.TSB_DAQRepeat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_DAQRepeat.Enabled = False
        Me.TSB_DAQRepeat.Image = CType(resources.GetObject("TSB_DAQRepeat.Image"), System.Drawing.Image)
        Me.TSB_DAQRepeat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DAQRepeat.Name = "TSB_DAQRepeat"
        Me.TSB_DAQRepeat.Size = New System.Drawing.Size(28, 28)
        Me.TSB_DAQRepeat.ToolTipText = "Repeat acquisition"
        'TSB_DAQPause
        Me.TSB_DAQPause.CheckOnClick = True
        Me.TSB_DAQPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_DAQPause.Image = CType(resources.GetObject("TSB_DAQPause.Image"), System.Drawing.Image)
        Me.TSB_DAQPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DAQPause.Name = "TSB_DAQPause"
        Me.TSB_DAQPause.Size = New System.Drawing.Size(28, 28)
        Me.TSB_DAQPause.ToolTipText = "Pause Acquisition"
        'TSB_MultiStop
        Me.TSB_MultiStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_MultiStop.Image = CType(resources.GetObject("TSB_MultiStop.Image"), System.Drawing.Image)
        Me.TSB_MultiStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_MultiStop.Name = "TSB_MultiStop"
        Me.TSB_MultiStop.Size = New System.Drawing.Size(28, 28)
        Me.TSB_MultiStop.Text = "ToolStripButton1"
        Me.TSB_MultiStop.ToolTipText = "Stop Pre-Programmed Series of Measurements"
        Me.TSB_MultiStop.Visible = False
        'TSB_Separator3
        Me.TSB_Separator3.Name = "TSB_Separator3"
        Me.TSB_Separator3.Size = New System.Drawing.Size(6, 31)
        'TSB_Auto
        Me.TSB_Auto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Auto.Image = CType(resources.GetObject("TSB_Auto.Image"), System.Drawing.Image)
        Me.TSB_Auto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Auto.Name = "TSB_Auto"
        Me.TSB_Auto.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Auto.ToolTipText = "Automatic Scale"
        'TSB_Dec
        Me.TSB_Dec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Dec.Image = CType(resources.GetObject("TSB_Dec.Image"), System.Drawing.Image)
        Me.TSB_Dec.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Dec.Name = "TSB_Dec"
        Me.TSB_Dec.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Dec.ToolTipText = "Decrement Scale"
        'TSB_Inc
        Me.TSB_Inc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Inc.Image = CType(resources.GetObject("TSB_Inc.Image"), System.Drawing.Image)
        Me.TSB_Inc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Inc.Name = "TSB_Inc"
        Me.TSB_Inc.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Inc.ToolTipText = "Increment Scale"
        'TSB_Separator4
        Me.TSB_Separator4.Name = "TSB_Separator4"
        Me.TSB_Separator4.Size = New System.Drawing.Size(6, 31)
        'TSB_LIN
        Me.TSB_LIN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_LIN.Image = CType(resources.GetObject("TSB_LIN.Image"), System.Drawing.Image)
        Me.TSB_LIN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_LIN.Name = "TSB_LIN"
        Me.TSB_LIN.Size = New System.Drawing.Size(28, 28)
        Me.TSB_LIN.ToolTipText = "Change to Linear Scale"
        'TSB_LOG
        Me.TSB_LOG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_LOG.Image = CType(resources.GetObject("TSB_LOG.Image"), System.Drawing.Image)
        Me.TSB_LOG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_LOG.Name = "TSB_LOG"
        Me.TSB_LOG.Size = New System.Drawing.Size(28, 28)
        Me.TSB_LOG.ToolTipText = "Change to Logarithmic Scale"
        'TSB_Separator5
        Me.TSB_Separator5.Name = "TSB_Separator5"
        Me.TSB_Separator5.Size = New System.Drawing.Size(6, 31)
        'TSB_Set_Measurement
        Me.TSB_Set_Measurement.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Set_Measurement.Image = CType(resources.GetObject("TSB_Set_Measurement.Image"), System.Drawing.Image)
        Me.TSB_Set_Measurement.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Set_Measurement.Name = "TSB_Set_Measurement"
        Me.TSB_Set_Measurement.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Set_Measurement.ToolTipText = "Adjust DAQ-Settings (Time, Trigger, Bins, MUX, etc.)"
        'TSB_Separator6
        Me.TSB_Separator6.Name = "TSB_Separator6"
        Me.TSB_Separator6.Size = New System.Drawing.Size(6, 31)
        'TSB_Zoom
        Me.TSB_Zoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Zoom.Image = CType(resources.GetObject("TSB_Zoom.Image"), System.Drawing.Image)
        Me.TSB_Zoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Zoom.Name = "TSB_Zoom"
        Me.TSB_Zoom.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Zoom.Text = "ToolStripButton1"
        'TSB_Marker
        Me.TSB_Marker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Marker.Image = CType(resources.GetObject("TSB_Marker.Image"), System.Drawing.Image)
        Me.TSB_Marker.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Marker.Name = "TSB_Marker"
        Me.TSB_Marker.RightToLeftAutoMirrorImage = True
        Me.TSB_Marker.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Marker.ToolTipText = "Switch Markers On/Off"
        'TSB_Separator7
        Me.TSB_Separator7.Name = "TSB_Separator7"
        Me.TSB_Separator7.Size = New System.Drawing.Size(6, 31)
        'TSB_TileVert
        Me.TSB_TileVert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_TileVert.Image = CType(resources.GetObject("TSB_TileVert.Image"), System.Drawing.Image)
        Me.TSB_TileVert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_TileVert.Name = "TSB_TileVert"
        Me.TSB_TileVert.Size = New System.Drawing.Size(28, 28)
        Me.TSB_TileVert.ToolTipText = "Arrange Windows Vertically"
        'TSB_TileHor
        Me.TSB_TileHor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_TileHor.Image = CType(resources.GetObject("TSB_TileHor.Image"), System.Drawing.Image)
        Me.TSB_TileHor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_TileHor.Name = "TSB_TileHor"
        Me.TSB_TileHor.Size = New System.Drawing.Size(28, 28)
        Me.TSB_TileHor.ToolTipText = "Arrange Windows Horizontally"
        'TSB_Cascade
        Me.TSB_Cascade.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Cascade.Image = CType(resources.GetObject("TSB_Cascade.Image"), System.Drawing.Image)
        Me.TSB_Cascade.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Cascade.Name = "TSB_Cascade"
        Me.TSB_Cascade.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Cascade.ToolTipText = "Cascade Windows"
        'TSB_Separator8
        Me.TSB_Separator8.Name = "TSB_Separator8"
        Me.TSB_Separator8.Size = New System.Drawing.Size(6, 31)
        'TSB_Help
        Me.TSB_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Help.Image = CType(resources.GetObject("TSB_Help.Image"), System.Drawing.Image)
        Me.TSB_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Help.Name = "TSB_Help"
        Me.TSB_Help.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Help.ToolTipText = "Shows Firmware- and Software Versions"
        'TSB_Separator9
        Me.TSB_Separator9.Name = "TSB_Separator9"
        Me.TSB_Separator9.Size = New System.Drawing.Size(6, 31)
        'TSB_Exit
        Me.TSB_Exit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Exit.Image = CType(resources.GetObject("TSB_Exit.Image"), System.Drawing.Image)
        Me.TSB_Exit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Exit.Name = "TSB_Exit"
        Me.TSB_Exit.Size = New System.Drawing.Size(28, 28)
        Me.TSB_Exit.ToolTipText = "Exit Application"
        'TSB_Refresh
        Me.TSB_Refresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSB_Refresh.AutoSize = False
        Me.TSB_Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSB_Refresh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSB_Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Refresh.Name = "TSB_Refresh"
        Me.TSB_Refresh.Size = New System.Drawing.Size(60, 22)
        Me.TSB_Refresh.Text = "R&efresh"
        Me.TSB_Refresh.ToolTipText = "Retrieve all data and display"
        Me.TSB_Refresh.Visible = False
        'TSB_Restart
        Me.TSB_Restart.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSB_Restart.AutoSize = False
        Me.TSB_Restart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSB_Restart.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSB_Restart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Restart.Name = "TSB_Restart"
        Me.TSB_Restart.Size = New System.Drawing.Size(60, 22)
        Me.TSB_Restart.Text = "&Restart"
        Me.TSB_Restart.ToolTipText = "Start new acquisition immedeatly"
        Me.TSB_Restart.Visible = False
        'TSB_SetDisc
        Me.TSB_SetDisc.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSB_SetDisc.AutoSize = False
        Me.TSB_SetDisc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSB_SetDisc.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSB_SetDisc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_SetDisc.Name = "TSB_SetDisc"
        Me.TSB_SetDisc.Size = New System.Drawing.Size(38, 22)
        Me.TSB_SetDisc.Text = "Set"
        Me.TSB_SetDisc.ToolTipText = "Set new discriminator limits"
        Me.TSB_SetDisc.Visible = False
        'TSB_EscDisc
        Me.TSB_EscDisc.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSB_EscDisc.AutoSize = False
        Me.TSB_EscDisc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSB_EscDisc.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSB_EscDisc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_EscDisc.Name = "TSB_EscDisc"
        Me.TSB_EscDisc.Size = New System.Drawing.Size(38, 22)
        Me.TSB_EscDisc.Text = "Esc"
        Me.TSB_EscDisc.ToolTipText = "Escape from dicriminator setting"
        Me.TSB_EscDisc.Visible = False
        'StatusStrip
        Me.StatusStrip.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSS_lbl_info, Me.TSS_lbl_USB, Me.TSS_lbl_Ext, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.TSS_lbl_date, Me.TSS_lbl_time})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 683)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(3, 0, 22, 0)
        Me.StatusStrip.ShowItemToolTips = True
        Me.StatusStrip.Size = New System.Drawing.Size(1434, 27)
        Me.StatusStrip.TabIndex = 5
        Me.StatusStrip.Text = "StatusStrip1"
        'TSS_lbl_info
        Me.TSS_lbl_info.BackColor = System.Drawing.SystemColors.Control
        Me.TSS_lbl_info.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSS_lbl_info.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.TSS_lbl_info.Name = "TSS_lbl_info"
        Me.TSS_lbl_info.Size = New System.Drawing.Size(36, 22)
        Me.TSS_lbl_info.Text = "Info"
        Me.TSS_lbl_info.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSS_lbl_info.ToolTipText = "Supporting information and helpful messages "
        'TSS_lbl_USB
        Me.TSS_lbl_USB.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSS_lbl_USB.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.TSS_lbl_USB.Name = "TSS_lbl_USB"
        Me.TSS_lbl_USB.Size = New System.Drawing.Size(45, 22)
        Me.TSS_lbl_USB.Text = "USB"
        Me.TSS_lbl_USB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSS_lbl_USB.ToolTipText = "Status of USB connection "
        'TSS_lbl_Ext
        Me.TSS_lbl_Ext.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSS_lbl_Ext.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.TSS_lbl_Ext.Name = "TSS_lbl_Ext"
        Me.TSS_lbl_Ext.Size = New System.Drawing.Size(149, 22)
        Me.TSS_lbl_Ext.Text = " External Ratemeter"
        Me.TSS_lbl_Ext.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSS_lbl_Ext.ToolTipText = "Display-Mode of external Rate-Meter"
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 22)
        Me.ToolStripStatusLabel1.ToolTipText = "Current date"
        'ToolStripStatusLabel2
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 22)
        Me.ToolStripStatusLabel2.ToolTipText = "Current time"
        'TSS_lbl_date
        Me.TSS_lbl_date.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSS_lbl_date.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.TSS_lbl_date.Name = "TSS_lbl_date"
        Me.TSS_lbl_date.Size = New System.Drawing.Size(91, 22)
        Me.TSS_lbl_date.Text = "01.01.2011"
        Me.TSS_lbl_date.ToolTipText = "Current date"
        'TSS_lbl_time
        Me.TSS_lbl_time.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSS_lbl_time.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.TSS_lbl_time.Name = "TSS_lbl_time"
        Me.TSS_lbl_time.Size = New System.Drawing.Size(74, 22)
        Me.TSS_lbl_time.Text = "00:00:00"
        Me.TSS_lbl_time.ToolTipText = "Current time"
        'Timer_Clock
        Me.Timer_Clock.Interval = 500
        'Timer_Refresh
        Me.Timer_Refresh.Interval = 500
        'OpenFileDialog
        Me.OpenFileDialog.FileName = "OpenFile"
        'ToolTip1
        Me.ToolTip1.IsBalloon = True
        'StatusStrip_Time1
        Me.StatusStrip_Time1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip_Time1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip_Time1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_Time1, Me.lbl_Losses1, Me.lbl_RM_Int1, Me.ProgressBar_RM1, Me.lbl_RateVal1, Me.lbl_myTest})
        Me.StatusStrip_Time1.Location = New System.Drawing.Point(0, 63)
        Me.StatusStrip_Time1.Name = "StatusStrip_Time1"
        Me.StatusStrip_Time1.ShowItemToolTips = True
        Me.StatusStrip_Time1.Size = New System.Drawing.Size(1434, 34)
        Me.StatusStrip_Time1.TabIndex = 8
        Me.StatusStrip_Time1.Text = "StatusStrip1"
        'lbl_Time1
        Me.lbl_Time1.AutoSize = False
        Me.lbl_Time1.AutoToolTip = True
        Me.lbl_Time1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lbl_Time1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lbl_Time1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbl_Time1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Time1.Name = "lbl_Time1"
        Me.lbl_Time1.Size = New System.Drawing.Size(230, 29)
        Me.lbl_Time1.Text = "Real-Time: "
        Me.lbl_Time1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Time1.ToolTipText = "Shows Real-Time in seconds"
        'lbl_Losses1
        Me.lbl_Losses1.AutoSize = False
        Me.lbl_Losses1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lbl_Losses1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lbl_Losses1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbl_Losses1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Losses1.Name = "lbl_Losses1"
        Me.lbl_Losses1.Size = New System.Drawing.Size(190, 29)
        Me.lbl_Losses1.Text = "Losses D1: 100,0%"
        Me.lbl_Losses1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Losses1.ToolTipText = "Shows Count-Losses of Detector 1"
        'lbl_RM_Int1
        Me.lbl_RM_Int1.AutoSize = False
        Me.lbl_RM_Int1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RM_Int1.Name = "lbl_RM_Int1"
        Me.lbl_RM_Int1.Size = New System.Drawing.Size(200, 29)
        Me.lbl_RM_Int1.Text = "Data-Rate of D1:"
        Me.lbl_RM_Int1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ProgressBar_RM1
        Me.ProgressBar_RM1.AutoSize = False
        Me.ProgressBar_RM1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBar_RM1.ForeColor = System.Drawing.Color.Green
        Me.ProgressBar_RM1.Name = "ProgressBar_RM1"
        Me.ProgressBar_RM1.Size = New System.Drawing.Size(250, 28)
        Me.ProgressBar_RM1.ToolTipText = "Incomming Rate of Detector 1"
        'lbl_RateVal1
        Me.lbl_RateVal1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RateVal1.Name = "lbl_RateVal1"
        Me.lbl_RateVal1.Size = New System.Drawing.Size(0, 29)
        Me.lbl_RateVal1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_myTest
        Me.lbl_myTest.Name = "lbl_myTest"
        Me.lbl_myTest.Size = New System.Drawing.Size(70, 29)
        Me.lbl_myTest.Text = "Display"
        Me.lbl_myTest.Visible = False
        'StatusStrip_Time2
        Me.StatusStrip_Time2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip_Time2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip_Time2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_Time2, Me.lbl_Losses2, Me.ToolStripProgressBar2, Me.lbl_RM_Int2, Me.ProgressBar_RM2, Me.lbl_RateVal2})
        Me.StatusStrip_Time2.Location = New System.Drawing.Point(0, 97)
        Me.StatusStrip_Time2.Name = "StatusStrip_Time2"
        Me.StatusStrip_Time2.ShowItemToolTips = True
        Me.StatusStrip_Time2.Size = New System.Drawing.Size(1434, 34)
        Me.StatusStrip_Time2.TabIndex = 9
        Me.StatusStrip_Time2.Text = "StatusStrip1"
        'lbl_Time2
        Me.lbl_Time2.AutoSize = False
        Me.lbl_Time2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lbl_Time2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lbl_Time2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbl_Time2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Time2.Name = "lbl_Time2"
        Me.lbl_Time2.Size = New System.Drawing.Size(230, 29)
        Me.lbl_Time2.Text = "Live-Time:"
        Me.lbl_Time2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Losses2
        Me.lbl_Losses2.AutoSize = False
        Me.lbl_Losses2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lbl_Losses2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lbl_Losses2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbl_Losses2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Losses2.Name = "lbl_Losses2"
        Me.lbl_Losses2.Size = New System.Drawing.Size(190, 29)
        Me.lbl_Losses2.Text = "Losses D2:"
        Me.lbl_Losses2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ToolStripProgressBar2
        Me.ToolStripProgressBar2.Name = "ToolStripProgressBar2"
        Me.ToolStripProgressBar2.Size = New System.Drawing.Size(0, 29)
        'lbl_RM_Int2
        Me.lbl_RM_Int2.AutoSize = False
        Me.lbl_RM_Int2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RM_Int2.Name = "lbl_RM_Int2"
        Me.lbl_RM_Int2.Size = New System.Drawing.Size(200, 29)
        Me.lbl_RM_Int2.Text = "Data-Rate of D2:"
        Me.lbl_RM_Int2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ProgressBar_RM2
        Me.ProgressBar_RM2.AutoSize = False
        Me.ProgressBar_RM2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBar_RM2.ForeColor = System.Drawing.Color.Green
        Me.ProgressBar_RM2.Name = "ProgressBar_RM2"
        Me.ProgressBar_RM2.Size = New System.Drawing.Size(250, 28)
        Me.ProgressBar_RM2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProgressBar_RM2.ToolTipText = "Incomming Rate of Detector 2"
        'lbl_RateVal2
        Me.lbl_RateVal2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RateVal2.Name = "lbl_RateVal2"
        Me.lbl_RateVal2.Size = New System.Drawing.Size(0, 29)
        Me.lbl_RateVal2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'MdiMain
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1434, 710)
        Me.Controls.Add(Me.StatusStrip_Time2)
        Me.Controls.Add(Me.StatusStrip_Time1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MdiMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Program Name Vx.x"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.StatusStrip_Time1.ResumeLayout(False)
        Me.StatusStrip_Time1.PerformLayout()
        Me.StatusStrip_Time2.ResumeLayout(False)
        Me.StatusStrip_Time2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
