' Shared state and routines for a program that drives a USB acquisition board with one or two
' detectors (PSD1, PSD2) and plots their histograms in MDI child windows. Commands go out as hex
' strings through USB_Ctrl_Trans, whose last byte sets the reply length. Spectra arrive through
' USB_Data_Xfer with a 48-byte status header, which Transfer_PSD1/2 and ReadDAQPara decode into
' the rate, time, frame and daq_status globals. RefreshAndPlotData transfers or polls,
' DAQStatusMonitor reacts to status changes, and the drawers erase old curves using the heights
' kept in clr_data. graphs, child_property and raw_data share one slot index, which is also stored
' in each form's Tag.
Option Explicit On

Imports Jungo.usb_lib
Imports System.Math

Module Basic_Routines

    'global usage flags
    Public DEV_FLG As Boolean      'hardware exists
    ''' <summary>
    ''' Read from bit 1 of the configuration byte in Get_HW_Parameter. When False, Get_DAQ_Settings
    ''' selects PSD1 alone and Set_DAQ_Para zeroes mux_psd2_active before sending the multiplexer
    ''' times. Init_RateHVDisp then hides the second rate meter, and GetNewWinIdx starts its search
    ''' for free window slots at 2 instead of 3.
    ''' </summary>
    Public MUX_FLG As Boolean      'switch PSD1/PSD2
    ''' <summary>
    ''' Read from bit 0 of the same configuration byte. It shows or hides the high-voltage menu
    ''' entry and decides whether Multi_Info and File_Info query and print the detector voltages.
    ''' </summary>
    Public HVM_FLG As Boolean      'high-voltage module exists
    ''' <summary>
    ''' Taken from bit 0 of the second hex digit of the detector options reply in Get_HW_Parameter.
    ''' </summary>
    Public LT_FREQ_FLG As Boolean  'Flag set in FirmWare for low clock rates
    ''' <summary>
    ''' While True, RefreshAndPlotData only polls parameters instead of transferring spectra, and
    ''' DAQStatusMonitor does not offer to save a finished multi-DAQ. The demo branch of
    ''' Transfer_PSD1/2 creates no dummy data while it is set. The transfers save it before a bulk
    ''' read and write it back afterwards.
    ''' </summary>
    Public DAT_FLG As Boolean      'hardware exists or data presets mode
    ''' <summary>
    ''' Mirrors bit 0 of daq_status as set by MenueItems_DaqStatus; the demo branches set it
    ''' directly. RefreshAndPlotData uses it to choose between a data transfer and a status poll.
    ''' The Y-scale routines skip their label updates for live windows while it is True.
    ''' </summary>
    Public DAQ_FLG As Boolean      'flag, if DAQ is running
    ''' <summary>
    ''' Latches the first overflow report so DAQStatusMonitor shows its message box once;
    ''' DAQ_Restart clears it again. While it is set, MenueItems_DaqStatus keeps the start command
    ''' available.
    ''' </summary>
    Public DAQ_OFL As Boolean      'flag that indicates DAQ over-flow
    Public PLOT_FLG As Boolean     'flag, used to avoid replot
    Public Fit_Dyn_FLG As Boolean       'flag that indicates Fit mode is active
    ''' <summary>
    ''' When True, RefreshTimesRateHVC returns at once and ShowStatus shows the calibration text
    ''' instead of the DAQ state.
    ''' </summary>
    Public CAL_FLG As Boolean      'flag, used calibration mode is active
    ''' <summary>
    ''' Set by Child_Init the first time it creates a form. MenueItems_DaqStatus reads
    ''' ActiveMdiChild only after this is True, so that property is not read before a child window
    ''' exists.
    ''' </summary>
    Public WIN_FLG As Boolean      'flag to indicate that windows are active
    ''' <summary>
    ''' Set at the end of DAQ_Restart and consumed by RefreshAndPlotData. That routine uses it to
    ''' force one window refresh after the start when StopTime is shorter than two refresh
    ''' intervals.
    ''' </summary>
    Public Start_FLG As Boolean    'flag to detect a start of a new DAQ

    'INI-file access

    'GDI drawing functions

    'common file and USB parameters
    Public DataStart As Byte = 48
    ''' <summary>
    ''' Declared with upper bound DataStart, so it holds 49 bytes. USB_Data_Xfer copies the first 48
    ''' bytes of each bulk block here, and Transfer_PSD1/2 decode them as twelve little-endian
    ''' 32-bit status words. The size is fixed when the module initialises, so a later change of
    ''' DataStart does not resize it.
    ''' </summary>
    Public ParByte(DataStart) As Byte
    ''' <summary>
    ''' Each histogram bin takes four bytes of the bulk block. A 1024-channel window therefore
    ''' requests 4096 bytes, and the 48-byte header holds 48 / 4 = 12 status words.
    ''' </summary>
    Private Const DataWidth As Byte = 4                   'number of bytes/bin
    Private Const USB_FULL_TRANSFER As Integer = &H4      'from "Solrerex.h"!
    ''' <summary>
    ''' These strings are the result codes of USB_Ctrl_Trans and USB_Data_Xfer, and callers compare
    ''' replies against them. Any other reply to a read command is the reply data written as
    ''' uppercase hex digits.
    ''' </summary>
    Public USBMsg_Ok As String = "Ok"
    Public USBMsg_NoHW As String = "No_HW"
    Public USBMsg_NoRet As String = "No_Response"
    Public USBMsg_CtrlErr As String = "Ctrl_Error"
    Public USBMsg_BufSize As String = "Invalid_Buffer_Size"
    Public USBMsg_inUse As String = "Pipe_In_Use"
    Public Serial_No As String                            'serial no. from launch.ini
    ''' <summary>
    ''' Passed as the time-out to both the control pipe transfer and the bulk pipe transfer.
    ''' </summary>
    Private Const TIME_OUT As Integer = 1500              'time_out in msec!
    ''' <summary>
    ''' Incremented, up to a ceiling of 255, when a control read returns fewer bytes than it asked
    ''' for.
    ''' </summary>
    Private err_cnt As Integer                            'counter to check number of communication errors
    ''' <summary>
    ''' USB_Ctrl_Trans sends every command through this pipe while DEV_FLG is True. If the pipe is
    ''' Nothing, the resulting exception is returned as USBMsg_CtrlErr.
    ''' </summary>
    Public CtrlPipe As UsbPipe
    ''' <summary>
    ''' USB_Data_Xfer reads spectra through this pipe. When the pipe is already busy, the pending
    ''' transfer is halted and USBMsg_inUse is returned without reading anything.
    ''' </summary>
    Public DataPipe As UsbPipe
    ''' <summary>
    ''' RefreshDynamic transfers detector data only while this is 0.
    ''' </summary>
    Public Pwr_Mode As Byte                   'power-save mode for detector
    ''' <summary>
    ''' EgyBars_Clear erases vertical lines at entries idx and idx + 1. Window 1 therefore uses
    ''' entries 1 and 2, and window 2 uses entries 2 and 3.
    ''' </summary>
    Public EgyDiscrLims(4) As Integer
    ''' <summary>
    ''' Index 0 belongs to PSD1 and index 1 to PSD2; ReadDAQPara and Transfer_PSD1/2 fill it from
    ''' status word 7. Display_Rate scales it by CInt(100 / rate_intgr), and Display_Times shows it
    ''' divided by 4000 as the ADC-busy percentage.
    ''' </summary>
    Public ADC_Rate(1) As Integer              'ADC-rate, used for dead-time calculation
    ''' <summary>
    ''' Status word 8, indexed per detector as above. Display_Rate shows it when the data-rate menu
    ''' item is checked.
    ''' </summary>
    Public DAT_Rate(1) As Integer              'RAW-data rate, used for live-time calculation
    ''' <summary>
    ''' Status word 9. Display_Rate and Display_Times apply the dead-time correction to it before
    ''' showing a corrected rate or the loss percentage.
    ''' </summary>
    Public DET_Rate(1) As Integer              'DET-data rate, for RATE-meter
    ''' <summary>
    ''' Status word 10, which Display_Times divides by 100, so 12345 is shown as 123.5 s.
    ''' DummyData_Erase zeroes it before a new start.
    ''' </summary>
    Public RealTime(1) As Integer              'real-time
    ''' <summary>
    ''' Calibration factors read by Marker_Show. Entries 0 and 1 are divided by the channel count,
    ''' entries 2 and 3 are scaled by channels / 1024, and entries 4 and 5 are rounded and passed as
    ''' distances to ScatteringVector_Length. Entry 0 also multiplies the channel number directly in
    ''' marker modes 5 and 6.
    ''' </summary>
    Public x_fact(5) As Double
    Public idx_positions(8) As Integer
    ''' <summary>
    ''' Holds a multiplexer count, not just a flag. Get_DAQ_Settings takes it from the high byte of
    ''' a 16-bit reply, and any value above 0 marks PSD1 as active. Multi_Info prints count × 10 as
    ''' msec, so 3 appears as 30 msec. Display_Times and Set_Detector weigh the two detectors by
    ''' count × 10 × rate_intgr.
    ''' </summary>
    Public mux_psd1_active As Integer          'PSD1 activation bit
    ''' <summary>
    ''' Low byte of the same reply. Set_DAQ_Para forces it to 0 when MUX_FLG is False.
    ''' </summary>
    Public mux_psd2_active As Integer          'PSD2 activation bit
    ''' <summary>
    ''' Cleared by Child_ON_OFF once the windows have been rebuilt for the current detector
    ''' selection.
    ''' </summary>
    Public psd_changed As Boolean              'flag that indicates change in PSD detector selection
    ''' <summary>
    ''' Set by ShowStatus from bit 0 of daq_status, the bit that marks a running acquisition.
    ''' </summary>
    Public do_refresh As Boolean               'refresh-flag from daq_status
    ''' <summary>
    ''' Takes the values REAL (1), LIVE (2) or SUM_CTS (3), which Get_DAQ_Settings reads from the
    ''' low three bits of the backup register. It indexes the log_txt arrays in Multi_Info and
    ''' File_Info. Init_Multi_DAQ packs StopMode − 1 into its header.
    ''' </summary>
    Public StopMode As Byte                    'selector for DAQ stop mode
    ''' <summary>
    ''' Sent to the board multiplied by repeat_no + 1, so each repetition extends the limit.
    ''' DAQ_Repeat refuses a repeat once that product exceeds MAX_TIME, and Save_Stop_Para also
    ''' writes the value to the INI file.
    ''' </summary>
    Public StopTime As UInt32                  'stop time [1/100sec]
    ''' <summary>
    ''' Set_Detector splits this count between the detectors in proportion to their multiplexer
    ''' times. DAQ_Repeat checks its repeated total against MAX_COUNTS.
    ''' </summary>
    Public StopCounts As Double                'counts for pre-set stop (Sum of oPSD1+PSD2)
    ''' <summary>
    ''' The low two bits select the trigger behaviour tested throughout the module. Value 1 starts
    ''' the run by input trigger, 3 puts it fully under trigger control, and 2 makes Display_Times
    ''' use MAX_TIME as clock time.
    ''' </summary>
    Public TrigMode As Byte                    'trigger-mode
    ''' <summary>
    ''' Get_DAQ_Settings sets it to 2 ^ (14 − n) for a code n of 1 to 4, giving 8192, 4096, 2048 or
    ''' 1024 channels. Other codes leave it unchanged.
    ''' </summary>
    Public PSD1_Bins As Integer
    Public PSD2_Bins As Integer
    ''' <summary>
    ''' Status word 11. Display_Times divides it by 100 and uses the result as the divisor of the
    ''' live-time estimate, skipping that estimate when it is 0.
    ''' </summary>
    Public LiveEndTime As Double
    ''' <summary>
    ''' Selects which formula ScatteringVector_Length applies (1, 2 or 3); any other value leaves
    ''' the angle at 0. Marker_Show converts POS_2 positions only in mode 2.
    ''' </summary>
    Public PSD_AlignMode As Byte               'translator Offset-alignment modes
    ''' <summary>
    ''' Chooses how Marker_Show labels marker positions, with cases 0 to 7. With value 4,
    ''' ScatteringVector_Length returns the angle instead of delta-q.
    ''' </summary>
    Public mark_mode As Integer
    ''' <summary>
    ''' Marker_Show multiplies the channel number by this factor when the window's calc_mode is 10.
    ''' </summary>
    Public fft_x_fact As Double                'for FFT the actual bin idx is included
    ''' <summary>
    ''' Passed as the offset term to ScatteringVector_Length. Marker mode 7 also uses it, adding
    ''' offset × π / 180000 to the angle.
    ''' </summary>
    Public det1_offset As Integer
    Public det2_offset As Integer
    ''' <summary>
    ''' Divisor in the delta-q formula of ScatteringVector_Length.
    ''' </summary>
    Public lambda As UInt32
    Public fitline_col As Byte      'Color index for dragging
    ''' <summary>
    ''' Remembers the height of the last drawn mean line so WinClearFlatLine can erase it at the
    ''' same place before the curve is redrawn.
    ''' </summary>
    Public FlatLine_AVG As Integer             'position of the flat-line in window
    ''' <summary>
    ''' Written by Mean_Calc and read by WinDrawFlatLine. Plot_Child_Only and ReDrawAll call
    ''' Mean_Calc before the drawer, so the line shows the current mean.
    ''' </summary>
    Public AverageVal As Double                'mean value of all data in window

    'Multi-Daq related parameters
    Public MultiFileName As String
    ''' <summary>
    ''' Frame range of the multi-DAQ sequence, read from the board as one high and one low byte.
    ''' Init_Multi_DAQ and Multi_Info loop from first_frame to last_frame.
    ''' </summary>
    Public first_frame As Byte
    Public last_frame As Byte
    Public act_frame As Byte
    ''' <summary>
    ''' Set by Get_DAQ_Settings when the board reports status 5, 7, 9, 11 or 13, and cleared by
    ''' Multi_DAQ_Stop. It switches the menu layout in MenueItems_MultiDaq and makes DAQ_Restart
    ''' send the frame sequence again.
    ''' </summary>
    Public MULTI_DAQ As Boolean
    ''' <summary>
    ''' When set, SaveMulti_DAQ reads one frame fewer than ActFrameNo.
    ''' </summary>
    Public MULTI_BRK As Boolean                'Break occured due to Trigger!
    ''' <summary>
    ''' Bits 2 and 3 of the configuration byte, so a byte of 0x0C gives 3.
    ''' </summary>
    Public RAM_SIZE As Byte
    ''' <summary>
    ''' Top byte of status word 5.
    ''' </summary>
    Public TotalNoFrames As Integer            'total no. of data-packets
    ''' <summary>
    ''' Second byte of status word 5 plus one, so the board's 0-based frame number is shown 1-based.
    ''' </summary>
    Public ActFrameNo As Byte                  'no. of data-frame with no wait-time
    ''' <summary>
    ''' Low 16 bits of status word 5; ShowStatus shows it in seconds for status 11.
    ''' </summary>
    Public IdleTime As Integer                 'actual wait/active time
    ''' <summary>
    ''' Status word 6. ShowStatus divides it by 100 for time presets and shows it unchanged for
    ''' count presets. During a multi-DAQ, Display_Times uses it / 100 as clock time.
    ''' </summary>
    Public PresetActFrame As UInt32            'max. wait-time in seconds
    ''' <summary>
    ''' Dead-time byte read from the board. Rates are corrected as r / (1 − r × deadtime × 1e-7).
    ''' </summary>
    Public deadtime As Byte
    ''' <summary>
    ''' Rate integrator, kept non-zero by Get_HW_Parameter's check. Rates are multiplied by CInt(100
    ''' / rate_intgr), so 10 gives a factor of 10 and 3 gives 33.
    ''' </summary>
    Public rate_intgr As Byte
    ''' <summary>
    ''' Maximum module voltage. The board reports it in units of 100, and only 31 to 60 are
    ''' accepted, so the value lies between 3100 and 6000.
    ''' </summary>
    Public max_hv As Integer
    ''' <summary>
    ''' Voltage per PWM step, max_hv / pwm_steps. High-voltage readings are converted as (65535 −
    ''' raw) × max_pwm.
    ''' </summary>
    Public max_pwm As Double
    Public info_text As String
    ''' <summary>
    ''' SaveMulti_DAQ stores frame cnt in row cnt − 1. Column 0 holds the idle time and column 1 the
    ''' active preset, and both are read back by Init_Multi_DAQ and Multi_Info.
    ''' </summary>
    Public multi_par(255, 1) As Long  'holds time-no. and pre-settings for multiple data files

    'Save & open DAQ-data parameters
    Public fsel_mode As Byte
    ''' <summary>
    ''' Restored from bit 4 of the backup register and cleared by DAQ_Restart. Set_DAQ_Para folds it
    ''' into the mode byte it sends. Check4Save asks for confirmation only while it is False.
    ''' </summary>
    Public daq_saved As Boolean
    Public DataType As Byte                    '1=Energy|2=Position
    Public open_typ As Integer
    Public dat_path As String
    Public dat_name As String
    Public file_ext As String
    ''' <summary>
    ''' Joined to ini_path to form the INI file path used by Save_Stop_Para and Set_DAQ_Para.
    ''' </summary>
    Public Const INI_NAME As String = "Solrerex.ini"

    'parameters for reference data
    Public ref_data() As Integer
    Public RefData_xmax As Integer
    Public RefData_ymax As Integer
    Public RefData_sum As Double

    'graphical parameters
    Public mark_col(4) As Color
    ''' <summary>
    ''' Number of the selected marker (1 to 4), set by Marker_Select.
    ''' </summary>
    Public mark_idx As Byte = 1
    ''' <summary>
    ''' Slot of the window used for fitting. The value 17 in this field and the next three means no
    ''' window has that role, and ShowStatus tests them against 17.
    ''' </summary>
    Public fit_windx As Byte = 17
    ''' <summary>
    ''' Slot of the homogeneity window. Mean_Calc writes its mean and deviation, and the drawers add
    ''' its mean line.
    ''' </summary>
    Public hom_windx As Byte = 17
    ''' <summary>
    ''' Slot of the window that owns the markers; the drawers read marker positions only for this
    ''' window.
    ''' </summary>
    Public mrk_windx As Byte = 17
    Public lin_windx As Byte = 17
    ''' <summary>
    ''' Red, green and blue of the plot background. The drawers erase old curves, markers and the
    ''' mean line by drawing over them in this colour.
    ''' </summary>
    Public back(2) As Byte
    ''' <summary>
    ''' Red, green and blue of the curve colour.
    ''' </summary>
    Public fore(2) As Byte
    ''' <summary>
    ''' Value 1 (DISCR) draws points, 2 draws lines and 3 draws columns; other values make the plot
    ''' routines draw nothing.
    ''' </summary>
    Public draw_style As Byte = 1
    ''' <summary>
    ''' ShowStatus writes its computed status text only while this is 0.
    ''' </summary>
    Public mouse_action As Integer
    ''' <summary>
    ''' Forms by slot index; each form's Tag holds its slot, so routines recover the slot from
    ''' MdiMain.ActiveMdiChild.Tag. Slots 1 and 2 (EGY_1, EGY_2) hold the acquired PSD1 and PSD2
    ''' spectra.
    ''' </summary>
    Public graphs(17) As Child                      'array that contains all child forms
    ''' <summary>
    ''' Parallel to graphs, so entry i describes the window in slot i. A data_typ of CALC (0) marks
    ''' the slot as free.
    ''' </summary>
    Public child_property(17) As ChildStatus        'graphic status upto 17 windows
    ''' <summary>
    ''' One histogram per slot. Transfer_PSD1/2 fill entries 1 and 2 from index 1 upward, and a zoom
    ''' child reads its parent's entry instead of its own.
    ''' </summary>
    Public raw_data(16)() As Integer                'graphical data
    Private lbl_mark1 As Control
    Private lbl_mark2 As Control
    Private lbl_mark3 As Control
    Private lbl_mark4 As Control


    'global constants for monitoring DAQ status
    Private Const MARK_LEN As Integer = 150
    ''' <summary>
    ''' Height of the logical drawing area set by WinRescale, so a scaled value of 1000 reaches the
    ''' top of a plot. File_Info reuses the constant as a 1000 msec threshold.
    ''' </summary>
    Public Const GRAPH_MAX As Integer = 1000              'max. Y-value for graphics
    ''' <summary>
    ''' Dividing a natural log by this constant gives log base 2, which the automatic Y-exponent
    ''' calculation uses.
    ''' </summary>
    Public Const LOG2 As Double = 0.69314718055994530941 'natural log of 2
    Public Const MAX_BINS As Integer = 8192
    Public Const MIN_ZOOM_SPAN As Byte = 8                  'min. no. of bins
    ''' <summary>
    ''' CALC serves both as the marker of a free window slot and as the data type of calculated
    ''' windows.
    ''' </summary>
    Public Const CALC As Byte = &H0
    Public Const EGY As Byte = &H1
    Public Const POS As Byte = &H2
    ''' <summary>
    ''' EGY_1 and EGY_2 double as the slot indices of the PSD1 and PSD2 windows. EGY_2, POS_1, PSD_2
    ''' and POS all equal 2.
    ''' </summary>
    Public Const EGY_1 As Byte = &H1
    Public Const POS_1 As Byte = &H2
    Public Const EGY_2 As Byte = &H2
    Public Const POS_2 As Byte = &H4
    Public Const PSD_1 As Byte = &H1
    Public Const PSD_2 As Byte = &H2
    ''' <summary>
    ''' Values of StopMode, which also index the log_txt arrays.
    ''' </summary>
    Public Const REAL As Byte = &H1
    Public Const LIVE As Byte = &H2
    Public Const SUM_CTS As Byte = &H3
    ''' <summary>
    ''' Equals 2^32 − 1; DAQ_Repeat refuses repeats whose count total goes beyond it.
    ''' </summary>
    Public Const MAX_COUNTS As Long = 4294967295
    ''' <summary>
    ''' Sent as the stop time when time must not end the run, that is for count presets or fully
    ''' triggered mode. Display_Times uses it as the clock time in those cases.
    ''' </summary>
    Public Const MAX_TIME As Long = 42949672                '~11.9 hours
    ''' <summary>
    ''' GetNewWinIdx does not grow the window arrays beyond this index.
    ''' </summary>
    Public Const MAX_WIN_IDX As Byte = &H11
    ''' <summary>
    ''' Values of calc_mode; Zoom_Initialize stores SET_ZOOM for zoomed windows.
    ''' </summary>
    Public Const SET_ZOOM As Byte = &H0
    Public Const SET_LIM As Byte = &HA
    Public Const SET_MARK As Byte = &H14
    Public Const SET_FIT As Byte = &H1E
    Public Const ESC As Byte = &H0
    ''' <summary>
    ''' DISCR equals draw_style 1, the point renderer.
    ''' </summary>
    Public Const DISCR As Byte = &H1
    'OpenFileDialog modes
    Public Const OPEN_DAQ As Byte = &H1
    ''' <summary>
    ''' Values of fsel_mode. SaveMulti_DAQ sets SAVE_MMP before opening File_Select, and
    ''' File_Comment writes its text only for SAVE_CLC.
    ''' </summary>
    Public Const SAVE_DAQ As Byte = &H2
    Public Const OPEN_MMP As Byte = &H3
    Public Const SAVE_MMP As Byte = &H4
    Public Const OPEN_CLC As Byte = &H5
    Public Const SAVE_CLC As Byte = &H6
    Public Const OPEN_REF As Byte = &H7

    ' Commands used for DAQ
    'selection of current detector
    Public Const SEL_DET1 As String = "400210EF01FE00"
    Public Const SEL_DET2 As String = "400210EF02FD00"
    'DAQ specific standalone commands
    Public Const GET_DAQ_STAT As String = "C00310EF01FE01"
    Public Const GET_FW_VERS As String = "C00331CE01FE02"
    Public Const DAQ_CONT As String = "400110EF04FB00"
    Public Const GET_HV_ACT1 As String = "C003718E01FE02"
    Public Const GET_HV_ACT2 As String = "C003718E02FD02"
    Public Const SET_HVM_OFF1 As String = "400221DE01FE00"
    Public Const SET_HVM_OFF2 As String = "400221DE02FD00"
    Public Const SET_MODES As String = "4004A35C01FE01"
    'general DAQ variables
    Public daq_status As Byte                           'DAQ status
    Public total_rtime As Integer                       'accumulated real-time
    ''' <summary>
    ''' Counts the repetitions so far, and stop limits are multiplied by repeat_no + 1. DAQ_Repeat
    ''' increments it and DAQ_Restart resets it to 0. While it is at least 1, Set_DAQ_Para and
    ''' Set_Detector skip their first-run setup.
    ''' </summary>
    Public repeat_no As Byte                            'number of repetitions

    ''' <summary>
    ''' Per-window state, stored in child_property and indexed like graphs.
    ''' </summary>
    Public Structure ChildStatus
        ''' <summary>
        ''' Heights last drawn for each channel, counted from min_chan. The drawers erase these
        ''' heights before drawing new ones, so the array needs at least max_chan − min_chan + 1
        ''' entries.
        ''' </summary>
        Public clr_data() As Integer          'plot data
        Public calc_mode As Integer           'last called calculation (mode)
        Public Log_Flg As Boolean             'log_scale flag
        Public Dyn_Flg As Boolean             'DAQ_active mode
        ''' <summary>
        ''' min_chan and max_chan give the inclusive channel range shown, and they index raw_data
        ''' directly.
        ''' </summary>
        Public min_chan As Integer            'X-window limit
        Public max_chan As Integer            'X-window limit
        ''' <summary>
        ''' Largest bin in the window. The displayed maximum is max_y + min_y, and the automatic Y
        ''' exponent is derived from max_y.
        ''' </summary>
        Public max_y As Double                'Y max. limit
        ''' <summary>
        ''' Offset added back to raw values for labels, sums and reported extremes.
        ''' </summary>
        Public min_y As Double                'Y min. limit
        Public sum_cts As Double              'data sum in window
        ''' <summary>
        ''' auto_Y is the exponent n of the automatic Y top 2^n. A manu_Y of 0 means automatic
        ''' scaling; otherwise manu_Y is the manual exponent, from 1 to 32.
        ''' </summary>
        Public auto_Y As Byte                 'Y auto-array
        Public manu_Y As Byte                 'Y manu value
        ''' <summary>
        ''' Channel positions of markers 1 to 4; Marker_Init sizes the array up to index 4.
        ''' </summary>
        Public marker() As Integer            'marker array: m1,m2,m3...
        Public title As String                'window title
        ''' <summary>
        ''' Slot of the parent whose raw_data a zoom window shows; a value of 17 or more means the
        ''' window shows its own data.
        ''' </summary>
        Public Zoom_Idx As Byte               'parent index
        ''' <summary>
        ''' CALC (0) means the slot has no window yet, and Child_Init creates a new form only in
        ''' that state.
        ''' </summary>
        Public data_typ As Byte               'flat(calc), Egy or Pos
    End Structure

    ''' <summary>
    ''' Directory of the executable with a trailing backslash; the INI file path is built from it.
    ''' </summary>
    Public ini_path As String = Application.StartupPath & "\"

    'initialization routine for Hardware-parameters
    Public Sub Set_HighVoltage()
        Dim act_val As String = ""
        Dim HV_Act As Long
        Dim HV_Set As Long
        Dim dptr As Int32

        ' Disabling the refresh timer keeps its tick from running while Delay processes messages
        ' between the polls.
        MdiMain.Timer_Refresh.Enabled = False
        Try
            'since USB-call already in control the CtrlPipe will reject a call within it!
            act_val = USB_Ctrl_Trans(GET_HV_ACT1, String.Empty)
            ' Readings are inverted 16-bit PWM values: the last four hex digits are subtracted
            ' from 65535 and the result is multiplied by max_pwm. For example, 'FFF0' with max_pwm
            ' 4 gives (65535 − 65520) × 4 = 60.
            HV_Act = (65535 - CLng("&H" & Right(act_val, 4))) * max_pwm
            ' The set value is decoded the same way from its own read command.
            act_val = USB_Ctrl_Trans("C00330CF01FE02", String.Empty)
            HV_Set = (65535 - CLng("&H" & Right(act_val, 4))) * max_pwm
            ' Only when the actual value is above the set value is an extra command sent before
            ' the wait loop starts.
            If (HV_Act - HV_Set) > 0 Then
                act_val = USB_Ctrl_Trans("400220DF01FE00", String.Empty)
            End If
            ' Polls every 100 ms with one blocking USB call per pass until both values match
            ' exactly, and gives up after 101 passes. The set value is read only once.
            Do While (HV_Act <> HV_Set)
                MdiMain.TSS_lbl_info.Text = " Setting High-Voltage of Detector 1"
                Delay(100)
                'since USB-call already in control the CtrlPipe will reject a call within it!
                act_val = USB_Ctrl_Trans(GET_HV_ACT1, String.Empty)
                HV_Act = (65535 - CLng("&H" & Right(act_val, 4))) * max_pwm
                dptr += 1
                If dptr > 100 Then Exit Do
            Loop

        Catch ex As Exception
            ' A reply that is not hex, such as 'No_HW' without hardware, makes CLng throw, and the
            ' error ends up here as a message box.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, " Set High-Voltage")
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the rate meters and time labels for each active detector, PSD1 before PSD2. In
    ''' calibration mode it returns without touching the labels.
    ''' </summary>
    Public Sub RefreshTimesRateHVC()

        If CAL_FLG = True Then Exit Sub
        If mux_psd1_active > 0 And mux_psd2_active > 0 Then
            Display_Rate(1)
            Display_Times(1)
            Display_Rate(2)
            Display_Times(2)
        ElseIf mux_psd1_active > 0 Then
            Display_Rate(1)
            Display_Times(1)
        ElseIf mux_psd2_active > 0 Then
            Display_Rate(2)
            Display_Times(2)
        End If
    End Sub

    ''' <summary>
    ''' Acts once per change of daq_status. The static temp_stat remembers the last status handled,
    ''' so repeated polls of the same status do not repeat message boxes or saves.
    ''' </summary>
    Public Sub DAQStatusMonitor()
        Static temp_stat As Byte
        Dim det_txt As String

        If temp_stat <> daq_status Then
            MenueItems_DaqStatus()
            temp_stat = daq_status

            ' Statuses 18, 20 and 24 end a multi-DAQ. The frame parameters are then saved, unless
            ' the data are already saved or data-preset mode is active.
            If (daq_status = 18 Or daq_status = 20 Or daq_status = 24) And Not (daq_saved Or DAT_FLG) Then
                SaveMulti_DAQ()
            End If

            If DAQ_OFL = False Then
                ' The mask drops bit 5, and bit 4 identifies detector 2. Codes 12 and 28 (12 + 16)
                ' report an energy overflow on detector 1 or 2, and 14 and 30 a position overflow.
                ' Code 16 on its own reports the gas supply problem.
                Select Case daq_status And &H1F
                    Case 12, 28
                        If (daq_status And &H10) Then
                            det_txt = " Detector 2!"
                        Else
                            det_txt = " Detector 1!"
                        End If
                        MsgBox("Overflow in Energy Spectrum of" & det_txt & vbCrLf & _
                                "Measurement stopped.", MsgBoxStyle.Exclamation, " Acquisition Data Overflow")
                        ' Setting the latch before leaving stops later changes from showing
                        ' another overflow box. ShowStatus is skipped on this pass.
                        DAQ_OFL = True
                        Exit Sub
                    Case 14, 30
                        If (daq_status And &H10) Then
                            det_txt = " Detector 2!"
                        Else
                            det_txt = " Detector 1!"
                        End If
                        MsgBox("Overflow in Position Spectrum of" & det_txt & vbCrLf & _
                        "Measurement stopped.", MsgBoxStyle.Exclamation, " Acquisition Data Overflow")
                        DAQ_OFL = True
                        Exit Sub
                    Case 16
                        MsgBox("Gas pressure dropped below 5 bar!" & vbCrLf & _
                               "High-Voltage switched off and DAQ stopped." & vbCrLf & _
                               "Check Gas Supply and reset Hardware to re-start!", MsgBoxStyle.Critical, " Gas Supply Problem")
                End Select
            End If
            ' Runs for every handled status change except the two overflow exits above.
            ShowStatus()
        End If
    End Sub

    'general refresh procedure
    Public Sub RefreshDynamic()
        ' Starts at the active window's slot, so a maximized active window is the only one
        ' refreshed.
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag
        Dim ch_no As Integer

        'to avoid an enable call of the (last active) Win we need to refresh
        'only the currently active Win in maximized view 
        For ch_no = 0 To UBound(graphs)
            ' Visits up to UBound(graphs) + 1 windows. A spectrum is transferred only when the
            ' visited window is slot 1 or 2, marked dynamic, with Pwr_Mode 0 and its detector
            ' active.
            If DEV_FLG Then    'if hardware connected
                If (Pwr_Mode = 0) And (child_property(f_indx).Dyn_Flg) Then
                    Select Case f_indx
                        Case &H1   'PSD1
                            If (mux_psd1_active > 0) Then
                                Transfer_PSD1(raw_data(1))
                            End If
                        Case &H2   'PSD2
                            If (mux_psd2_active > 0) Then
                                Transfer_PSD2(raw_data(2))
                            End If
                    End Select
                End If

            Else           'DEMO-mode
                ' In demo mode the dummy spectra of all active detectors grow on every pass of the
                ' loop, whichever window is being visited.
                If mux_psd1_active > 0 Then
                    DummyData_Create(1)
                End If
                If mux_psd2_active > 0 Then
                    DummyData_Create(2)
                End If
            End If

            ' A zoom child recomputes its maximum and sum from the parent's fresh data before it
            ' is drawn.
            If child_property(f_indx).Zoom_Idx < 17 Then
                Zoom_Data(f_indx)
            End If

            ' Only dynamic windows that are not minimized are redrawn.
            If graphs(f_indx).WindowState <> FormWindowState.Minimized And (child_property(f_indx).Dyn_Flg) Then
                Plot_Child_Only(f_indx)
            End If
            ' A maximized window covers the others, so the loop ends after it.
            If graphs(f_indx).WindowState = FormWindowState.Maximized Then
                Exit For
            End If

            ' Advances to the next slot. On wrap-around the count restarts at 1, so slot 0 is
            ' skipped.
            f_indx = f_indx + 1
            If f_indx > UBound(child_property) Then f_indx = 1
        Next
    End Sub

    'main refresh procedure
    Public Sub RefreshAndPlotData()
        Dim err_txt As String = String.Empty
        Dim port_no As String = String.Empty
        Dim RateTxt(64) As String

        ' When no acquisition runs, or in data-preset mode, the board is only polled: ReadDAQPara
        ' refreshes daq_status and hands it to DAQStatusMonitor.
        If (DAQ_FLG = False) Or (DAT_FLG = True) Then
            ReadDAQPara()    'update daq_status
            ' StopTime × 1000 is compared with two timer intervals in milliseconds. With StopTime
            ' 1 and an interval of 1000, 1000 < 2000 holds, so the windows get one data refresh
            ' right after the start. Start_FLG limits this to a single refresh.
            If ((StopTime * 1000) < 2 * MdiMain.Timer_Refresh.Interval) And Start_FLG = True Then
                RefreshDynamic()
                Start_FLG = False
            End If
        Else
            ' During acquisition the spectrum transfer also decodes the status header, so
            ' DAQStatusMonitor sees the newest daq_status.
            RefreshDynamic()  'transfer and refresh data
            DAQStatusMonitor()
        End If

        ' Rate and time labels are updated in both branches.
        RefreshTimesRateHVC()

        If DEV_FLG Then
            ShowStatus()
        End If
    End Sub

    Public Sub ShowStatus()
        ' Remembers that the Live-Time label has already been zeroed once for status 7.
        Static first_entry As Boolean
        Dim Info_txt As String = ""

        ' Assigning the masked byte to a Boolean gives True for any non-zero result.
        do_refresh = daq_status And &H1  'bit 0 from daq_status is always: DAQ active!

        ' Window roles take precedence over the DAQ text, checked in this order: marker plus
        ' homogeneity, marker alone, then fit. Each writes its own hint and leaves.
        If mrk_windx < 17 And hom_windx < 17 Then
            Info_txt = "Switch off marker to display results of linearity calculation!"
            MdiMain.TSS_lbl_info.Text = Info_txt
            Exit Sub
        End If
        If mrk_windx < 17 Then
            Info_txt = "Move marker with mouse or cursor keys (+ 'Ctrl' for large steps). "
            Info_txt = Info_txt & "Select marker with 'Ctrl'+ '1..4' or mouse."
            MdiMain.TSS_lbl_info.Text = Info_txt
            Exit Sub
        End If
        If fit_windx < 17 Then
            Info_txt = "Define fit-region with mouse (right button). "
            Info_txt = Info_txt & "Release button to start calculation!"
            MdiMain.TSS_lbl_info.Text = Info_txt
            Exit Sub
        End If

        If CAL_FLG Then
            Info_txt = " Calibration Mode: Energy=ADC1 | Position=ADC2 "
        Else
            ' The odd codes handled below (1 to 13) are running states; the even codes are idle,
            ' paused, finished, waiting or error states.
            Select Case daq_status
                Case 0    'no hardware
                    ' Within ShowStatus only status 0 sets the label colours, and they keep these
                    ' values for later texts.
                    If DEV_FLG Then
                        MdiMain.TSS_lbl_info.BackColor = SystemColors.Control
                        MdiMain.TSS_lbl_info.ForeColor = SystemColors.ControlText
                        Info_txt = " Device initialized and ready to start! "
                    Else
                        MdiMain.TSS_lbl_info.BackColor = Color.Red
                        MdiMain.TSS_lbl_info.ForeColor = Color.White
                        Info_txt = "Running in DEMO-Mode! "
                    End If

                Case 2    'paused
                    Info_txt = " Measurement paused by User. "

                Case 4    'done
                    'test of which counter parameter triggered to stop
                    Info_txt = " Measurement finished by: "
                    Select Case StopMode
                        Case REAL
                            Info_txt = Info_txt & "Real-Time Pre-set "
                        Case LIVE
                            Info_txt = Info_txt & "Live-Time Pre-set "
                        Case SUM_CTS
                            Info_txt = Info_txt & "Pre-set of Sum-Pulses "
                    End Select

                Case 6    'waiting for trigger
                    Info_txt = " ... waiting for Input-Trigger to start measurement "

                Case 8    'finished by trigger
                    Info_txt = " Measurement finished by Input-Trigger "

                ' Whether energy or position is named depends on DataType from the INI settings,
                ' not on the status code.
                Case &HC   '12 
                    If DataType = EGY Then   'data type for energy=1 and position=2
                        Info_txt = " Overflow in Energy-Spectrum of PSD1 "
                    ElseIf DataType = POS Then
                        Info_txt = " Overflow in Position-Spectrum PSD1 "
                    End If

                Case &H10   '16
                    Info_txt = " Emergency Switch Activated!"

                Case &H12     '18
                    Info_txt = " Multiple DAQs: stopped by User"

                Case &H14   '20 
                    Info_txt = " Multiple DAQs: finished: " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " measurements acquired"

                Case &H18   '24
                    Info_txt = " Multiple DAQs: finished by Input-Trigger "

                Case &H1C  '28
                    If DataType = EGY Then   'data type for energy=1 and position=2
                        Info_txt = " Overflow in Energy-Spectrum of PSD2 "
                    ElseIf DataType = POS Then
                        Info_txt = " Overflow in Position-Spectrum PSD2 "
                    End If

                ' The announced limit includes repetitions, so StopTime 60 with repeat_no 2 is
                ' shown as 180 s.
                Case &H1   '1
                    Info_txt = " Measurement started for "
                    Select Case StopMode
                        Case REAL
                            Info_txt = Info_txt & Format(StopTime * (repeat_no + 1), "#,###,##0") & "s Real-Time"
                        Case LIVE
                            Info_txt = Info_txt & Format(StopTime * (repeat_no + 1), "#,###,##0") & "s Live-Time"
                        Case SUM_CTS
                            Info_txt = Info_txt & Format(StopCounts * (repeat_no + 1), "###,###,##0") & " Sum-Counts"
                    End Select

                ' With trigger mode 1 the trigger has already started the run; otherwise the run
                ' is waiting for a trigger to stop it.
                Case &H3   '3
                    If (TrigMode And &H3) = 1 Then
                        Info_txt = "Measurement started by input-trigger for "
                        Select Case StopMode
                            Case REAL
                                Info_txt = Info_txt & Format(StopTime * (repeat_no + 1), "#,###,##0") & "s Real-Time"
                            Case LIVE
                                Info_txt = Info_txt & Format(StopTime * (repeat_no + 1), "#,###,##0") & "s Live-Time"
                            Case SUM_CTS
                                Info_txt = Info_txt & Format(StopCounts * (repeat_no + 1), "###,###,##0") & " Sum-Counts"
                        End Select
                    Else
                        Info_txt = " ... waiting for Input-Trigger to stop measurement"
                    End If

                ' Time presets are shown divided by 100; count presets are shown unchanged.
                Case &H5   '5
                    Select Case StopMode
                        Case REAL
                            Info_txt = " Multiple DAQs: no. " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " active for " & Format(PresetActFrame / 100, "#,###,##0")
                            Info_txt = Info_txt & "s Real-Time"
                        Case LIVE
                            Info_txt = " Multiple DAQs: no. " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " active for " & Format(PresetActFrame / 100, "#,###,##0")
                            Info_txt = Info_txt & "s Live-Time"
                        Case SUM_CTS
                            Info_txt = " Multiple DAQs: no. " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " active for " & Format(PresetActFrame, "#,###,##0")
                            Info_txt = Info_txt & " Sum-Counts"
                    End Select

                Case &H7   '7
                    'primary/idle or preset time adaption
                    If first_entry = False Then
                        MdiMain.lbl_Time2.Text = Format(0, "#,###,##0.0") & " s"
                        first_entry = True
                    End If
                    Info_txt = " Multiple DAQs: no. " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " ... waiting for Input-Trigger to stop"

                Case &H9   '9
                    Info_txt = " Multiple DAQs: no. " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " active for " & Format(PresetActFrame / 100, "#,###,##0")
                    Select Case StopMode
                        Case REAL
                            Info_txt = Info_txt & "s Real-Time"
                        Case LIVE
                            Info_txt = Info_txt & "s Live-Time"
                        Case SUM_CTS
                            Info_txt = Info_txt & " Energy Sum-Counts"
                    End Select

                Case &HB   '11
                    Info_txt = " Multiple DAQs: no. " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " idle for " & CStr(IdleTime) & " sec."

                Case &HD   '13
                    Info_txt = " Multiple DAQs: no. " & CStr(ActFrameNo) & " of " & CStr(TotalNoFrames) & " ... waiting for Input-Trigger to start"
            End Select
        End If
        ' The computed text is dropped while mouse_action is non-zero, whereas the role hints
        ' above are written regardless.
        If mouse_action = 0 Then MdiMain.TSS_lbl_info.Text = Info_txt

    End Sub

    'routine to save DAQ-status with parameters 
    Private Sub SaveMulti_DAQ()
        Dim cnt As Byte    '=index for frames
        Dim idx As Byte
        Dim len_rets As Byte
        Dim ret_val As String
        Dim res As Long
        Dim cmd_str As String
        Dim cmd_str1 As String

        ' Stops the refresh timer for the whole sequence of reads and the modal save dialog, and
        ' restarts it at the end.
        MdiMain.Timer_Refresh.Enabled = False
        'read info about first_frame and last_frame from RAM-block
        ret_val = USB_Ctrl_Trans("C00353AC01FE02", String.Empty)   'check only no. of PSD1 frames!
        ' The expected reply length is the command's last byte doubled, because each byte arrives
        ' as two hex digits. '02' therefore means four characters.
        len_rets = Convert.ToByte(Mid("C00353AC01FE02", 13, 2), 16) * 2
        ' A reply of any other length, such as an error string, leaves first_frame and last_frame
        ' unchanged.
        If (ret_val.Length = len_rets) Then
            first_frame = Convert.ToByte(Mid(ret_val, 1, 2), 16)
            ' With a four-character reply, characters 3 and 4 form last_frame.
            last_frame = Convert.ToByte(Mid(ret_val, 3, 4), 16)
        End If

        ' The number of frames to read is ActFrameNo, or one fewer when a trigger break cut the
        ' sequence short.
        idx = ActFrameNo
        If MULTI_BRK Then idx = idx - 1
        'next reads all idle-time and active-time info
        For cnt = 1 To idx
            ' Each per-frame command carries the frame number as two hex digits before the length
            ' byte 04, so frame 10 gives 'C00354AB010A04'. The second command differs only in its
            ' prefix.
            cmd_str = "C00354AB01" & Hex(cnt).PadLeft(2, "0"c) & "04"
            cmd_str1 = "C00355AA01" & Hex(cnt).PadLeft(2, "0"c) & "04"
            ret_val = USB_Ctrl_Trans(cmd_str, String.Empty)  'read first slave-data and see if detector is connected
            len_rets = Convert.ToByte(Mid(cmd_str, 13, 2), 16) * 2
            If (ret_val.Length = len_rets) Then   'save temporarily last MUX setting before new start
                ' The four-byte reply is read as one big-endian 32-bit hex number, so '00000064'
                ' gives 100. A reply of the wrong length leaves the old row content.
                res = Convert.ToInt64(Mid(ret_val, 1, 8), 16)
                multi_par(cnt - 1, 0) = res
            End If
            ret_val = USB_Ctrl_Trans(cmd_str1, String.Empty)
            len_rets = Convert.ToByte(Mid(cmd_str1, 13, 2), 16) * 2
            If (ret_val.Length = len_rets) Then
                res = Convert.ToInt64(Mid(ret_val, 1, 8), 16)
                multi_par(cnt - 1, 1) = res
            End If
        Next
        ' SAVE_MMP tells File_Select which save to perform, and ShowDialog blocks until the dialog
        ' closes.
        fsel_mode = SAVE_MMP
        File_Select.ShowDialog()
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    'show child related information
    Public Sub Show_ChildInfo(idx As Byte)
        Dim mx_y As Double
        Dim my_y As Double
        Dim mn_y As Double
        Dim m_txt As String

        ' The scale label shows the Y top 2^n, with a manual exponent overriding the automatic
        ' one; exponent 10 is shown as 1,024.
        If child_property(idx).manu_Y = 0 Then
            mx_y = 2 ^ child_property(idx).auto_Y
        Else
            mx_y = 2 ^ child_property(idx).manu_Y
        End If
        ' The data maximum is max_y plus the min_y offset. A total of exactly 1 is shown as 0,
        ' matching the placeholder max_y of 1 that DummyData_Erase and DummyData_Create store.
        my_y = child_property(idx).max_y + child_property(idx).min_y
        If my_y = 1 Then my_y = 0
        mn_y = child_property(idx).min_y
        If child_property(idx).Log_Flg Then
            m_txt = " LOG -"
        Else
            m_txt = " LIN -"
        End If
        If child_property(idx).manu_Y = 0 Then
            m_txt = m_txt & " AUTO"
        Else
            m_txt = m_txt & " MANU"
        End If

        ' The third label carries fit and mean results, so it is hidden here.
        graphs(idx).lbl_info1.Visible = True
        graphs(idx).lbl_info2.Visible = True
        graphs(idx).lbl_info3.Visible = False
        graphs(idx).lbl_info1.Text = " Scale: " & m_txt & ", Max = " & Format(mx_y, "#,###,###,##0 ")
        ' Places the second label directly to the right of the first, whose width depends on its
        ' text.
        graphs(idx).lbl_info2.Left = graphs(idx).lbl_info1.Width + 10
        graphs(idx).lbl_info2.Text = " Data:  Min = " & _
        Format(mn_y, "#,###,###,##0") & ", Max = " & Format((my_y), "#,###,###,##0") & _
        ", Sum = " & Format(child_property(idx).sum_cts, "###,###,###,##0 ")
    End Sub

    'zoom a rectangle from a child (mouse action)
    Public Sub Zoom_Initialize(ByVal X1 As Integer, ByVal X2 As Integer)
        Dim idx As Byte
        ' The slot of the window being zoomed comes from the active form's Tag.
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag
        Dim m_titl As String
        ' Zooming inside a zoom window reuses that window and keeps its parent pointer; zooming
        ' any other window takes a new slot.
        If child_property(f_indx).Zoom_Idx < 17 Then
            idx = f_indx
            m_titl = child_property(idx).title
        Else
            ' GetNewWinIdx returns 0 when no slot is left, and then nothing is zoomed.
            idx = GetNewWinIdx()             'new index and no graphic array required
            If idx = 0 Then Exit Sub
            m_titl = child_property(f_indx).title & " zoomed"
            ' The new window inherits its source's offset and live-update flag and points at the
            ' source, so it draws the source's raw_data.
            child_property(idx).min_y = child_property(f_indx).min_y
            child_property(idx).Dyn_Flg = child_property(f_indx).Dyn_Flg
            child_property(idx).Zoom_Idx = f_indx            'set pointer to data array of parent
        End If
        child_property(idx).title = m_titl
        'next three lines decide on zoom_limits
        child_property(idx).max_chan = X2
        child_property(idx).min_chan = X1
        child_property(idx).calc_mode = SET_ZOOM
        ' In a new slot, data_typ is still CALC when Child_Init runs, so Child_Init creates and
        ' shows a form; data_typ is copied only afterwards. A reused zoom window is repainted
        ' instead.
        Child_Init(idx)
        child_property(idx).data_typ = child_property(f_indx).data_typ
        ' Erase memory covers X2 − X1 + 1 channels plus one spare entry. ReDim zeroes it, so the
        ' first draw erases at height 0.
        ReDim child_property(idx).clr_data(X2 - X1 + 2)
        ' Computes max_y and sum_cts of the chosen range from the parent data.
        Zoom_Data(idx)    'create zoomed data
    End Sub

    'switches new index point to DUMMY Window's
    Public Sub Child_Change(ByVal windx As Byte)

        Select Case windx
            Case EGY_1
                child_property(EGY_1).title = "Acquired Data PSD1"
        End Select
        ' data_typ is set to the slot number before Child_Init runs, so Child_Init repaints the
        ' existing form in graphs(windx) instead of creating one. That form must therefore already
        ' exist.
        child_property(windx).data_typ = windx    'the new pointer
        Child_Init(windx)

    End Sub

    'calculation of the arrival direction (angle) of the neutron 
    'based on the properties of the active detector
    'all formulas are tested BUT not reliable because of missing alignment of detector
    Private Sub ScatteringVector_Length(det_range As Integer, psd_pb_offset As Integer, SampDet_dist As Integer, pos_marker As Integer, x_fact1 As Double, x_fact2 As Double, ByRef x_value As Double)
        ' The angle is computed in Single precision.
        Dim dy As Single
        Dim dr As Single
        Dim delta As Single

        ' Mode 1 measures from a shifted centre, mode 2 adds a fixed angular offset to an
        ' arctangent, and mode 3 goes through arc-sines of the sample distance. Other modes leave
        ' delta at 0.
        Select Case PSD_AlignMode
            Case &H1        'In case of Lens-Detector?
                ' The centre is half the detector range minus x_fact2, so range 1024 and x_fact2
                ' 12 give 500.
                dy = det_range / 2 - x_fact2      'NOT VERIFIED about 16-bit and scaling
                ' The angle is the arctangent of the distance to that centre, scaled by x_fact1
                ' per channel.
                delta = Atan((pos_marker - dy) * x_fact1)
            Case &H2    'direct offset to limit one has a offset-idx of 20000 for a
                'value associated with 2000urad; thus we leave in urad and convert to rad 
                'since limit-error is 0.1urad the accuracy is about 0.05urad.
                'The difference between both ends of the detector should be about 2mrad 
                'when scaled with 0.1 associates this with about 2000urad or 2mrad by a
                'converter with total of 20000.
                delta = psd_pb_offset * PI / 180000 + Atan((pos_marker - det_range / 2) * x_fact1)
            Case &H3
                dy = det_range / 2 - x_fact2
                ' dr is L / 5 × asin(...), with L the sample distance, and delta is 2 × asin(dr /
                ' (L / 5)). Each arc-sine argument must stay within −1..1, otherwise Math.Asin
                ' returns NaN.
                dr = SampDet_dist / 5 * Asin((pos_marker - dy) * x_fact1 / 2)
                delta = 2 * Asin((dr) / (SampDet_dist / 5))
        End Select
        ' Mark mode 4 returns the angle itself. Other modes turn it into delta-q = 2 × 10^6 ×
        ' sin(delta / 2) / lambda, so delta 0.002 with lambda 500 gives 4.
        If mark_mode = 4 Then
            x_value = delta     '=scat-angle
        Else
            x_value = CSng(2.0 * (1.0E6 * Sin(delta / 2)) / lambda)     '=delta-q
        End If
    End Sub

    'calculates the standard deviation and mean value of data in a specified range
    Private Sub Mean_Calc()
        Dim idx As Integer
        ' The statistics cover the homogeneity window's channel range but read the parent data
        ' chosen by its Zoom_Idx.
        Dim f_indx As Integer = child_property(hom_windx).max_chan
        Dim s_indx As Integer = child_property(hom_windx).min_chan
        Dim data_sel As Byte = child_property(hom_windx).Zoom_Idx
        Dim x_ext As Integer = f_indx - s_indx
        Dim txt1 As String
        Dim ref_err As Double
        Dim av_err As Double

        graphs(hom_windx).lbl_info3.Visible = True
        graphs(hom_windx).lbl_info1.Visible = False
        graphs(hom_windx).lbl_info2.Visible = False

        ref_err = 0
        av_err = child_property(hom_windx).sum_cts / (x_ext + 1)
        AverageVal = av_err
        For idx = s_indx To f_indx
            ref_err = ref_err + (raw_data(data_sel)(idx) - av_err) ^ 2
        Next
        ref_err = Sqrt(ref_err / x_ext)

        txt1 = " Mean Value: "
        txt1 = txt1 & Format(av_err, "#,###,##0.0")
        If av_err Then
            txt1 = txt1 & " / Standard Deviation: " & Format(ref_err, "#,###,##0.0")
            If (ref_err / av_err) > 1 Then
                txt1 = txt1 & " / Delta (Std.Dev./Mean): n.a. "
            Else
                txt1 = txt1 & " / Delta (Std.Dev./Mean): " & Format(ref_err / av_err, "#0.00% ")
            End If
        Else
            txt1 = txt1 & " / Standard Deviation: none "
            txt1 = txt1 & " / Delta (Std.Dev./Mean): n.a. "
        End If
        graphs(hom_windx).lbl_info3.Text = txt1
    End Sub

    'replots last data to a child with help of idx (only Windows Drawing)
    Public Sub Plot_Child_Only(windx As Byte)
        Dim parent_idx As Byte
        Dim max_y As Integer
        Dim max_ys As Double
        Dim x_fact As Double
        Dim log_scale As Boolean = child_property(windx).Log_Flg
        Dim draw_type As Byte = child_property(windx).data_typ
        Dim data_sel As Byte = child_property(windx).Zoom_Idx

        If (graphs(windx).WindowState <> FormWindowState.Minimized) And (draw_type > 0) Then
            If (data_sel < 17) Then
                parent_idx = data_sel
                If (MdiMain.TSB_Refresh.Visible) Then Zoom_Data(windx)
            Else
                parent_idx = windx
            End If

            max_ys = child_property(parent_idx).max_y

            If child_property(windx).manu_Y = 0 Then
                If max_ys = 0 Then
                    max_y = 1
                Else
                    max_y = CInt(Log(max_ys) / LOG2 + 0.5)
                    If max_ys = 2 ^ max_y - 1 Then max_y = max_y + 1
                End If
                If (child_property(windx).auto_Y <> max_y) Then
                    child_property(windx).auto_Y = max_y
                End If
            Else
                max_y = child_property(windx).manu_Y
            End If
            If log_scale Then
                x_fact = GRAPH_MAX / Log(2 ^ max_y)
            Else
                x_fact = GRAPH_MAX / 2 ^ max_y
            End If

            Select Case windx      'prob. fit or homogeneity is in it with win_idx
                Case fit_windx
                    Fitting.PlotFitCurve()
                Case hom_windx
                    Mean_Calc()
                Case mrk_windx
                    Marker_Show(windx)
                Case Else
                    Show_ChildInfo(windx)
            End Select
            Select Case draw_style
                Case DISCR
                    WinDrawDynPoints(raw_data(parent_idx), windx, x_fact)
                Case 2
                    WinDrawDynLines(raw_data(parent_idx), windx, x_fact)
                Case 3
                    WinDrawDynCols(raw_data(parent_idx), windx, x_fact)
            End Select
        End If
    End Sub

    'data plotting
    Public Sub Plot_Child_Data(windx As Byte)
        Dim parent_idx As Byte
        Dim max_y As Integer
        Dim max_ys As Double
        Dim x_fact As Double
        Dim log_scale As Boolean = child_property(windx).Log_Flg
        Dim draw_type As Byte = child_property(windx).data_typ
        Dim data_sel As Byte = child_property(windx).Zoom_Idx

        max_ys = child_property(windx).max_y
        If (graphs(windx).WindowState <> FormWindowState.Minimized) And (draw_type > 0) Then
            If (data_sel < 17) Then
                parent_idx = data_sel
            Else
                parent_idx = windx
            End If

            If child_property(windx).manu_Y = 0 Then
                If max_ys = 0 Then
                    max_y = 1
                Else
                    max_y = CInt(Log(max_ys) / LOG2 + 0.5)
                    If max_ys = 2 ^ max_y - 1 Then max_y = max_y + 1
                End If
                If (child_property(windx).auto_Y <> max_y) Then
                    child_property(windx).auto_Y = max_y
                End If
            Else
                max_y = child_property(windx).manu_Y
            End If
            If log_scale Then
                x_fact = GRAPH_MAX / Log(2 ^ max_y)
            Else
                x_fact = GRAPH_MAX / 2 ^ max_y
            End If

            Select Case draw_style
                Case DISCR
                    WinDrawDynPoints(raw_data(parent_idx), windx, x_fact)
                Case 2
                    WinDrawDynLines(raw_data(parent_idx), windx, x_fact)
                Case 3
                    WinDrawDynCols(raw_data(parent_idx), windx, x_fact)
            End Select
        End If
    End Sub

    'Basic routines
    'routine to read commands that are continuously refreshed
    Public Sub ReadDAQPara()
        Dim ADC_Rates(16) As UInt32
        Dim err_txt As String = String.Empty
        Dim len_rs As Byte
        Dim win_cnt As Byte
        Dim win_idx As Byte
        Dim bcnt As Byte
        Dim ret_val As String = String.Empty    'string to get return values
        Dim ret_bytes(64) As String
        Dim res As UInt32
        Dim rec_idx As Int32

        If DEV_FLG Then                      'in Demo-mode leave settings as they are
            If mux_psd1_active > 0 And mux_psd2_active > 0 Then
                'sends a command to DAQ and reads all possible commands
                ret_val = USB_Ctrl_Trans("C00320DF01FE20", String.Empty)
                len_rs = ret_val.Length
                rec_idx = 0
                If len_rs = &H40 Then
                    win_cnt = 0
                    For win_idx = &H1 To len_rs Step 2
                        win_cnt = win_cnt + 1
                        ret_bytes(win_cnt) = CByte("&h" & Mid(ret_val, win_idx, 2)).ToString
                    Next
                    For win_idx = 1 To len_rs / 2 Step 4
                        rec_idx = rec_idx + 1
                        For bcnt = 0 To 3
                            res = res + CUInt(CInt(ret_bytes(win_idx + bcnt)) * 2 ^ (8 * bcnt))
                        Next
                        ADC_Rates(4 + rec_idx) = res
                        res = 0
                    Next
                    TotalNoFrames = ADC_Rates(5) \ 2 ^ 24
                    ActFrameNo = CInt((ADC_Rates(5) - TotalNoFrames * 2 ^ 24) \ 2 ^ 16) + 1
                    IdleTime = ADC_Rates(5) - TotalNoFrames * 2 ^ 24 - (ActFrameNo - 1) * 2 ^ 16
                    PresetActFrame = ADC_Rates(6)
                    ADC_Rate(0) = ADC_Rates(7)
                    DAT_Rate(0) = ADC_Rates(8)
                    DET_Rate(0) = ADC_Rates(9)
                    RealTime(0) = ADC_Rates(10)
                    LiveEndTime = ADC_Rates(11)
                    daq_status = ADC_Rates(12) And &H3F

                End If
                'sends a command to DAQ and reads all possible commands
                ret_val = USB_Ctrl_Trans("C00320DF02FD20", String.Empty)
                len_rs = ret_val.Length
                rec_idx = 0
                If len_rs = &H40 Then
                    win_cnt = 0
                    For win_idx = &H1 To len_rs Step 2
                        win_cnt = win_cnt + 1
                        ret_bytes(win_cnt) = CByte("&h" & Mid(ret_val, win_idx, 2)).ToString
                    Next
                    For win_idx = 1 To len_rs / 2 Step 4
                        rec_idx = rec_idx + 1
                        For bcnt = 0 To 3
                            res = res + CUInt(CInt(ret_bytes(win_idx + bcnt)) * 2 ^ (8 * bcnt))
                        Next
                        ADC_Rates(4 + rec_idx) = res
                        res = 0
                    Next
                    TotalNoFrames = ADC_Rates(5) \ 2 ^ 24
                    ActFrameNo = CInt((ADC_Rates(5) - TotalNoFrames * 2 ^ 24) \ 2 ^ 16) + 1
                    IdleTime = ADC_Rates(5) - TotalNoFrames * 2 ^ 24 - (ActFrameNo - 1) * 2 ^ 16
                    PresetActFrame = ADC_Rates(6)
                    ADC_Rate(1) = ADC_Rates(7)
                    DAT_Rate(1) = ADC_Rates(8)
                    DET_Rate(1) = ADC_Rates(9)
                    RealTime(1) = ADC_Rates(10)
                    LiveEndTime = ADC_Rates(11)
                    daq_status = ADC_Rates(12) And &H3F

                End If
            ElseIf mux_psd1_active > 0 Then
                'sends a command to DAQ and reads all possible commands
                ret_val = USB_Ctrl_Trans("C00320DF01FE20", String.Empty)
                len_rs = ret_val.Length
                rec_idx = 0
                If len_rs = &H40 Then
                    win_cnt = 0
                    For win_idx = &H1 To len_rs Step 2
                        win_cnt = win_cnt + 1
                        ret_bytes(win_cnt) = CByte("&h" & Mid(ret_val, win_idx, 2)).ToString
                    Next
                    For win_idx = 1 To len_rs / 2 Step 4
                        rec_idx = rec_idx + 1
                        For bcnt = 0 To 3
                            res = res + CUInt(CInt(ret_bytes(win_idx + bcnt)) * 2 ^ (8 * bcnt))
                        Next
                        ADC_Rates(4 + rec_idx) = res
                        res = 0
                    Next
                    TotalNoFrames = ADC_Rates(5) \ 2 ^ 24
                    ActFrameNo = CInt((ADC_Rates(5) - TotalNoFrames * 2 ^ 24) \ 2 ^ 16) + 1
                    IdleTime = ADC_Rates(5) - TotalNoFrames * 2 ^ 24 - (ActFrameNo - 1) * 2 ^ 16
                    PresetActFrame = ADC_Rates(6)
                    ADC_Rate(0) = ADC_Rates(7)
                    DAT_Rate(0) = ADC_Rates(8)
                    DET_Rate(0) = ADC_Rates(9)
                    RealTime(0) = ADC_Rates(10)
                    LiveEndTime = ADC_Rates(11)
                    daq_status = ADC_Rates(12) And &H3F    'limit to 6bit

                End If

            ElseIf mux_psd2_active > 0 Then
                'sends a command to DAQ and reads all possible commands
                ret_val = USB_Ctrl_Trans("C00320DF02FD20", String.Empty)
                len_rs = ret_val.Length
                rec_idx = 0
                If len_rs = &H40 Then
                    win_cnt = 0
                    For win_idx = &H1 To len_rs Step 2
                        win_cnt = win_cnt + 1
                        ret_bytes(win_cnt) = CByte("&h" & Mid(ret_val, win_idx, 2)).ToString
                    Next
                    For win_idx = 1 To len_rs / 2 Step 4
                        rec_idx = rec_idx + 1
                        For bcnt = 0 To 3
                            res = res + CUInt(CInt(ret_bytes(win_idx + bcnt)) * 2 ^ (8 * bcnt))
                        Next
                        ADC_Rates(4 + rec_idx) = res
                        res = 0
                    Next
                    TotalNoFrames = ADC_Rates(5) \ 2 ^ 24
                    ActFrameNo = CInt((ADC_Rates(5) - TotalNoFrames * 2 ^ 24) \ 2 ^ 16) + 1
                    IdleTime = ADC_Rates(5) - TotalNoFrames * 2 ^ 24 - (ActFrameNo - 1) * 2 ^ 16
                    PresetActFrame = ADC_Rates(6)
                    ADC_Rate(1) = ADC_Rates(7)
                    DAT_Rate(1) = ADC_Rates(8)
                    DET_Rate(1) = ADC_Rates(9)
                    RealTime(1) = ADC_Rates(10)
                    LiveEndTime = ADC_Rates(11)
                    daq_status = ADC_Rates(12) And &H3F    'limit to 6bit

                End If

            End If

            DAQStatusMonitor()
        End If
    End Sub

    'refresh all parameters as a booster!
    Public Sub ReDrawAll()
        Dim idx As Byte
        Dim parent_idx As Byte
        Dim data_sel As Byte
        Dim draw_type As Byte     'no data = 0
        Dim max_y As Integer
        Dim x_fact As Double
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag
        Dim max_ys As Double
        Dim log_scale As Boolean

        For idx = 0 To UBound(graphs)
            max_ys = child_property(f_indx).max_y
            log_scale = child_property(f_indx).Log_Flg
            data_sel = child_property(f_indx).Zoom_Idx
            draw_type = child_property(f_indx).data_typ

            If (graphs(f_indx).WindowState <> FormWindowState.Minimized) And (draw_type > 0) Then
                If child_property(f_indx).manu_Y = 0 Then
                    If max_ys = 0 Then
                        max_y = 1
                    Else
                        max_y = CInt(Log(max_ys) / LOG2 + 0.5)
                        If max_ys = 2 ^ max_y - 1 Then max_y = max_y + 1
                    End If
                    If (child_property(f_indx).auto_Y <> max_y) Then
                        child_property(f_indx).auto_Y = max_y
                    End If
                Else
                    max_y = child_property(f_indx).manu_Y
                End If
                If log_scale Then
                    x_fact = GRAPH_MAX / Log(2 ^ max_y)
                Else
                    x_fact = GRAPH_MAX / 2 ^ max_y
                End If
                If data_sel < 17 Then
                    parent_idx = data_sel
                Else
                    parent_idx = f_indx
                End If
                Select Case f_indx    'prob. fit or homogeneity is in it with win_idx
                    Case fit_windx
                        Fitting.PlotFitCurve()
                    Case hom_windx
                        Mean_Calc()
                    Case mrk_windx
                        Marker_Show(f_indx)
                    Case Else
                        Show_ChildInfo(f_indx)
                End Select

                Select Case draw_style
                    Case DISCR
                        WinDrawDynPoints(raw_data(parent_idx), f_indx, x_fact)
                    Case 2
                        WinDrawDynLines(raw_data(parent_idx), f_indx, x_fact)
                    Case 3
                        WinDrawDynCols(raw_data(parent_idx), f_indx, x_fact)
                End Select
                Draw_X_Scale(f_indx)
            End If

            If graphs(f_indx).WindowState = FormWindowState.Maximized Then Exit For

            f_indx = f_indx + 1
            If f_indx > UBound(graphs) Then
                If graphs(0).Visible = True Then
                    f_indx = 0
                Else
                    f_indx = 1
                End If
            End If
        Next

    End Sub

    'enabling psd1/2 window according to activation parameters
    Public Sub Child_ON_OFF()
        Dim dyn_idx As Byte
        Dim data_typ As Byte

        Try
            If mux_psd1_active = 0 And mux_psd2_active > 0 Then
                For dyn_idx = 1 To UBound(child_property)
                    data_typ = child_property(dyn_idx).data_typ
                    If child_property(dyn_idx).Dyn_Flg AndAlso (data_typ = 1 Or data_typ = 2) Then
                        graphs(dyn_idx).Close()
                    End If
                Next
                If child_property(EGY_2).data_typ = CALC Then
                    child_property(EGY_2).title = "Acquired Data: PSD2 Energy"
                    Child_Init(EGY_2)
                    child_property(EGY_2).data_typ = EGY_2    'data type = 2 for Position data
                End If

            ElseIf mux_psd1_active > 0 And mux_psd2_active = 0 Then
                For dyn_idx = 1 To UBound(child_property)
                    data_typ = child_property(dyn_idx).data_typ
                    If child_property(dyn_idx).Dyn_Flg AndAlso (data_typ = 2 Or data_typ = 4) Then
                        graphs(dyn_idx).Close()
                    End If
                Next
                If child_property(EGY_1).data_typ = CALC Then
                    child_property(EGY_1).title = "Acquired Data: PSD1 Energy"
                    Child_Init(EGY_1)
                    child_property(EGY_1).data_typ = EGY_1
                End If

            ElseIf mux_psd1_active > 0 And mux_psd2_active > 0 Then
                If child_property(EGY_1).data_typ = CALC Then
                    child_property(EGY_1).title = "Acquired Data: PSD1 Energy"
                    Child_Init(EGY_1)
                    child_property(EGY_1).data_typ = EGY_1    'data type = 1 for Energy data
                End If
                If child_property(EGY_2).data_typ = CALC Then
                    child_property(EGY_2).title = "Acquired Data: PSD2 Energy"
                    Child_Init(EGY_2)
                    child_property(EGY_2).data_typ = EGY_2    'data type = 2 for Position data
                End If
            End If
            'first check those windows which can stay
            For dyn_idx = 1 To UBound(child_property)
                If child_property(dyn_idx).Zoom_Idx < 17 Then
                    graphs(dyn_idx).Close()
                Else
                    graphs(dyn_idx).PB_Plot.Refresh()
                End If
            Next
            psd_changed = False
            If MdiMain.TSM_WinAutoArrange.Checked Then      're-arrange tiles
                If MdiMain.TSM_WinVertical.Checked Then MdiMain.TSB_TileVert.PerformClick()
                If MdiMain.TSM_WinHorizontal.Checked Then MdiMain.TSB_TileHor.PerformClick()
                If MdiMain.TSM_WinCascade.Checked Then MdiMain.TSB_Cascade.PerformClick()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, " Child On/Off")
        End Try

    End Sub

    'child window Y-axis scaling modes (picture box 1)
    Public Sub Y_ScaleLinear()
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag

        If child_property(f_indx).Log_Flg Then
            MdiMain.TSM_Disp_LinLog.Text = "&Log. Scale"
            MdiMain.TSB_LIN.Checked = True
            MdiMain.TSB_LOG.Checked = False
            child_property(f_indx).Log_Flg = False
        End If
        If Not (DAQ_FLG And child_property(f_indx).Dyn_Flg) Then
            If fit_windx = f_indx Then
                Fitting.PlotFitCurve()      'updates Fit Information 
            ElseIf f_indx = mrk_windx Then
                Marker_Show(f_indx)
            ElseIf f_indx = hom_windx Then
                Mean_Calc()
            Else
                Show_ChildInfo(f_indx)
            End If
        End If
        graphs(f_indx).PB_Plot.Refresh()

        Plot_Child_Only(f_indx)

    End Sub

    'child window Y-axis up-scaling mode (Plot_1)
    Public Sub Y_ScaleDecrement()
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag

        If child_property(f_indx).manu_Y = 0 Then child_property(f_indx).manu_Y = child_property(f_indx).auto_Y
        ' An auto exponent of 0 (maximum 1) stays 0 here and becomes 1 below.
        If child_property(f_indx).manu_Y > 0 Then child_property(f_indx).manu_Y = child_property(f_indx).manu_Y - 1
        If child_property(f_indx).manu_Y < 1 Then child_property(f_indx).manu_Y = 1
        MdiMain.TSB_Auto.Checked = False
        MdiMain.TSB_Inc.Checked = False
        MdiMain.TSB_Dec.Checked = True
        If Not (DAQ_FLG And child_property(f_indx).Dyn_Flg) Then
            If fit_windx = f_indx Then
                Fitting.PlotFitCurve()      'updates Fit Information 
            ElseIf f_indx = mrk_windx Then
                Marker_Show(f_indx)
            ElseIf f_indx = hom_windx Then
                Mean_Calc()
            Else
                Show_ChildInfo(f_indx)
            End If
        End If
        graphs(f_indx).PB_Plot.Refresh()

        Plot_Child_Only(f_indx)

    End Sub

    Public Sub ClearAllChilds()
        Dim idx As Byte

        For idx = 1 To UBound(child_property)
            graphs(idx).PB_Plot.Refresh()
        Next
    End Sub

    'child window Y-axis automatic scaling mode (Plot_1)
    Public Sub Y_ScaleAutomatic()
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag

        child_property(f_indx).manu_Y = 0
        MdiMain.TSB_Inc.Checked = False
        MdiMain.TSB_Dec.Checked = False
        MdiMain.TSB_Auto.Checked = True
        If Not (DAQ_FLG And child_property(f_indx).Dyn_Flg) Then
            If fit_windx = f_indx Then
                Fitting.PlotFitCurve()      'updates Fit Information 
            ElseIf f_indx = mrk_windx Then
                Marker_Show(f_indx)
            ElseIf f_indx = hom_windx Then
                Mean_Calc()
            Else
                Show_ChildInfo(f_indx)
            End If
        End If
        graphs(f_indx).PB_Plot.Refresh()

        Plot_Child_Only(f_indx)

    End Sub

    'child window Y-axis up-scaling mode (Plot_1)
    Public Sub Y_ScaleIncrement()
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag

        If child_property(f_indx).manu_Y = 0 Then child_property(f_indx).manu_Y = child_property(f_indx).auto_Y
        child_property(f_indx).manu_Y = child_property(f_indx).manu_Y + 1
        If child_property(f_indx).manu_Y > 32 Then child_property(f_indx).manu_Y = 32
        MdiMain.TSB_Auto.Checked = False
        MdiMain.TSB_Dec.Checked = False
        MdiMain.TSB_Inc.Checked = True
        If Not (DAQ_FLG And child_property(f_indx).Dyn_Flg) Then
            If fit_windx = f_indx Then
                Fitting.PlotFitCurve()      'updates Fit Information 
            ElseIf f_indx = mrk_windx Then
                Marker_Show(f_indx)
            ElseIf f_indx = hom_windx Then
                Mean_Calc()
            Else
                Show_ChildInfo(f_indx)
            End If
        End If
        graphs(f_indx).PB_Plot.Refresh()

        Plot_Child_Only(f_indx)

    End Sub

    'child window Y-axis LOG-scaling mode (if possible)
    Public Sub Y_ScaleLOG()
        Dim f_indx As Byte = MdiMain.ActiveMdiChild.Tag

        If (child_property(f_indx).Log_Flg = False) Then
            MdiMain.TSM_Disp_LinLog.Text = "&Lin. Scale"
            MdiMain.TSB_LIN.Checked = False
            MdiMain.TSB_LOG.Checked = True
            child_property(f_indx).Log_Flg = True
        End If
        If Not (DAQ_FLG And child_property(f_indx).Dyn_Flg) Then
            If (fit_windx = f_indx) Then
                Fitting.PlotFitCurve()      'updates Fit Information 
            ElseIf f_indx = mrk_windx Then           'updates Marker Information 
                Marker_Show(f_indx)
            ElseIf f_indx = hom_windx Then
                Mean_Calc()
            Else
                Show_ChildInfo(f_indx)
            End If
        End If
        graphs(f_indx).PB_Plot.Refresh()

        Plot_Child_Only(f_indx)

    End Sub

    'initialize marker
    Public Sub Marker_Init(mark_on As Boolean, idx As Byte)
        Dim x_ext As Integer = child_property(idx).max_chan, dist As Integer
        Dim x_span As Integer = child_property(idx).min_chan
        Dim f_indx As Integer = x_ext - x_span
        Dim loc_idx As Byte

        If mark_on Then
            ReDim Preserve child_property(idx).marker(4)
            graphs(idx).lbl_info1.Visible = False
            graphs(idx).lbl_info2.Visible = False
            If fit_windx = idx Then graphs(fit_windx).lbl_info3.Visible = False
            If mrk_windx = 17 And child_property(idx).marker(1) = 0 Then  'to keep the positions when marker is not switched off
                dist = f_indx / 4
                For loc_idx = 1 To 4
                    child_property(idx).marker(loc_idx) = x_span + (loc_idx - 1) * dist + dist / 2
                Next
            End If
        Else          'marker switched off
            idx = mrk_windx
            If fit_windx = idx Then
                graphs(fit_windx).lbl_info3.Visible = True
            ElseIf hom_windx = idx Then
                Mean_Calc()
            Else
                Show_ChildInfo(idx)
            End If
            graphs(idx).PB_Plot.Refresh()
        End If
        'turning on or off the marker labels
        If (child_property(idx).data_typ > 0) Then
            If mark_on Then
                'next two lines assure that marker window labels are centered underneath then graph
                graphs(idx).lbl_mark1.Visible = True
                graphs(idx).lbl_mark2.Visible = True
                graphs(idx).lbl_mark3.Visible = True
                graphs(idx).lbl_mark4.Visible = True
            Else
                graphs(idx).lbl_mark1.Visible = False
                graphs(idx).lbl_mark2.Visible = False
                graphs(idx).lbl_mark3.Visible = False
                graphs(idx).lbl_mark4.Visible = False
            End If
        End If
    End Sub

    'show marker and related data
    Public Sub Marker_Show(ByVal cnt As Byte)
        Dim vect_len As Double
        Dim x_ext As Integer
        Dim data_idx As Byte
        Dim idx As Integer
        Dim mx_pos As Integer
        Dim mx_of_sd As Integer
        Dim my_of_psd As Integer
        Dim mzvalue As String = String.Empty
        Dim mxvalue As String = String.Empty
        Dim data_typ As Byte = child_property(cnt).data_typ
        Dim data_sel As Byte = child_property(cnt).Zoom_Idx
        Dim min_span As Integer = child_property(cnt).min_chan
        Dim max_span As Integer = child_property(cnt).max_chan
        Dim info_txt(4) As String
        Dim x_fact1 As Double
        Dim y_fact1 As Double
        Dim x_fact2 As Double
        Dim y_fact2 As Double

        graphs(cnt).lbl_info1.Visible = False
        graphs(cnt).lbl_info2.Visible = False
        graphs(cnt).lbl_info3.Visible = False
        graphs(cnt).lbl_mark1.Visible = True         're-draw marker labels
        graphs(cnt).lbl_mark2.Visible = True
        graphs(cnt).lbl_mark3.Visible = True
        graphs(cnt).lbl_mark4.Visible = True

        Static head_txt(4) As String    'array to display in Marker labels
        head_txt(1) = " &1:"
        head_txt(2) = " &2:"
        head_txt(3) = " &3:"
        head_txt(4) = " &4:"

        If (mrk_windx = cnt) Then
            'marker label audit (for global marker)
            If data_sel < 17 Then
                data_idx = data_sel
                x_ext = child_property(data_sel).max_chan
            Else
                data_idx = cnt
                x_ext = child_property(cnt).max_chan
            End If
            x_fact1 = x_fact(0) / x_ext
            y_fact1 = x_fact(1) / x_ext
            x_fact2 = x_fact(2) * x_ext / 1024
            y_fact2 = x_fact(3) * x_ext / 1024
            mx_of_sd = CInt(x_fact(4))
            my_of_psd = CInt(x_fact(5))
            'marker label audit ends

            Select Case mark_mode
                Case 0
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")    'y-axis 
                            If child_property(cnt).calc_mode = 10 Then 'from FFT calculation
                                mxvalue = Format((mx_pos * fft_x_fact), " #0.000e-0")
                                info_txt(idx) = head_txt(idx) & mxvalue & "# / " & mzvalue
                            Else           'no change
                                mxvalue = Format(mx_pos, " ####")
                                info_txt(idx) = head_txt(idx) & mxvalue & "# / " & mzvalue
                            End If
                        Else
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

                Case 1
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")    'y-axis 
                            If data_typ = EGY_2 Then
                                ScatteringVector_Length(x_ext, det1_offset, mx_of_sd, mx_pos, x_fact1, x_fact2, vect_len)
                                mxvalue = Format(vect_len, " #0.00e-0 ")
                                info_txt(idx) = head_txt(idx) & mxvalue & "nm-1 /" & mzvalue
                            ElseIf data_typ = POS_2 And PSD_AlignMode = &H2 Then    'this is the limit-setting mode!
                                ScatteringVector_Length(x_ext, det2_offset, my_of_psd, mx_pos, y_fact1, y_fact2, vect_len)
                                mxvalue = Format(vect_len, " ##0.000 ")
                                info_txt(idx) = head_txt(idx) & mxvalue & "nm-1 /" & mzvalue
                            Else
                                vect_len = mx_pos
                                mxvalue = Format(mx_pos, " ####")
                                info_txt(idx) = head_txt(idx) & mxvalue & "# /" & mzvalue
                            End If
                        Else      'out of range
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

                Case 2
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")
                            If data_typ = EGY_2 Then
                                ScatteringVector_Length(x_ext, det1_offset, mx_of_sd, mx_pos, x_fact1, x_fact2, vect_len)
                                mxvalue = Format(2 * PI * vect_len, " ##0.00e-0 ")
                                info_txt(idx) = head_txt(idx) & mxvalue & "nm-1 /" & mzvalue
                            ElseIf data_typ = POS_2 And PSD_AlignMode = &H2 Then
                                ScatteringVector_Length(x_ext, det2_offset, my_of_psd, mx_pos, y_fact1, y_fact2, vect_len)
                                mxvalue = Format(2 * PI * vect_len, " ##0.000 ")
                                info_txt(idx) = head_txt(idx) & mxvalue & "nm-1 /" & mzvalue
                            Else      'marker value
                                mxvalue = Format(mx_pos, " ####")
                                info_txt(idx) = head_txt(idx) & mxvalue & "# /" & mzvalue
                            End If
                        Else
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

                Case 3
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")
                            If data_typ = EGY_2 Then
                                If x_fact(0) Then  'to avoid devide by 0
                                    ScatteringVector_Length(x_ext, det1_offset, mx_of_sd, mx_pos, x_fact1, x_fact2, vect_len)
                                    vect_len = 1 / vect_len
                                    mxvalue = Format(vect_len, " #0.0")
                                    If Abs(vect_len) < 100 Then mxvalue = Format(vect_len, " #0.00")
                                    If Abs(vect_len) < 10 Then mxvalue = Format(vect_len, " #0.000")
                                    info_txt(idx) = head_txt(idx) & mxvalue & "nm /" & mzvalue
                                Else
                                    info_txt(idx) = head_txt(idx) & "n.a. /" & mzvalue
                                End If
                            ElseIf data_typ = POS_2 And PSD_AlignMode = &H2 Then
                                ScatteringVector_Length(x_ext, det2_offset, my_of_psd, mx_pos, y_fact1, y_fact2, vect_len)
                                If vect_len Then
                                    vect_len = 1 / vect_len
                                    mxvalue = Format(vect_len, " 0.0000 ")
                                    info_txt(idx) = head_txt(idx) & mxvalue & "nm /" & mzvalue
                                Else
                                    info_txt(idx) = head_txt(idx) & "n.a. /" & mzvalue
                                End If
                            Else      'marker value
                                mxvalue = Format(mx_pos, " ####")
                                info_txt(idx) = head_txt(idx) & mxvalue & "# /" & mzvalue
                            End If
                        Else
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

                Case 4
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")
                            If data_typ = EGY_2 Then
                                ScatteringVector_Length(x_ext, det1_offset, mx_of_sd, mx_pos, x_fact1, x_fact2, vect_len)
                                mxvalue = Format(vect_len, " #0.000")
                                info_txt(idx) = head_txt(idx) & mxvalue & "° /" & mzvalue
                            ElseIf data_typ = POS_2 And PSD_AlignMode = &H2 Then
                                ScatteringVector_Length(x_ext, det2_offset, my_of_psd, mx_pos, y_fact1, y_fact2, vect_len)
                                mxvalue = Format(vect_len, " #0.00 ")
                                info_txt(idx) = head_txt(idx) & mxvalue & "° /" & mzvalue
                            Else      'marker value
                                mxvalue = Format(mx_pos, " ####")
                                info_txt(idx) = head_txt(idx) & mxvalue & "# /" & mzvalue
                            End If
                        Else
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

                Case 5
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")
                            If (data_typ = EGY_1) Or (data_typ = EGY_2) Then
                                mxvalue = Format((mx_pos * x_fact(0)), " ##0.000") & "keV"
                                info_txt(idx) = head_txt(idx) & mxvalue & " /" & mzvalue
                            Else    'position value
                                mxvalue = Format(mx_pos, " ####")
                                info_txt(idx) = head_txt(idx) & mxvalue & "# /" & mzvalue
                            End If
                        Else          'out of range
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

                Case 6
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")
                            If (data_typ = EGY_1) Or (data_typ = EGY_2) Then
                                mxvalue = Format((mx_pos * x_fact(0)), " 0.0000")
                                info_txt(idx) = head_txt(idx) & mxvalue & "nm /" & mzvalue
                            Else
                                mxvalue = Format(mx_pos, " ####")      'position value
                                info_txt(idx) = head_txt(idx) & mxvalue & "# /" & mzvalue
                            End If
                        Else
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

                Case 7
                    For idx = 1 To 4
                        mx_pos = child_property(cnt).marker(idx)
                        If (mx_pos >= min_span) And (mx_pos <= max_span) Then
                            mzvalue = Format(CLng(raw_data(data_idx)(mx_pos) + child_property(cnt).min_y), "0.#")
                            If data_typ = EGY_2 Then
                                vect_len = CSng(det1_offset * PI / 180000 + Atan((mx_pos - x_ext / 2.0) * x_fact(0) / x_ext)) 'scattering angle of data
                                mxvalue = Format(vect_len * 1000, " #0.0")
                                info_txt(idx) = head_txt(idx) & mxvalue & "mr /" & mzvalue
                            ElseIf data_typ = POS_2 Then
                                vect_len = CSng(det2_offset * PI / 180000 + Atan((mx_pos - x_ext / 2.0) * x_fact(1) / x_ext)) 'scattering angle of data
                                mxvalue = Format(vect_len * 1000, " #0.00 ")
                                info_txt(idx) = head_txt(idx) & mxvalue & "mr /" & mzvalue
                            Else
                                mxvalue = Format(mx_pos, " ####")      'position value
                                info_txt(idx) = head_txt(idx) & mxvalue & "# /" & mzvalue
                            End If
                        Else
                            info_txt(idx) = head_txt(idx) & mx_pos.ToString & " out of range "
                        End If
                    Next

            End Select
            graphs(cnt).lbl_mark1.Text = info_txt(1)
            graphs(cnt).lbl_mark2.Text = info_txt(2)
            graphs(cnt).lbl_mark3.Text = info_txt(3)
            graphs(cnt).lbl_mark4.Text = info_txt(4)
            graphs(cnt).lbl_mark2.Left = graphs(cnt).lbl_mark1.Left + graphs(cnt).lbl_mark1.Width
            graphs(cnt).lbl_mark3.Left = graphs(cnt).lbl_mark2.Left + graphs(cnt).lbl_mark2.Width
            graphs(cnt).lbl_mark4.Left = graphs(cnt).lbl_mark3.Left + graphs(cnt).lbl_mark3.Width
        End If
    End Sub

    Public Sub Marker_Select(ByVal act_mark As Byte, ByVal idx As Byte)

        graphs(idx).lbl_mark1.BackColor = Color.Black           'reset all "Labels" for markers  
        graphs(idx).lbl_mark1.ForeColor = Color.Orchid
        graphs(idx).lbl_mark2.BackColor = Color.Black
        graphs(idx).lbl_mark2.ForeColor = Color.LawnGreen
        graphs(idx).lbl_mark3.BackColor = Color.Black
        graphs(idx).lbl_mark3.ForeColor = Color.LightSkyBlue
        graphs(idx).lbl_mark4.BackColor = Color.Black
        graphs(idx).lbl_mark4.ForeColor = Color.Yellow
        Select Case act_mark     'activate only selected one
            Case 1
                graphs(idx).lbl_mark1.BackColor = Color.Orchid
                graphs(idx).lbl_mark1.ForeColor = Color.Black
            Case 2
                graphs(idx).lbl_mark2.BackColor = Color.LawnGreen
                graphs(idx).lbl_mark2.ForeColor = Color.Black
            Case 3
                graphs(idx).lbl_mark3.BackColor = Color.LightSkyBlue
                graphs(idx).lbl_mark3.ForeColor = Color.Black
            Case 4
                graphs(idx).lbl_mark4.BackColor = Color.Yellow
                graphs(idx).lbl_mark4.ForeColor = Color.Black
        End Select
        mark_idx = act_mark
    End Sub

    'initialize windows
    Public Sub Child_Init(idx As Byte)
        Dim win_back As Color
        Dim txt1 As String
        Dim txt2 As String

        txt1 = Format(child_property(idx).min_chan, "####")
        txt2 = Format(child_property(idx).max_chan, "####")
        win_back = Color.FromArgb(back(0), back(1), back(2))
        If child_property(idx).data_typ = CALC Then
            graphs(idx) = New Child With {.MdiParent = MdiMain, .Tag = idx}
            WIN_FLG = True
        End If
        graphs(idx).Text = child_property(idx).title & " (" & txt1 & " to " & txt2 & ")"
        If graphs(idx).WindowState = FormWindowState.Minimized Then graphs(idx).WindowState = FormWindowState.Normal
        'next lines adjusted to global back-color for graph
        graphs(idx).PB_Plot.BackColor = win_back  'automatically triggers the graphics resize event!
        If child_property(idx).data_typ = CALC Then
            graphs(idx).Show()   'show new window
        Else          'all other windows must re-paint
            graphs(idx).PB_Plot.Refresh()
        End If
        If graphs(idx).WindowState = FormWindowState.Minimized AndAlso MdiMain.TSM_Disp_Flatness.Checked = True Then
            MdiMain.TSM_Disp_Flatness.Checked = False
        End If
        'next three lines are to re-arrange new window
        If MdiMain.TSM_WinAutoArrange.Checked Then
            If MdiMain.TSM_WinVertical.Checked Then MdiMain.TSB_TileVert.PerformClick()
            If MdiMain.TSM_WinHorizontal.Checked Then MdiMain.TSB_TileHor.PerformClick()
            If MdiMain.TSM_WinCascade.Checked Then MdiMain.TSB_Cascade.PerformClick()
        End If
    End Sub

    Public Function Conv_hex2char(ByVal in_hex As String) As String
        Dim idx As Integer
        Dim ret_char As String
        Dim res_char As String

        res_char = String.Empty
        For idx = 1 To in_hex.Length Step 2
            ret_char = Mid(in_hex, idx, 2)
            If ret_char <> "00" Then
                res_char = res_char & Chr(CInt("&h" & ret_char))
            End If
        Next
        Return res_char
    End Function

    'pick up the PSD1 data
    Public Sub Transfer_PSD1(data As Integer())
        Dim idx, bcnt As Integer
        Dim cnt As Byte
        Dim ret_val As String = String.Empty    'string to get return values
        Dim data_max, data_sum As Double
        Dim data_siz As Integer
        Dim bin_siz As Integer
        Dim frame_siz As Integer
        Dim cmd_str As String
        Dim tmp_flg As Boolean

        data_siz = child_property(EGY_1).max_chan    'set to max_chan
        Dim rec_data(data_siz) As UInt32
        bin_siz = data_siz * DataWidth
        tmp_flg = DAT_FLG
        Dim ADC_Rates(12) As UInt32
        frame_siz = DataStart / DataWidth

        If DEV_FLG Then
            If (daq_status = 18) Or (daq_status = 20) Or (daq_status = 24) Then
                cmd_str = "400121DE01FE00"
            Else
                cmd_str = "400120DF01FE00"
            End If
            ret_val = USB_Ctrl_Trans(cmd_str, String.Empty)    'prepare PSD1 for read-out
            If ret_val = USBMsg_Ok Then
                ret_val = USB_Data_Xfer(USB_FULL_TRANSFER, DataStart, DataWidth, bin_siz, ParByte, rec_data, data_max, data_sum)
                If ret_val = USBMsg_Ok Then 'read PSD1 data
                    'sends a command to DAQ and reads all possible commands
                    ReDim ADC_Rates(frame_siz)
                    DAT_FLG = tmp_flg
                    For idx = 0 To DataStart - 1 Step 4
                        cnt = cnt + 1
                        For bcnt = 0 To 3
                            ADC_Rates(cnt) = ADC_Rates(cnt) + ParByte(idx + bcnt) * 2 ^ (8 * bcnt)
                        Next
                    Next
                    For idx = 1 To data_siz
                        data(idx) = rec_data(idx)
                    Next
                    child_property(EGY_1).max_y = CInt(data_max)   'set max value in listing
                    TotalNoFrames = ADC_Rates(5) \ 2 ^ 24
                    ActFrameNo = CInt((ADC_Rates(5) - TotalNoFrames * 2 ^ 24) \ 2 ^ 16) + 1
                    IdleTime = ADC_Rates(5) - TotalNoFrames * 2 ^ 24 - (ActFrameNo - 1) * 2 ^ 16
                    PresetActFrame = ADC_Rates(6)
                    ADC_Rate(0) = ADC_Rates(7)
                    DAT_Rate(0) = ADC_Rates(8)
                    DET_Rate(0) = ADC_Rates(9)
                    RealTime(0) = ADC_Rates(10)
                    LiveEndTime = ADC_Rates(11)
                    daq_status = ADC_Rates(12) And &H3F    'limit to 6bit

                    child_property(EGY_1).sum_cts = CSng(ADC_Rates(3) + ADC_Rates(4) * 2 ^ 32)
                ElseIf ret_val = USBMsg_BufSize Then
                    Beep()    'Buffer overflow: wrong data size hint!
                Else      'all other USB-errors
                    Beep()
                End If

            End If

        Else          'in DEMO-mode construct random data
            If (DEV_FLG = False) And (DAT_FLG = False) Then
                DummyData_Create(EGY_1)
            End If
        End If
    End Sub

    'pick up the PSD2 data
    Public Sub Transfer_PSD2(data As Integer())
        Dim idx, bcnt As Integer
        Dim cnt As Byte
        Dim ret_val As String = String.Empty    'string to get return values
        Dim data_max, data_sum As Double
        Dim data_siz As Integer
        Dim bin_siz As Integer
        Dim frame_siz As Integer
        Dim cmd_str As String
        Dim tmp_flg As Boolean

        data_siz = child_property(EGY_2).max_chan    'set to max_chan
        Dim rec_data(data_siz) As UInt32
        bin_siz = data_siz * DataWidth
        tmp_flg = DAT_FLG
        Dim ADC_Rates(12) As UInt32
        frame_siz = DataStart / DataWidth

        If DEV_FLG Then
            If (daq_status = 18) Or (daq_status = 20) Or (daq_status = 24) Then
                cmd_str = "400121DE02FD00"
            Else
                cmd_str = "400120DF02FD00"
            End If
            ret_val = USB_Ctrl_Trans(cmd_str, String.Empty)     ' prepare PSD2 for read-out
            If ret_val = USBMsg_Ok Then

                ret_val = USB_Data_Xfer(USB_FULL_TRANSFER, DataStart, DataWidth, bin_siz, ParByte, rec_data, data_max, data_sum)
                If ret_val = USBMsg_Ok Then 'read PSD2 data
                    'sends a command to DAQ and reads all possible commands
                    ReDim ADC_Rates(frame_siz)
                    DAT_FLG = tmp_flg
                    For idx = 0 To DataStart - 1 Step 4
                        cnt = cnt + 1
                        For bcnt = 0 To 3
                            ADC_Rates(cnt) = ADC_Rates(cnt) + ParByte(idx + bcnt) * 2 ^ (8 * bcnt)
                        Next
                    Next
                    For idx = 1 To data_siz
                        data(idx) = rec_data(idx)
                    Next
                    child_property(EGY_2).max_y = CInt(data_max)   'set max value in listing
                    TotalNoFrames = ADC_Rates(5) \ 2 ^ 24
                    ActFrameNo = CInt((ADC_Rates(5) - TotalNoFrames * 2 ^ 24) \ 2 ^ 16) + 1
                    IdleTime = ADC_Rates(5) - TotalNoFrames * 2 ^ 24 - (ActFrameNo - 1) * 2 ^ 16
                    PresetActFrame = ADC_Rates(6)
                    ADC_Rate(1) = ADC_Rates(7)
                    DAT_Rate(1) = ADC_Rates(8)
                    DET_Rate(1) = ADC_Rates(9)
                    RealTime(1) = ADC_Rates(10)
                    LiveEndTime = ADC_Rates(11)
                    daq_status = ADC_Rates(12) And &H3F    'limit to 6bit

                    child_property(EGY_2).sum_cts = CSng(ADC_Rates(3) + ADC_Rates(4) * 2 ^ 32)
                ElseIf ret_val = USBMsg_BufSize Then
                    Beep()    'Buffer overflow: wrong data size hint!
                Else      'all other USB-errors
                    Beep()
                End If

            End If

        Else          'in DEMO-mode construct random data
            If (DEV_FLG = False) And (DAT_FLG = False) Then
                DummyData_Create(EGY_2)
            End If
        End If
    End Sub

    Public Sub Delay(ByVal DLY As Integer)
        Dim oldtime As Long
        Dim cnt As Long
        Dim stpw_ As Stopwatch = New Stopwatch
        Dim old_time As Date

        old_time = Now.AddMilliseconds(DLY)
        stpw_.Start()
        Do
            Application.DoEvents()
            If stpw_.ElapsedMilliseconds <> oldtime Then
                cnt = cnt + 1
                oldtime = stpw_.ElapsedMilliseconds
            End If
        Loop Until Now > old_time
        stpw_.Stop()

    End Sub

    'displays specific measurement times and losses
    Private Sub Display_Times(ByVal idx As Byte)
        Dim ClkTime As Double
        Dim DaqLiveTime As Double
        Dim Res_Time As Double
        Dim LiveTime As Double
        Dim RealTime_PSD1 As Double
        Dim max_rate As Double
        Dim act_rate As Integer
        Dim int_cnt As Integer
        Dim tmp_rate(1) As Integer

        tmp_rate(0) = mux_psd1_active * 10 * rate_intgr
        tmp_rate(1) = mux_psd2_active * 10 * rate_intgr
        int_cnt = CInt(100 / rate_intgr)
        LiveTime = LiveEndTime / 100

        act_rate = DET_Rate(idx - 1) * int_cnt
        Select Case StopMode
            Case REAL, LIVE
                If MULTI_DAQ Or daq_status = 20 Or daq_status = 24 Then
                    ClkTime = PresetActFrame / 100
                Else
                    ClkTime = StopTime * (repeat_no + 1)
                End If
            Case SUM_CTS
                ClkTime = MAX_TIME
        End Select

        If (TrigMode And &H3) = 2 Then
            ClkTime = MAX_TIME
        End If

        If act_rate > 0 Then    'avoid div/0
            max_rate = act_rate / (1 - act_rate * deadtime * 0.0000001)    'calculated max. rate
            If max_rate > 0 Then           'avoid div/0
                Res_Time = (1 - act_rate / max_rate)
            End If
        Else           'avoid div/0
            Res_Time = 0
        End If
        'Real-Time calculation needs to consider two nominal clock times (Live & Real-Time)
        If mux_psd1_active > 0 And mux_psd2_active > 0 Then    'for both PSD's active in Mux-mode
            RealTime_PSD1 = RealTime(idx - 1) / 100 * (tmp_rate(idx - 1) / (tmp_rate(EGY_1 - 1) + tmp_rate(EGY_2 - 1)))
            If (idx = EGY_1) Then
                MdiMain.lbl_Time1.Text = "Real-Time D1: " & Format(RealTime_PSD1, "#,###,##0.0") & "s"
                MdiMain.lbl_Losses1.Text = "Losses D1: " & Format(Res_Time * 100, "##0.0") & "%"
            ElseIf (idx = EGY_2) Then
                MdiMain.lbl_Time2.Text = "Real-Time D2: " & Format(RealTime_PSD1, "#,###,##0.0") & "s"
                MdiMain.lbl_Losses2.Text = "Losses D2: " & Format(Res_Time * 100, "##0.0") & "%"
            End If
        Else                   'for single PSD
            MdiMain.lbl_Time1.Text = "Real-Time: " & Format(RealTime(idx - 1) / 100, "#,###,##0.0") & "s"    '= count of timing clock
            MdiMain.lbl_Losses1.Text = "Total Losses: " & Format(Res_Time * 100, "##0.0") & "%"
            MdiMain.lbl_Losses2.Text = "ADC-Busy: " & Format(ADC_Rate(idx - 1) / 4000, "##0.0") & "%"
            If LiveTime > 0 Then
                DaqLiveTime = RealTime(idx - 1) / 100 * (ClkTime / LiveTime)
                MdiMain.lbl_myTest.Text = LiveTime.ToString
            End If
            MdiMain.lbl_Time2.Text = "Live-Time: " & Format(DaqLiveTime, "#,###,##0.0") & "s"
        End If
    End Sub

    Public Sub Display_Rate(idx As Byte)
        Dim int_cnt As Integer
        Dim act_rate As Integer
        Dim indx_temp As Integer

        int_cnt = CInt(100 / rate_intgr)

        'decides what rate should be displayed in menu selector
        If MdiMain.TSM_IntADCRate.Checked Then   'actual
            act_rate = ADC_Rate(idx - 1) * int_cnt
        ElseIf MdiMain.TSM_IntDataRate.Checked Then   'actual
            act_rate = DAT_Rate(idx - 1) * int_cnt
        ElseIf MdiMain.TSM_IntTriggerRate.Checked Then   'actual
            act_rate = DET_Rate(idx - 1) * int_cnt
            If act_rate > 0 Then
                act_rate = act_rate / (1 - act_rate * deadtime * 0.0000001)    'calculated max. rate
            End If
        End If
        If DEV_FLG = False Then act_rate = 47000 + 7000 * Rnd(1)
        If act_rate > &H30D40 Then            'red result with more than 200kHz
            indx_temp = MdiMain.ProgressBar_RM1.Maximum
            MdiMain.ProgressBar_RM1.ForeColor = Color.Red
        ElseIf act_rate > 110 Then
            indx_temp = Log(act_rate) / Log(&H30D40) * MdiMain.ProgressBar_RM1.Maximum + 0.5
            If (act_rate < &H186A0) Then
                MdiMain.ProgressBar_RM1.ForeColor = Color.Green
                MdiMain.ProgressBar_RM2.ForeColor = Color.Green
            Else
                MdiMain.ProgressBar_RM1.ForeColor = Color.Red
                MdiMain.ProgressBar_RM2.ForeColor = Color.Red
            End If
        Else           'Rate is too small
            indx_temp = 0
        End If

        If idx = EGY_1 Then
            MdiMain.ProgressBar_RM1.Value = indx_temp
            MdiMain.lbl_RateVal1.Text = Format(act_rate / 1000, "#0.00") & "k"
        End If
        If idx = EGY_2 Then
            MdiMain.ProgressBar_RM2.Value = indx_temp
            MdiMain.lbl_RateVal2.Text = Format(act_rate / 1000, "#0.00") & "k"
        End If
    End Sub

    'creates random data in Demo-mode
    Public Sub DummyData_Create(windx As Integer)
        Dim deff(8) As Double
        'Next will assure smooth data creation for both PSD's
        child_property(windx).max_y = 1
        Dim s_cts As Decimal
        Dim idx As Integer

        Select Case windx    'build two independent random graphs
            Case EGY_1
                For idx = (child_property(windx).min_chan + 50) To child_property(windx).max_chan - 50
                    raw_data(EGY_1)(idx) = CInt(raw_data(EGY_1)(idx) + Rnd() * 500)
                    If raw_data(EGY_1)(idx) < 0 Then raw_data(EGY_1)(idx) = 0
                    If raw_data(EGY_1)(idx) > child_property(windx).max_y Then
                        child_property(windx).max_y = raw_data(EGY_1)(idx)
                    End If
                    s_cts += raw_data(EGY_1)(idx)
                Next
                child_property(windx).sum_cts = CDbl(s_cts)
            Case EGY_2
                For idx = (child_property(windx).min_chan + 50) To child_property(windx).max_chan - 50
                    raw_data(EGY_2)(idx) = CInt(raw_data(EGY_2)(idx) + Rnd() * 500 + idx / 5)
                    If raw_data(EGY_2)(idx) < 0 Then raw_data(EGY_2)(idx) = 0
                    If raw_data(EGY_2)(idx) > child_property(windx).max_y Then
                        child_property(windx).max_y = raw_data(EGY_2)(idx)
                    End If
                    s_cts += raw_data(EGY_2)(idx)
                Next
                child_property(windx).sum_cts = CDbl(s_cts)
        End Select
    End Sub

    'returns next free index for new windows
    Public Function GetNewWinIdx() As Byte
        Dim idx As Byte
        Dim max_dat_idx As Byte
        Dim max_win_cnt As Byte

        If MUX_FLG Then
            max_dat_idx = 3
        Else
            max_dat_idx = 2
        End If

        max_win_cnt = UBound(graphs)
        'no double no. of data windows allowed and search for new window
        For idx = max_dat_idx To max_win_cnt
            If child_property(idx).data_typ = CALC Then
                Return idx
            End If
        Next
        If max_dat_idx < max_win_cnt Then
            If max_win_cnt < MAX_WIN_IDX Then       'limit max no. of Win's
                ReDim Preserve graphs(max_win_cnt + 1)
                ReDim Preserve child_property(max_win_cnt + 1)
                idx = max_win_cnt + 1
            Else
                MsgBox("To open a new window first close other windows.", MsgBoxStyle.Critical, " Window Error")
                idx = 0
            End If
        ElseIf max_dat_idx = max_win_cnt Then           'if still no index free then...
            ReDim Preserve graphs(max_dat_idx + 1)
            ReDim Preserve child_property(max_dat_idx + 1)
            idx = max_dat_idx + 1
        Else
            ReDim Preserve graphs(max_dat_idx)
            ReDim Preserve child_property(max_dat_idx)
            idx = max_dat_idx
        End If
        Return idx
    End Function

    ' Sets actual window environment to x_min=0 ... x_max=1000
    ' and y_min=0 ... y_max=height.
    Public Sub WinRescale(DevHdn As Integer, windx As Byte, min_x As Integer, max_x As Integer)
        Dim graph As Control = graphs(windx).PB_Plot
        Dim Pnt1 As IntPtr
        Dim Pnt2 As IntPtr
        Dim dx As Integer
        dx = max_x - min_x
        SaveDC(DevHdn)                                        'Save DC before making changes
        SetMapMode(DevHdn, 8)                                 'Allow x=y and x1=y1! (anisotropic)
        SetViewportExtEx(DevHdn, graph.Width, -graph.Height, Pnt2)    'Set the desired length of the x- and y-axis in pixels
        SetViewportOrgEx(DevHdn, 0, 0, Pnt1)                  'Top and left border are zero
        SetWindowExtEx(DevHdn, dx, GRAPH_MAX, Pnt2)           'Set the desired length of the x- and y-axis in Units
        SetWindowOrgEx(DevHdn, min_x, GRAPH_MAX, Pnt1)        'Left-top coordinate is at x,y      
    End Sub

    ' draws the actual data in the device context to fill bins with 0 (first data point)
    ' When all dwg_data (e.g. raw_data()) are positive number always must be fulfilled: 
    ' dwg_data(x) is positive number -> dwg_data(x_act) is zero or positive number.
    ' Draws in the
    ' actual device context with the width and height in comding data values.
    Public Sub WinDrawDynCols(dwg_data As Integer(), windx As Byte, scalefact As Double)
        Dim i As Integer
        Dim ymem0 As Integer
        Dim y0 As Integer
        Dim mrk1 As Integer
        Dim mrk2 As Integer
        Dim mrk3 As Integer
        Dim mrk4 As Integer
        Dim Pnt1 As IntPtr
        Dim pen As Integer
        Dim oldpen As Integer
        Dim dwg_mem As Integer()
        Dim min_x, max_x As Integer
        Dim Log_Flg As Boolean
        Dim win_idx As ChildStatus

        dwg_mem = child_property(windx).clr_data
        min_x = child_property(windx).min_chan
        max_x = child_property(windx).max_chan
        Log_Flg = child_property(windx).Log_Flg
        win_idx = child_property(windx)
        Dim gHDC As Integer = GetDC(graphs(windx).PB_Plot.Handle)
        Try

            If (mrk_windx = windx) Then
                mrk1 = child_property(windx).marker(1)
                mrk2 = child_property(windx).marker(2)
                mrk3 = child_property(windx).marker(3)
                mrk4 = child_property(windx).marker(4)
            End If
            WinRescale(gHDC, windx, min_x, max_x)
            If (hom_windx = windx) Then WinClearFlatLine(gHDC)
            For i = min_x To max_x
                ymem0 = dwg_mem(i - min_x)
                'Remove the dot at the actual data position with background color
                pen = CreatePen(0, 0, RGB(back(0), back(1), back(2)))
                oldpen = SelectObject(gHDC, pen)
                MoveToEx(gHDC, i, 0, Pnt1)
                LineTo(gHDC, i, ymem0)
                SelectObject(gHDC, oldpen)
                DeleteObject(pen)

                If (mrk_windx = windx) Then
                    Select Case i
                        Case mrk1
                            WinClearMarkers(gHDC, 1, mrk1, ymem0)
                        Case mrk2
                            WinClearMarkers(gHDC, 2, mrk2, ymem0)
                        Case mrk3
                            WinClearMarkers(gHDC, 3, mrk3, ymem0)
                        Case mrk4
                            WinClearMarkers(gHDC, 4, mrk4, ymem0)
                    End Select
                End If

                'Set a dot at the new data position
                If Log_Flg Then
                    ' In log mode a bin is drawn at 0 when it is 0 or less, since Log is undefined
                    ' there.
                    If (dwg_data(i) > 0) Then
                        y0 = CInt(Log(dwg_data(i)) * scalefact)
                    Else
                        y0 = 0
                    End If
                Else
                    y0 = CInt(dwg_data(i) * scalefact)
                End If
                dwg_mem(i - min_x) = y0    'Override old point in memory
                pen = CreatePen(0, 0, RGB(fore(0), fore(1), fore(2)))
                oldpen = SelectObject(gHDC, pen)
                MoveToEx(gHDC, i, 0, Pnt1)
                LineTo(gHDC, i, y0)
                SelectObject(gHDC, oldpen)
                DeleteObject(pen)

                If (mrk_windx = windx) Then
                    Select Case i
                        Case mrk1
                            WinDrawMarkers(gHDC, 1, mrk1, y0)
                        Case mrk2
                            WinDrawMarkers(gHDC, 2, mrk2, y0)
                        Case mrk3
                            WinDrawMarkers(gHDC, 3, mrk3, y0)
                        Case mrk4
                            WinDrawMarkers(gHDC, 4, mrk4, y0)
                    End Select
                End If

            Next
            dwg_mem(max_x - min_x) = y0
            If (hom_windx = windx) Then WinDrawFlatLine(gHDC, scalefact)

        Catch ex As Exception
        End Try
        RestoreDC(gHDC, -1)
    End Sub

    ' draws the actual data to fill bins of every first data point
    ' in the actual device context.
    Public Sub WinDrawDynLines(dwg_data As Integer(), windx As Byte, scalefact As Double)
        Dim i As Integer
        Dim ymem0 As Integer
        Dim ymem1 As Integer
        Dim y0 As Integer
        Dim y1 As Integer
        Dim mrk1 As Integer
        Dim mrk2 As Integer
        Dim mrk3 As Integer
        Dim mrk4 As Integer
        Dim Pnt1 As IntPtr
        Dim oldpen As Integer
        Dim pen As Integer
        Dim dwg_mem As Integer()
        Dim min_x, max_x As Integer
        Dim Log_Flg As Boolean
        Dim win_idx As ChildStatus

        dwg_mem = child_property(windx).clr_data
        min_x = child_property(windx).min_chan
        max_x = child_property(windx).max_chan
        Log_Flg = child_property(windx).Log_Flg
        win_idx = child_property(windx)
        Dim gHDC As Integer = GetDC(graphs(windx).PB_Plot.Handle)

        Try
            If (mrk_windx = windx) Then
                mrk1 = child_property(windx).marker(1)
                mrk2 = child_property(windx).marker(2)
                mrk3 = child_property(windx).marker(3)
                mrk4 = child_property(windx).marker(4)
            End If
            WinRescale(gHDC, windx, min_x, max_x)
            If (hom_windx = windx) Then WinClearFlatLine(gHDC)
            'Set the data points from the 2nd ...
            For i = (min_x + 1) To max_x

                'Remove the line from the last to the actual data position with background color
                ymem0 = dwg_mem(i - min_x - 1)
                ymem1 = dwg_mem(i - min_x)
                pen = CreatePen(0, 0, RGB(back(0), back(1), back(2)))
                oldpen = SelectObject(gHDC, pen)
                MoveToEx(gHDC, i - 1, ymem0, Pnt1)
                LineTo(gHDC, i, ymem1)
                SelectObject(gHDC, oldpen)
                DeleteObject(pen)

                If (mrk_windx = windx) Then
                    Select Case i
                        Case mrk1
                            WinClearMarkers(gHDC, 1, mrk1, ymem1)
                        Case mrk2
                            WinClearMarkers(gHDC, 2, mrk2, ymem1)
                        Case mrk3
                            WinClearMarkers(gHDC, 3, mrk3, ymem1)
                        Case mrk4
                            WinClearMarkers(gHDC, 4, mrk4, ymem1)
                    End Select
                End If

                'Set a line from the last to the actual data position
                If Log_Flg Then
                    If (dwg_data(i - 1) > 0) And (dwg_data(i) > 0) Then
                        y0 = CInt(Log(dwg_data(i - 1)) * scalefact)
                        y1 = CInt(Log(dwg_data(i)) * scalefact)
                    Else
                        y0 = 0
                        y1 = 0
                    End If
                Else
                    y0 = CInt(dwg_data(i - 1) * scalefact)
                    y1 = CInt(dwg_data(i) * scalefact)
                End If
                dwg_mem(i - min_x - 1) = y0    'Override old point in memory
                pen = CreatePen(0, 0, RGB(fore(0), fore(1), fore(2)))
                oldpen = SelectObject(gHDC, pen)
                MoveToEx(gHDC, i - 1, y0, Pnt1)
                LineTo(gHDC, i, y1)
                SelectObject(gHDC, oldpen)
                DeleteObject(pen)

                If (mrk_windx = windx) Then
                    Select Case i
                        Case mrk1
                            WinDrawMarkers(gHDC, 1, mrk1, y1)
                        Case mrk2
                            WinDrawMarkers(gHDC, 2, mrk2, y1)
                        Case mrk3
                            WinDrawMarkers(gHDC, 3, mrk3, y1)
                        Case mrk4
                            WinDrawMarkers(gHDC, 4, mrk4, y1)
                    End Select
                End If
            Next
            dwg_mem(max_x - min_x) = y1
            If (hom_windx = windx) Then WinDrawFlatLine(gHDC, scalefact)
        Catch ex As Exception
        End Try
        RestoreDC(gHDC, -1)
    End Sub

    'transfer of data from DAQ via USB
    Private Function USB_Data_Xfer(ByRef USBXferType As Byte, ByRef StartByte As Byte, ByRef BytesPerBin As Byte, ByRef SizeBytes As Integer, ByRef parbyte() As Byte, ByRef mydata() As UInt32, ByRef DataMax As Double, ByRef DataSum As Double) As String
        Dim BytesRead As UInt32                        'readback for data size
        Dim shift_res As UInt32
        Dim ReadByte As UInt32 = 0                     'Value is ignored for major request types
        Dim BytesWanted As UInt32 = SizeBytes          'wanted data size
        Dim ReadData() As Byte = Nothing
        Dim ReadArray(7) As Byte                    'Is overridden with CtrlPipe
        Dim Time_Out As UInt32 = TIME_OUT           'in msec
        Dim data_idx As Int32
        Dim bcnt As Int32
        Dim bidx As Int32

        'The read array must have the exact size!
        ReDim ReadData(SizeBytes)    'buffer

        If DataPipe.IsInUse Then
            DataPipe.HaltTransferOnPipe()
            Return USBMsg_inUse
        End If
        'Perform USB-transfer
        DataPipe.UsbPipeTransfer(True, ReadByte, ReadData, BytesWanted, _
                                 BytesRead, ReadArray, Time_Out)

        If BytesRead <> SizeBytes Then
            Return USBMsg_BufSize
        End If

        'The data from "ReadData" array must be organized for histograms
        'special agreement: the first 48bytes of each data-block are the status-block,
        'which is sent at continuous mode only; it contains (real_time | live_time | counts| time)
        'The data-points start at data-position 49 and each bin needs 4 bytes!
        For bidx = 1 To StartByte
            parbyte(bidx - 1) = ReadData(bidx - 1)
        Next
        data_idx = StartByte / BytesPerBin
        For bidx = StartByte To BytesRead - 1 Step BytesPerBin
            data_idx = data_idx + 1
            For bcnt = 0 To BytesPerBin - 1
                shift_res = shift_res + ReadData(bidx + bcnt) * 2 ^ (8 * bcnt)
            Next

            mydata(data_idx) = shift_res
            DataSum += shift_res
            shift_res = 0
            If DataMax < mydata(data_idx) Then DataMax = mydata(data_idx)
        Next
        Return USBMsg_Ok
    End Function

    'exchanges Command-Control-Parameters to establish USB-traffic
    Public Function USB_Ctrl_Trans(ByRef CmdStrg As String, in_data As String) As String
        Dim Write As Boolean
        Dim WriteByte As UInt32 = 0             'Value is ignored for major request types
        Dim length_of_data As UInt32 = 0        'will contain the length of data to send
        'read/written, or 0 for bi-directional control transfers
        Dim data() As Byte = Nothing            'stores data to write or read from the device
        'config command array
        Dim cmd_para(7) As Byte
        Dim Time_Out As UInt32 = TIME_OUT               'time-out in msec
        Dim count As Byte
        Dim ptr As Integer = 1
        Dim ret_strg As String = ""
        Dim xfer_res As UInt32

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'first byte is a special case with the MSB as read/write-bit
        'ReadByte = True will return data on pipes call; otherwise use WriteByte!

        'decode/build control command array
        Try
            If DEV_FLG Then    ' to avoid access when hardware is not connected
                For count = 0 To 6
                    cmd_para(count) = Convert.ToByte(Mid(CmdStrg, ptr, 2), 16)
                    ptr = ptr + 2
                Next
                'calculate length of (user defined) data array from byte 5&6
                length_of_data = cmd_para(6)
                If length_of_data > 0 Then
                    ReDim data(length_of_data - 1)
                End If
                'check for read or write request
                If ((Convert.ToByte(Mid(CmdStrg, 1, 1), 16)) And &H8) = &H0 Then
                    Write = False
                End If
                If ((Convert.ToByte(Mid(CmdStrg, 1, 1), 16)) And &H8) = &H8 Then
                    Write = True
                End If
                'now built Data-array
                If (Write = False) And (length_of_data > 0) Then
                    ptr = 0
                    For count = 0 To length_of_data - 1
                        data(count) = Convert.ToByte(Mid(in_data, ptr + 1, 2), 16)
                        ptr = ptr + 2
                    Next
                End If
                'do the transaction via USB
                xfer_res = 0
                CtrlPipe.UsbPipeTransfer(Write, WriteByte, data, length_of_data, _
                                             xfer_res, cmd_para, Time_Out)
                'examine status of USB
                If Write Then            'read data from USB
                    For count = 0 To length_of_data - 1
                        If count < xfer_res Then     'if all data-bytes are valid
                            ret_strg = ret_strg & (Hex(data(count)).PadLeft(2, "0"c))
                        Else
                            If err_cnt < 255 Then err_cnt += 1
                            Return USBMsg_NoRet
                        End If
                    Next
                Else        'else check only return code
                    ret_strg = USBMsg_Ok
                End If
                Return ret_strg     'return value from USB-read is mostly interpreted string

            Else     'if hardware not connected send a reply
                Return USBMsg_NoHW
            End If
        Catch ex As Exception
            Return USBMsg_CtrlErr
        End Try
    End Function

    'draws the actual data in the device context to fill bins
    Public Sub WinDrawDynPoints(dwg_data As Integer(), windx As Byte, scalefact As Double)
        Dim i As Integer
        Dim ymem0 As Integer
        Dim y As Integer
        Dim mrk1 As Integer
        Dim mrk2 As Integer
        Dim mrk3 As Integer
        Dim mrk4 As Integer
        Dim dwg_mem As Integer()
        Dim min_x, max_x As Integer
        Dim Log_Flg As Boolean
        Dim win_idx As ChildStatus
        Dim dev_hand As Integer
        Dim back_color As Integer
        Dim evnt_color As Integer
        Dim dwg_color As Integer

        dwg_mem = child_property(windx).clr_data
        min_x = child_property(windx).min_chan
        max_x = child_property(windx).max_chan
        Log_Flg = child_property(windx).Log_Flg
        win_idx = child_property(windx)

        dev_hand = GetDC(graphs(windx).PB_Plot.Handle)
        back_color = RGB(back(0), back(1), back(2))
        evnt_color = RGB(255, 0, 0)
        dwg_color = RGB(fore(0), fore(1), fore(2))
        Try
            'save min_x and max_x from data
            If (mrk_windx = windx) Then
                mrk1 = child_property(windx).marker(1)
                mrk2 = child_property(windx).marker(2)
                mrk3 = child_property(windx).marker(3)
                mrk4 = child_property(windx).marker(4)
            End If
            WinRescale(dev_hand, windx, min_x, max_x)
            If (hom_windx = windx) Then WinClearFlatLine(dev_hand)
            'Set the data points from the 2nd ...
            For i = min_x To max_x
                'erase old point with background color
                ymem0 = dwg_mem(i - min_x)
                SetPixelV(dev_hand, i, ymem0, back_color)

                If (mrk_windx = windx) Then
                    Select Case i
                        Case mrk1
                            WinClearMarkers(dev_hand, 1, mrk1, ymem0)
                        Case mrk2
                            WinClearMarkers(dev_hand, 2, mrk2, ymem0)
                        Case mrk3
                            WinClearMarkers(dev_hand, 3, mrk3, ymem0)
                        Case mrk4
                            WinClearMarkers(dev_hand, 4, mrk4, ymem0)
                    End Select
                End If

                If Log_Flg = True Then
                    If (dwg_data(i) > 0) Then
                        y = CUInt(Log(dwg_data(i)) * scalefact)

                    Else
                        y = 0
                    End If

                Else    'non-log data
                    y = CUInt(dwg_data(i) * scalefact)
                End If

                'Override the data in memory
                dwg_mem(i - min_x) = y
                'Set the new data point with the foreground color
                SetPixelV(dev_hand, i, y, dwg_color)

                If (mrk_windx = windx) Then
                    Select Case i
                        Case mrk1
                            WinDrawMarkers(dev_hand, 1, mrk1, y)
                        Case mrk2
                            WinDrawMarkers(dev_hand, 2, mrk2, y)
                        Case mrk3
                            WinDrawMarkers(dev_hand, 3, mrk3, y)
                        Case mrk4
                            WinDrawMarkers(dev_hand, 4, mrk4, y)
                    End Select
                End If
            Next

            If (hom_windx = windx) Then WinDrawFlatLine(dev_hand, scalefact)

        Catch ex As Exception
            Beep()
        End Try
        RestoreDC(dev_hand, -1)
    End Sub

    Public Sub WinClearMarkers(hdc As Integer, mark_no As Byte, m_pos As Integer, y_val As Integer)
        Dim pen As Integer
        Dim oldpen As Integer
        Dim Pnt1 As IntPtr

        pen = CreatePen(0, 0, RGB(back(0), back(1), back(2)))
        oldpen = SelectObject(hdc, pen)
        MoveToEx(hdc, m_pos, y_val, Pnt1)
        LineTo(hdc, m_pos, y_val + MARK_LEN)
        SelectObject(hdc, oldpen)
        DeleteObject(pen)

    End Sub

    Public Sub WinDrawMarkers(hdc As Integer, mark_no As Byte, m_pos As Integer, y_val As Integer)
        Dim pen As Integer
        Dim oldpen As Integer
        Dim Pnt1 As IntPtr
        Dim m_col As Integer = 0

        'set color of marker depending of mark-no.
        Select Case mark_no
            Case 1
                m_col = RGB(255, 0, 255)
            Case 2
                m_col = RGB(0, 255, 0)
            Case 3
                m_col = RGB(0, 255, 255)
            Case 4
                m_col = RGB(255, 255, 0)
        End Select

        pen = CreatePen(0, 0, m_col)
        oldpen = SelectObject(hdc, pen)
        MoveToEx(hdc, m_pos, y_val, Pnt1)
        LineTo(hdc, m_pos, y_val + MARK_LEN)
        SelectObject(hdc, oldpen)
        DeleteObject(pen)

    End Sub

    Public Sub WinDrawFlatLine(ByVal hdc As Integer, ByVal scf As Double)
        Dim max_x As Integer = child_property(hom_windx).max_chan
        Dim min_x As Integer = child_property(hom_windx).min_chan
        Dim pen As Integer
        Dim oldpen As Integer
        Dim Pnt1 As IntPtr
        Dim evnt_color As Integer = RGB(255, 0, 0)
        FlatLine_AVG = CInt(AverageVal * scf + 0.5)

        pen = CreatePen(0, 7, evnt_color)
        oldpen = SelectObject(hdc, pen)
        MoveToEx(hdc, min_x, FlatLine_AVG, Pnt1)
        LineTo(hdc, max_x, FlatLine_AVG)
        SelectObject(hdc, oldpen)
        DeleteObject(pen)

    End Sub

    Public Sub WinClearFlatLine(ByVal hdc As Integer)
        Dim max_x As Integer = child_property(hom_windx).max_chan
        Dim min_x As Integer = child_property(hom_windx).min_chan
        Dim pen As Integer
        Dim oldpen As Integer
        Dim Pnt1 As IntPtr
        Dim evnt_color As Integer = RGB(back(0), back(1), back(2))

        pen = CreatePen(0, 7, evnt_color)
        oldpen = SelectObject(hdc, pen)
        MoveToEx(hdc, min_x, FlatLine_AVG, Pnt1)
        LineTo(hdc, max_x, FlatLine_AVG)
        SelectObject(hdc, oldpen)
        DeleteObject(pen)

    End Sub

    'initialisation routine for multi DAQ
    Public Sub Init_Multi_DAQ()
        Dim repeat_state As Integer

        Dim cmd_str, data_str As String   ' used for data string to daq
        Dim daq_para_len As Integer    'data_set_len from file-select
        Dim rec_size As Integer        'used for first data byte in 4 blocks
        Dim last_fr As Integer         'frame no. of last actual data sent
        Dim frame_ptr As Integer       'frame-counter (1byt)
        Dim last_str As String         'stores last n-byte data string

        Select Case StopMode
            Case REAL
                repeat_state = 100   'factor between nominal 100kHz and Time base at 1kHz
            Case LIVE
                repeat_state = 100   'factor between nominal 100kHz and Time base at 1kHz
            Case SUM_CTS
                repeat_state = 1     'factor between nominal daq-cycles and sum counts
        End Select

        'decides what structure should be sent to DAQ
        If (TrigMode And &H3) = 1 Then
            daq_para_len = 4 + (CByte(last_frame - first_frame) + 1) * 4
            ' multi_par row 0 holds the first frame, as in the branch below.
            For frame_ptr = first_frame To last_frame
                data_str = data_str & Hex(multi_par(frame_ptr - first_frame, 1) * repeat_state).PadLeft(8, "0"c)
            Next
        ElseIf (TrigMode And &H3) = 3 Then    'do nothings except general settings
            daq_para_len = 4
        Else    'all other cases
            daq_para_len = 4 + (CByte(last_frame - first_frame) + 1) * 6
            For frame_ptr = 0 To CByte(last_frame - first_frame)
                data_str = data_str & Hex(multi_par(frame_ptr, 1) * repeat_state).PadLeft(8, "0"c) & Hex(multi_par(frame_ptr, 0)).PadLeft(4, "0"c)
            Next
        End If
        'construct New_File_Parameters format
        'newdef_in needs to be <=0.5kB:
        'It's implementation starts at 108<=idx_adr<1cOh=16kB-1500kB
        'fixed no. of idx for 13byte headers (108...111=>format&Daq_pbl_no)
        'fixed no. of idx for (112...115=>no.Pbl) &(116....no.Pbl(1_Pbl=13b))
        last_fr = Int(daq_para_len / 64) + 1
        data_str = Hex((last_fr * 2 ^ 24 + first_frame * 2 ^ 16 + last_frame * 2 ^ 8 + (StopMode - 1) * 2 ^ 4 + DataType).ToString).PadLeft(8, "0"c) & data_str
        repeat_state = 1    'redefine to repeat state
        If last_fr > 1 Then     'if more than one frame to send a block
            For frame_ptr = 1 To last_fr
                last_str = Mid(data_str, repeat_state, 128)
                rec_size = Len(last_str) / 2
                repeat_state = repeat_state + 128
                cmd_str = "4004609F01FE" & Hex(rec_size).PadLeft(2, "0"c)
                USB_Ctrl_Trans(cmd_str, last_str)
            Next
        Else          'send it directly
            cmd_str = "4004609F01FE" & Hex(daq_para_len).PadLeft(2, "0"c)
            USB_Ctrl_Trans(cmd_str, data_str)
        End If

    End Sub

    Public Sub Init_RateHVDisp()
        'Set RATE-Meter and HV-Monitor according to Dual/Single-Mode
        If MUX_FLG Then
            If (mux_psd1_active > 0) And (mux_psd2_active > 0) Then   'MUX-mode
                MdiMain.ProgressBar_RM1.Visible = True           'RATE-Meter
                MdiMain.ProgressBar_RM2.Visible = True
                MdiMain.lbl_RM_Int1.Visible = True
                MdiMain.lbl_RM_Int2.Visible = True
                MdiMain.lbl_RateVal1.Visible = True
                MdiMain.lbl_RateVal2.Visible = True
                MdiMain.ProgressBar_RM1.Enabled = True
                MdiMain.ProgressBar_RM2.Enabled = True
                MdiMain.lbl_RM_Int1.Enabled = True       'RATE-Meter
                MdiMain.lbl_RM_Int2.Enabled = True
                MdiMain.lbl_RateVal1.Enabled = True
                MdiMain.lbl_RateVal2.Enabled = True
                MdiMain.lbl_RateVal2.Text = "0,00k"
                MdiMain.lbl_Losses2.Text = "Losses D2: 0,0%"
                MdiMain.lbl_Time2.Text = "Real-Time D2: 0,0s"

            ElseIf (mux_psd1_active > 0) And (mux_psd2_active = 0) Then    'single detector
                '''''''''''''''''''''''''''''''
                MdiMain.ProgressBar_RM1.Enabled = True
                MdiMain.ProgressBar_RM2.Enabled = False
                MdiMain.lbl_RM_Int1.Enabled = True           'RATE-Meter
                MdiMain.lbl_RM_Int2.Enabled = False
                MdiMain.lbl_RateVal1.Enabled = True
                MdiMain.lbl_RateVal2.Enabled = False

            ElseIf (mux_psd2_active > 0) And (mux_psd1_active = 0) Then    'single detector
                '''''''''''''''''''''''''''''''
                MdiMain.ProgressBar_RM1.Enabled = False
                MdiMain.ProgressBar_RM2.Enabled = True
                MdiMain.lbl_RM_Int1.Enabled = False          'RATE-Meter
                MdiMain.lbl_RM_Int2.Enabled = True
                MdiMain.lbl_RateVal1.Enabled = False
                MdiMain.lbl_RateVal2.Enabled = True
            End If
        Else
            MdiMain.ProgressBar_RM1.Visible = True           'RATE-Meter
            MdiMain.ProgressBar_RM2.Visible = False
            MdiMain.lbl_RM_Int1.Visible = True
            MdiMain.lbl_RM_Int2.Visible = False
            MdiMain.lbl_RateVal1.Visible = True
            MdiMain.lbl_RateVal2.Visible = False
        End If
    End Sub

    Public Function Multi_Info() As String
        Static log_txt(3) As String
        Dim ret_string As String
        Dim ret_text As String
        Dim ret_val As String
        Dim preset_nm As String
        Dim frame_len As Byte
        Dim frame_ptr As Byte
        Dim clk_cnt As Byte
        Dim clk_max As Byte
        Dim dat_txt As String
        Dim res_txt As String

        ret_val = "0"
        res_txt = "C003807F01FE40"   'all Protocol data from P0.0
        dat_txt = USB_Ctrl_Trans(res_txt, String.Empty)
        frame_len = Convert.ToByte(Mid("C003807F01FE40", 13, 2), 16) * 2
        If dat_txt.Length = frame_len Then
            ret_text = Conv_hex2char(Mid(dat_txt, 1, 128))
        Else
            ret_text = String.Empty
        End If

        log_txt(1) = "Real Time"
        log_txt(2) = "Live Time"
        log_txt(3) = "Sum-Counts"

        ret_string = "Creation Date: " & Now & vbCrLf      'first line is file creation date
        ret_string = ret_string & vbCrLf

        Select Case DataType
            Case 1         'data type for energy=1 and position=2
                ret_string = ret_string & "Data-Type from INI-File is Energy" & vbCrLf
            Case 2
                ret_string = ret_string & "Data-Type from INI-File is Position" & vbCrLf
            Case Else
                ret_string = ret_string & "Data-Type from INI-File is unknown" & vbCrLf
        End Select
        ret_string = ret_string & vbCrLf

        ret_string = ret_string & "Number of Bins [channels]:" & vbCrLf
        If mux_psd1_active > 0 Then
            ret_string = ret_string & Space(5) & ("PSD1 Spectrum:") & Str(PSD1_Bins) & vbCrLf
        ElseIf mux_psd2_active > 0 Then
            ret_string = ret_string & Space(5) & ("PSD2 Spectrum:") & Str(PSD2_Bins) & vbCrLf
        End If
        ret_string = ret_string & vbCrLf

        'write high voltage setting
        If HVM_FLG Then
            res_txt = "C003728D01FE02"   'PSD1 HV ontrol string
            preset_nm = USB_Ctrl_Trans(res_txt, String.Empty)
            'ready only if no hardware was entered (DEV_FLG = false) otherwise try to read hv-status
            If (preset_nm <> USBMsg_NoHW) And (preset_nm.Length = 4) Then
                ret_val = Format(max_pwm * (65535 - CLng("&H" & preset_nm)), "0")
            End If
            ret_string = ret_string & "High-Voltage PSD1: " & ret_val & "V" & vbCrLf
            'override if MUX is in TRUE
            If MUX_FLG Then
                res_txt = "C003728D02FD02"   'PSD2 HV ontrol string
                preset_nm = USB_Ctrl_Trans(res_txt, String.Empty)
                'ready only if no hardware was entered (DEV_FLG = false) otherwise try to read hv-status
                If (preset_nm <> USBMsg_NoHW) And (preset_nm.Length = 4) Then ret_val = Format(max_pwm * (65535 - CLng("&H" & preset_nm)), "0")
                ret_string = ret_string & "High-Voltage PSD2: " & ret_val & "V" & vbCrLf
            End If
            ret_string = ret_string & vbCrLf
        End If


        If MUX_FLG Then
            ret_string = ret_string & "Multiplexer" & vbCrLf
            ret_string = ret_string & Space(5) & "PSD1: " & ((mux_psd1_active * 10).ToString) & "msec." & vbCrLf
            ret_string = ret_string & Space(5) & "PSD2: " & ((mux_psd2_active * 10).ToString) & "msec." & vbCrLf
            ret_string = ret_string & vbCrLf
        End If
        If (TrigMode And &H1) = 1 Then
            ret_string = ret_string & "Stop Condition: " & log_txt(StopMode) & vbCrLf
            ret_string = ret_string & vbCrLf
        End If

        If (TrigMode And &H3) = 3 Then   'skip otherwise
            ret_string = ret_string & "Fully under input-trigger control" & vbCrLf
            ret_string = ret_string & "No         Idle-Time[s]         Active[s]"
        Else
            ret_string = ret_string & "Protocol File: " & ret_text & vbCrLf
            ret_string = ret_string & vbCrLf
            ret_string = ret_string & "No         Idle-Time[s]          " & log_txt(StopMode)
        End If
        ret_string = ret_string & vbCrLf

        'sequent bucle to creates necessary data for frames
        clk_cnt = 1
        clk_max = 1
        If (TrigMode And &H3) > 0 Then      'for start by ext. trigger (1/2) else don't change
            clk_cnt = 100
            clk_max = 100
        End If
        'for sum counts mode each clock increments sum-counter by roughly 1
        If StopMode < SUM_CTS Then
            clk_max = 100
        Else
            clk_max = 1
        End If

        'Max. 64k Bytes are foreseen in the DAQ Ram
        For frame_ptr = first_frame To last_frame
            ret_string = ret_string & Format(frame_ptr, "000") & Space(8)
            ret_string = ret_string & Format(multi_par(frame_ptr - 1, 0) / clk_cnt, "0,000,000.00") & Space(8)
            ret_string = ret_string & Format(multi_par(frame_ptr - 1, 1) / clk_max, "00,000,000.00") & vbCrLf
        Next

        Multi_Info = ret_string
    End Function
    'this routine is used to complete a given string
    Public Function File_Comment() As String
        Dim ret_string As String = ""
        Dim det_type As String = "0"
        Dim idx As Byte
        Dim det_idx As Byte
        Dim f_indx As Byte
        Dim data_typ As Byte

        '       global child index
        f_indx = MdiMain.ActiveMdiChild.Tag
        '       data type of child process
        data_typ = child_property(f_indx).data_typ
        If (fsel_mode = SAVE_CLC) Then
            'array for common processes
            Dim calc_txt(32) As String
            calc_txt(1) = "Savitzky-Golay Smoothing"
            calc_txt(2) = "Derivated Savitzky-Golay Smoothing"
            calc_txt(3) = "Binominal Smoothing"
            calc_txt(4) = "Adjacent Averaging"
            calc_txt(5) = "FFT-Filter"
            calc_txt(6) = "Convolution"
            calc_txt(7) = "Differentiation"
            calc_txt(8) = "Integration"
            calc_txt(9) = "Basic Calculation"
            calc_txt(10) = "FFT/IFFT"
            calc_txt(11) = "File Compare"
            calc_txt(12) = "Background Rejection"
            calc_txt(13) = "Desmear"
            calc_txt(14) = "Polarization"
            calc_txt(15) = "Gunier Approximation"
            calc_txt(16) = "Porod Constant"
            calc_txt(17) = "Invariant"
            calc_txt(18) = "Exponential Decay"
            calc_txt(19) = "ITP-Output"
            calc_txt(20) = "Interpolation"
            calc_txt(21) = "Linear Fit"
            'calculate E-D assignment
            If data_typ < 3 Then
                det_idx = PSD_1
            End If
            If data_typ > 2 Then
                det_idx = PSD_2
            End If
            'calculate E-P assignment
            If (data_typ = PSD_1) Or (data_typ = PSD_2) Then det_type = "Energy"
            If (data_typ = PSD_2) Or (data_typ = POS_2) Then det_type = "Position"
            'build header in log-file
            ret_string = "Information on Calculated Data:" & vbCrLf
            ret_string = ret_string & "Data are from Detector-No.: " & Str(det_idx) & vbCrLf
            ret_string = ret_string & "Data are of Type: " & det_type & vbCrLf
            ret_string = ret_string & "Window Title = " & child_property(f_indx).title & vbCrLf
            ret_string = ret_string & vbCrLf
            ret_string = ret_string & "Minimum of Data: " & (Str(child_property(f_indx).min_y)) & vbCrLf
            ret_string = ret_string & "Maximum of Data: " & (Str(child_property(f_indx).max_y + child_property(f_indx).min_y)) & vbCrLf
            ret_string = ret_string & "Sum over all Data: " & Format(child_property(f_indx).sum_cts, "###,###,###,##0 ") & vbCrLf
            ret_string = ret_string & vbCrLf
            ret_string = ret_string & "Calculation History: " & vbCrLf
            det_idx = child_property(f_indx).calc_mode
            For idx = 1 To 32
                If Math_Defs.Calc_Table(idx) > 0 Then
                    ret_string = ret_string & calc_txt(Math_Defs.Calc_Table(idx)) & vbCrLf
                End If
            Next
            ret_string = ret_string & "Last Calculation: " & calc_txt(det_idx) & vbCrLf
            ret_string = ret_string & vbCrLf
        End If
        File_Comment = ret_string
    End Function

    'this routine is used to display specific information about the stored raw data
    Public Function File_Info() As String
        Dim range As Integer
        Dim ret_string As String
        Dim preset_nm As String
        Dim ret_text As String
        Dim f_indx As Byte
        Dim data_typ As Byte
        Dim res_txt As String

        preset_nm = "0"
        '       global child index
        f_indx = MdiMain.ActiveMdiChild.Tag
        '       data type of child process
        data_typ = child_property(f_indx).data_typ
        ret_string = "Creation Date: " & Now & vbCrLf      'first line is file creation date
        '            here the available Log_texts are entered
        Static log_txt(4) As String
        log_txt(1) = "Real-Time"
        log_txt(2) = "Live-Time"
        log_txt(3) = "Energy Pulses"
        log_txt(4) = "Position Pulses"
        ret_string = ret_string & vbCrLf
        Select Case DataType
            Case 1         'data type for energy=1 and position=2
                ret_string = ret_string & "Data-Type from INI-File is Energy" & vbCrLf
            Case 2
                ret_string = ret_string & "Data-Type from INI-File is Position" & vbCrLf
            Case Else
                ret_string = ret_string & "Data-Type from INI-File is unknown" & vbCrLf
        End Select

        ret_string = ret_string & vbCrLf
        If mux_psd1_active > 0 Then
            ret_string = ret_string & "Number of Bins [channels]:" & (PSD1_Bins.ToString) & vbCrLf
            ret_string = ret_string & vbCrLf
        End If
        If mux_psd2_active > 0 Then
            ret_string = ret_string & "Number of Bins [channels]:" & (PSD2_Bins.ToString) & vbCrLf
            ret_string = ret_string & vbCrLf
        End If

        'write high voltage setting
        If HVM_FLG Then
            res_txt = "C003728D01FE02"   'PSD1 HV ontrol string
            ret_text = USB_Ctrl_Trans(res_txt, String.Empty)
            'ready only if no hardware was entered (DEV_FLG = false) otherwise try to read hv-status
            If (ret_text <> USBMsg_NoHW) And (ret_text.Length = 4) Then
                preset_nm = Format(max_pwm * (65535 - Convert.ToUInt32(ret_text, 16)), "0")
            End If
            ret_string = ret_string & "High-Voltage PSD1: " & preset_nm & "V" & vbCrLf
            'override if MUX is in TRUE
            If MUX_FLG Then
                res_txt = "C003728D02FD02"   'PSD2 HV ontrol string
                ret_text = USB_Ctrl_Trans(res_txt, String.Empty)
                'ready only if no hardware was entered (DEV_FLG = false) otherwise try to read hv-status
                If (ret_text <> USBMsg_NoHW) And (ret_text.Length = 4) Then
                    preset_nm = Format(max_pwm * (65535 - Convert.ToUInt32(ret_text, 16)), "0")
                End If
                ret_string = ret_string & "High-Voltage PSD2: " & preset_nm & "V" & vbCrLf
            End If
            ret_string = ret_string & vbCrLf
        End If

        If MUX_FLG Then
            ret_string = ret_string & "Multiplexer" & vbCrLf
            'calculation of used Multiplexer Time constant and bit-pattern for DAQ
            range = mux_psd1_active * 10 * rate_intgr '=no. of clk
            If range < GRAPH_MAX Then
                ret_string = ret_string & Space(5) & "PSD1: " & (range.ToString) & "msec." & vbCrLf
            Else
                ret_string = ret_string & Space(5) & "PSD1: " & (range / 1000).ToString & " sec" & vbCrLf
            End If
            range = mux_psd2_active * 10 * rate_intgr    '=no. of clk
            If range < GRAPH_MAX Then
                ret_string = ret_string & Space(5) & "PSD2: " & (range.ToString) & "msec." & vbCrLf
            Else
                ret_string = ret_string & Space(5) & "PSD2: " & (range / 1000).ToString & " sec" & vbCrLf
            End If
            ret_string = ret_string & vbCrLf
        End If

        'calculation and display of stop-parameter
        Select Case StopMode
            Case REAL, LIVE
                preset_nm = StopTime.ToString & "s"
            Case SUM_CTS
                preset_nm = StopCounts.ToString
        End Select

        If ((TrigMode And &H3) = 0) Then
            preset_nm = log_txt(StopMode)
        ElseIf (TrigMode And &H3) = 1 Then
            preset_nm = log_txt(StopMode) & " (Start with input-trigger)"
        ElseIf (TrigMode And &H3) = 3 Then
            preset_nm = "Fully under input-trigger control"
        End If
        ret_string = ret_string & "Stop Condition (Pre-Set): " & preset_nm & vbCrLf
        If daq_status = 2 Then ret_string = ret_string & "MEASUREMENT PAUSED !" & vbCrLf
        If (repeat_no > 0) Then
            ret_string = ret_string & Space(5) & "Repetitions : " & (repeat_no.ToString) & vbCrLf
        End If
        If mux_psd1_active > 0 And mux_psd2_active > 0 Then
            ret_string = ret_string & Space(5) & MdiMain.lbl_Time1.Text & vbCrLf
            ret_string = ret_string & Space(5) & MdiMain.lbl_Time2.Text & vbCrLf
        Else
            ret_string = ret_string & Space(5) & MdiMain.lbl_Time1.Text & vbCrLf
            ret_string = ret_string & Space(5) & MdiMain.lbl_Time2.Text & vbCrLf
        End If
        ret_string = ret_string & vbCrLf

        ret_string = ret_string & "Integral Counts" & vbCrLf
        If mux_psd1_active > 0 Then
            ret_string = ret_string & Space(5) & "PSD1 " & log_txt(SUM_CTS) & ": " & Format(child_property(EGY_1).sum_cts, "###,##0") & " cts" & vbCrLf
        End If
        If mux_psd2_active > 0 Then
            ret_string = ret_string & Space(5) & "PSD2 " & log_txt(SUM_CTS) & ": " & Format(child_property(EGY_2).sum_cts, "###,##0") & " cts" & vbCrLf
        End If

        File_Info = ret_string
    End Function

    'removes all old raw data from prev.measurement
    Public Sub DummyData_Erase(Data_Sel As Byte)
        Dim idx As Integer

        'first erase the existing data in PSD1
        If mux_psd1_active > 0 Then
            'set RealTime for PSD1 to zero to avoid re-plot of old data before new start
            RealTime(0) = 0
            If Data_Sel = 1 Then
                For idx = 1 To UBound(raw_data(EGY_1))
                    raw_data(EGY_1)(idx) = 0
                Next
                child_property(EGY_1).max_y = 1
                child_property(EGY_1).sum_cts = 0
            End If
        End If
        'second erase the existing data in PSD2
        If mux_psd2_active > 0 Then
            'set RealTime for PSD2 to zero to avoid re-plot of old data before new start
            RealTime(1) = 0
            If Data_Sel = 1 Then
                For idx = 1 To UBound(raw_data(EGY_2))
                    raw_data(EGY_2)(idx) = 0
                Next
                child_property(EGY_2).max_y = 1
                child_property(EGY_2).sum_cts = 0
            End If
        End If

    End Sub


    'continuing of DAQ from status=pause|done-
    Public Sub DAQ_Continue()
        Dim ret_val As String = String.Empty

        MdiMain.Timer_Refresh.Enabled = False
        If DEV_FLG Then
            If (daq_status <> 0) Then ret_val = USB_Ctrl_Trans(DAQ_CONT, String.Empty)    'All modes will generate Daq start
            If ret_val <> USBMsg_NoHW Then

                ClearAllChilds()
            End If
        Else
            daq_status = 1
            DAQ_FLG = True
        End If
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    'pause mode for DAQ
    Public Sub DAQ_Break()
        MdiMain.Timer_Refresh.Enabled = False
        If DEV_FLG Then
            If (daq_status And 1) Then
                USB_Ctrl_Trans("400110EF05FA00", Nothing)
            End If
        Else
            daq_status = 2
            MenueItems_DaqStatus()
        End If
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    'repeat pressed
    Public Sub DAQ_Repeat()

        If ((StopTime * (repeat_no + 1) > MAX_TIME) Or (StopCounts * (repeat_no + 1) > MAX_COUNTS)) Then
            MsgBox("Cannot Repeat due to Overflow of Stop-Limit!", MsgBoxStyle.OkCancel, " Repeat DAQ-Error")
            MdiMain.TSB_DAQPause.Enabled = False
            MdiMain.TSB_DAQRepeat.Enabled = True
            Exit Sub
        End If

        MdiMain.Timer_Refresh.Enabled = False
        repeat_no = repeat_no + 1
        If DEV_FLG Then
            Set_DAQ_Para()      'reset parameters in DAQ CPU
            USB_Ctrl_Trans(DAQ_CONT, String.Empty)         'start measurement
        Else
            daq_status = 1
            DAQ_FLG = True
        End If
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    'routine to enable items depending if a Multi_Daq  is active.
    Public Sub MenueItems_MultiDaq()
        Dim enable_flag As Boolean = DEV_FLG And Not MULTI_DAQ

        MdiMain.TSM_Set_HV.Enabled = enable_flag
        MdiMain.TSM_Set_Measurement.Enabled = DEV_FLG
        MdiMain.TSB_Set_Measurement.Enabled = DEV_FLG
        MdiMain.TSM_Set_FWUpdate.Enabled = enable_flag
        MdiMain.TSM_Set_HWReset.Enabled = enable_flag
        MdiMain.TSM_Acqu_Erase_PSD1.Enabled = enable_flag
        MdiMain.TSM_Acqu_RestartButton.Enabled = Not MULTI_DAQ
        'Setting of toolbuttons must be adapted/re-defined
        MdiMain.TSB_Set_Measurement.Enabled = DEV_FLG

        If MULTI_DAQ Then
            MdiMain.TSM_Acqu_Break.Text = "Stop &Multi-DAQ"
            MdiMain.TSM_Acqu_Cont.Enabled = False
            MdiMain.TSB_MultiStop.Visible = True
            MdiMain.TSB_DAQPause.Visible = False
        Else
            MdiMain.TSM_Acqu_Break.Text = "&Break"
            MdiMain.TSB_MultiStop.Visible = False
            MdiMain.TSB_DAQPause.Visible = True
        End If
    End Sub

    'stops Multi_DAQ without option to continue after mrk_windxupted break
    Public Sub Multi_DAQ_Stop()
        MdiMain.Timer_Refresh.Enabled = False
        If (MsgBox("Abort Multi-DAQ measurement?" & vbCrLf & _
                        "Continue will not be possible!", _
                        MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                                       " Stop Multiple Measurements") = MsgBoxResult.Yes) Then
            If DEV_FLG Then
                If USB_Ctrl_Trans("400110EF05FA00", String.Empty) <> USBMsg_NoHW AndAlso MULTI_DAQ Then
                    MULTI_DAQ = False
                    MenueItems_MultiDaq()
                End If
            Else
                daq_status = 2
            End If
        End If
        MenueItems_DaqStatus()
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    'save stop parameters for next settings in DAQ (nm-s and stop-cts)
    Private Sub Save_Stop_Para()
        Dim strg_out As String
        Dim para_count As String
        Dim ini_path_name As String = ini_path & INI_NAME

        'copy stop conditions
        strg_out = Hex(StopTime).PadLeft(8, "0"c)
        USB_Ctrl_Trans("4004A05F01FE04", strg_out)
        strg_out = Hex(StopCounts).PadLeft(8, "0"c)
        USB_Ctrl_Trans("4004A15E01FE04", strg_out)
        'save current_no & stop-counts to INI-File for next DAQ in array
        If DEV_FLG Then
            WritePrivateProfileString("APPLICATION", "StopTime", StopTime.ToString, ini_path_name)
            para_count = StopCounts.ToString & "," & StopCounts.ToString
            WritePrivateProfileString("APPLICATION", "stopcounts", para_count, ini_path_name)
            If StopMode > 0 Then  'to avoid overwrite for PFI-Mode
                WritePrivateProfileString("APPLICATION", "StopMode", StopMode.ToString, ini_path_name)
            End If
        End If
    End Sub

    'x-axis calibration for all windows according to zoom-range
    Public Sub Draw_X_Scale(ByVal windx As Byte)
        Dim idx As Integer
        Dim first As Integer
        Dim x_offset As Integer
        Dim ret_text As String
        Dim last As Integer
        Dim x_factor As Integer
        Dim My_h_pos As Integer
        Dim My_v_pos As Integer
        Dim SelFont As Font

        If graphs(windx).WindowState = FormWindowState.Minimized Then Exit Sub

        x_offset = child_property(windx).min_chan
        x_factor = child_property(windx).max_chan - x_offset
        Dim cntrl As Control = graphs(windx).PB_x_scale
        SelFont = New Font("Arial", 8, FontStyle.Regular)

        Dim Pen1 As Pen = New Pen(Color.Black, 1)
        Dim g_graph As Graphics
        g_graph = cntrl.CreateGraphics
        cntrl.Refresh()

        Dim Sum_idx As Integer = (x_factor / cntrl.Width * 50)
        'rounds off max. 3 digits to quantize limit to "big" numbers
        Select Case Sum_idx
            Case Is < 1
                first = 1
            Case Is < 10
                first = Sum_idx + 0.5
            Case Is < 100
                first = 10 * CInt(Sum_idx / 10 + 0.5)
            Case Is < 1000
                first = 100 * CInt(Sum_idx / 100 + 0.5)
            Case Is < 10000
                first = 1000 * CInt(Sum_idx / 1000 + 0.5)
            Case Else
                first = 1
        End Select

        'Main: plot data
        last = (first - 1)
        My_v_pos = (cntrl.Height / 2)
        For idx = last To x_factor * 0.96 Step first
            'makes sure that every channel position is marked on map
            My_h_pos = (cntrl.Width / x_factor) * idx
            ret_text = (idx + x_offset).ToString
            g_graph.DrawLine(Pen1, My_h_pos, 0, My_h_pos, My_v_pos)
            g_graph.DrawString(ret_text, SelFont, Brushes.Black, My_h_pos, CInt(My_v_pos / 4))
        Next
        g_graph.Dispose()

    End Sub

    'blank the colored Bars in the actual EGY_1 or EGY_2
    Private Sub EgyBars_Clear(idx As Byte)
        Dim pen As Integer
        Dim oldpen As Integer
        Dim min_x As Integer = child_property(idx).min_chan
        Dim max_x As Integer = child_property(idx).max_chan
        Dim hdc As Integer = GetDC(graphs(idx).PB_Plot.Handle)

        WinRescale(hdc, idx, min_x, max_x)
        pen = CreatePen(0, 0, RGB(back(0), back(1), back(2)))
        oldpen = SelectObject(hdc, pen)
        Dim Pnt1 As IntPtr
        'delete Egy-Discriminator lines
        MoveToEx(hdc, EgyDiscrLims(idx), 0, Pnt1)
        LineTo(hdc, EgyDiscrLims(idx), GRAPH_MAX)
        MoveToEx(hdc, EgyDiscrLims(idx + 1), 0, Pnt1)
        LineTo(hdc, EgyDiscrLims(idx + 1), GRAPH_MAX)
        SelectObject(hdc, oldpen)
        DeleteObject(pen)
        RestoreDC(hdc, -1)
    End Sub

    'routine for Init_DAQ and Restart_DAQ
    Public Sub Set_DAQ_Para()
        Dim strg_out As String
        Dim para_count As String
        Dim ini_path_name As String = ini_path & INI_NAME


        If repeat_no < 1 Then
            strg_out = Hex(TrigMode).PadLeft(2, "0"c)
            USB_Ctrl_Trans("4004807F01FE01", strg_out)
            If DEV_FLG Then
                WritePrivateProfileString("APPLICATION", "trigger", TrigMode.ToString, ini_path_name)
            End If
            strg_out = Hex(mux_psd1_active).PadLeft(2, "0"c)
            If MUX_FLG = False Then mux_psd2_active = 0
            strg_out = strg_out & Hex(mux_psd2_active).PadLeft(2, "0"c)
            USB_Ctrl_Trans("400410EF02FD02", strg_out)

            If Not MULTI_DAQ Then Save_Stop_Para()
        End If

        'set stoptime to trigger-only mode
        If ((TrigMode And &H3) = 3) Then
            strg_out = Hex(MAX_TIME).PadLeft(8, "0"c)  'daq stop clock counter 1/100sec timebase
            USB_Ctrl_Trans("400410EF01FE04", strg_out)
        ElseIf StopMode = REAL Then
            USB_Ctrl_Trans("4002807F01FE00", String.Empty)     'select timer A
            strg_out = Hex(StopTime * (repeat_no + 1)).PadLeft(8, "0"c)
            USB_Ctrl_Trans("400410EF01FE04", strg_out)
        ElseIf StopMode = LIVE Then
            USB_Ctrl_Trans("4002807F02FD00", String.Empty)     'select timer B
            strg_out = Hex(StopTime * (repeat_no + 1)).PadLeft(8, "0"c)
            USB_Ctrl_Trans("400410EF01FE04", strg_out)
        Else
            strg_out = Hex(MAX_TIME).PadLeft(8, "0"c)  'daq stop clock counter 1/100sec timebase
            USB_Ctrl_Trans("400410EF01FE04", strg_out)
        End If

        'Choose PSD1 for read-out
        strg_out = SEL_DET1
        If USB_Ctrl_Trans(strg_out, String.Empty) = USBMsg_Ok Then
            Set_Detector(EGY_1 - 1)
        End If
        'Choose PSD2
        If MUX_FLG Then
            strg_out = SEL_DET2
            If USB_Ctrl_Trans(strg_out, String.Empty) = USBMsg_Ok Then
                Set_Detector(EGY_2 - 1)
            End If
        End If

        If Not DEV_FLG Then WritePrivateProfileString("APPLICATION", "save_flag", 0.ToString, ini_path_name)
        para_count = Hex(DataType * 2 - daq_saved) & Hex(StopMode)
        USB_Ctrl_Trans(SET_MODES, para_count)
    End Sub

    'basic detector related parameters
    Private Sub Set_Detector(ByVal psd_idx As Byte)
        Dim strg_out As String
        Dim rate_array(1) As Integer

        rate_array(0) = mux_psd1_active * 10 * rate_intgr
        rate_array(1) = mux_psd2_active * 10 * rate_intgr
        If repeat_no < 1 Then   'send following only if repeat-flg =false
            USB_Ctrl_Trans("400140BF01FE00", String.Empty)    'reset present data from detector
        End If

        If StopMode = SUM_CTS And (TrigMode And &H3) = 0 Then
            strg_out = Hex(CLng(StopCounts * (rate_array(psd_idx) / (rate_array(0) + rate_array(1)))) * (repeat_no + 1)).PadLeft(12, "0"c)
        Else    'all other cases
            strg_out = "7FFFFFFFFFFF"
        End If
        USB_Ctrl_Trans("400420DF01FE06", strg_out)

    End Sub

    'start_pushbutton pressed
    Public Sub DAQ_Start()
        MdiMain.Timer_Refresh.Enabled = False
        If Check4Save("Start New DAQ") Then DAQ_Restart()
        MdiMain.Timer_Refresh.Enabled = True
    End Sub

    'start a new measurement and erase all data from prev. measurements
    Public Sub DAQ_Restart()
        Dim ret_val As String

        If DEV_FLG Then
            MdiMain.Timer_Refresh.Enabled = False
            ret_val = USB_Ctrl_Trans("400110EF03FC00", String.Empty)
            If ret_val = USBMsg_Ok Then
                repeat_no = 0    'when restart is hit repeate_flg will be reset
                daq_saved = False
                Set_DAQ_Para()   'reset parameters in DAQ CPU
            End If

            If MULTI_DAQ = True Then     're-store multi DAQ sequence if INI file was corrupted
                ret_val = USB_Ctrl_Trans("400110EF05FA00", String.Empty)   'stop active MFRAME
                Init_Multi_DAQ()   'sets multi DAQ sequence in DAQ
                MenueItems_MultiDaq()   'updates menue
            End If

            DAQ_OFL = False         'reset overflow condition
            If (TrigMode And &H1) Then         'start daq as soon as all set
                ret_val = USB_Ctrl_Trans("400110EF06F900", String.Empty)
            Else
                'start daq as soon as all set
                ret_val = USB_Ctrl_Trans("400110EF01FE00", String.Empty)
            End If

            'reply from DAQ after reset will indicate if protocol is aut_started or not
            ret_val = USB_Ctrl_Trans(GET_DAQ_STAT, String.Empty)
            ' The status is read as one hex byte; an error reply leaves daq_status as it was.
            If ret_val <> USBMsg_NoHW Then     'avoids run-time error due empty String-Conversion
                If ret_val.Length = 2 Then daq_status = Convert.ToByte(ret_val, 16)
                ClearAllChilds()
            End If
        Else          'DEMO mode
            daq_status = 1
            DAQ_FLG = True
            DummyData_Erase(EGY_1)
            DummyData_Erase(EGY_2)
            MenueItems_DaqStatus()
        End If
        MdiMain.TSB_DAQPause.Enabled = True
        MdiMain.TSB_DAQStart.Enabled = False
        Start_FLG = True

    End Sub

    'file path can be extended to operate with more than one parameter; use return val separated by "," at least for special data types  
    Public Function Get_file_path(ini_path_name As String, cnt As Integer, applic As String, KeyName As String) As String
        Dim ret_text As String
        Dim len_preset As Integer
        Dim idx As Integer
        Dim idx_ptr As Integer
        Dim used_ptr As Integer

        ret_text = Space(255)
        Get_file_path = String.Empty
        len_preset = 0
        idx_ptr = 1
        len_preset = GetPrivateProfileString(applic, KeyName, _
                    "notFound", ret_text, ret_text.Length, ini_path_name)
        For idx = 1 To cnt
            If len_preset > 255 Then Exit For
            used_ptr = InStr(idx_ptr, ret_text, ",")
            If used_ptr = 0 Then
                used_ptr = len_preset
            End If
            Get_file_path = Mid(ret_text, idx_ptr, used_ptr - idx_ptr + 1)
            idx_ptr = used_ptr + 1
        Next
        If idx < (cnt + 1) Then     'to avoid Data url-Error from INI-File
            Get_file_path = String.Empty
        End If

    End Function

    'generic initialization which controls disabling of functions
    Public Sub MenueItems_DaqStatus()
        'reset Pause_Mode
        Dim type1 As Boolean
        Dim type2 As Boolean

        'nothing is working; only next start
        If daq_status = 0 Then
            MdiMain.TSM_Acqu_Break.Enabled = False
            MdiMain.TSM_Acqu_Repeat.Enabled = False
            MdiMain.TSM_Acqu_Cont.Enabled = False
            MdiMain.TSM_Acqu_Start.Enabled = True
            MdiMain.TSB_DAQPause.Enabled = False
            MdiMain.TSB_DAQRepeat.Enabled = False
            MdiMain.TSB_DAQStart.ToolTipText = "Start new acquisition"
            MdiMain.TSB_DAQStart.Enabled = True
            Exit Sub
        End If

        'activation if meas. is active
        If (daq_status And 1) = 1 Then
            DAQ_FLG = True
        Else
            DAQ_FLG = False
            'Command control sets menu items as follows
            '################################
            'No hardware | break | repeat | cont | start | dual
            '################################
            Select Case daq_status
                Case 2, 18      'daq_status = 2
                    type1 = True          'all is enabled
                Case 4, 8, 20, 24 'daq_status = 4 or 8
                    type2 = True          'add only next start
            End Select
        End If

        If type1 Then
            MdiMain.TSB_DAQStart.ToolTipText = "Continue current acquisition"
        End If
        If type2 Then
            MdiMain.TSB_DAQStart.ToolTipText = "Start new acquisition"
        End If
        MdiMain.TSM_Acqu_Break.Enabled = DAQ_FLG   '18.8.17 - to avoid that pause can be activated in single stop mode!
        MdiMain.TSM_Acqu_Start.Enabled = (type2 Or type1 Or DAQ_OFL)
        MdiMain.TSM_Acqu_Repeat.Enabled = type2
        MdiMain.TSM_Acqu_Cont.Enabled = type1
        MdiMain.TSB_DAQStart.Enabled = (type1 Or type2 Or DAQ_OFL)
        MdiMain.TSB_DAQPause.Enabled = DAQ_FLG     '18.8.17 - to avoid that pause can be activated in single stop mode!
        MdiMain.TSB_DAQStart.Checked = Not (type1 Or type2 Or DAQ_OFL)
        MdiMain.TSB_DAQPause.Checked = Not DAQ_FLG
        MdiMain.TSB_DAQRepeat.Enabled = type2

        If WIN_FLG Then
            Dim act_idx As Byte = MdiMain.ActiveMdiChild.Tag
            If child_property(act_idx).Dyn_Flg Then
                MdiMain.TSB_Save.Enabled = Not DAQ_FLG
                MdiMain.TSM_FileSaveAs.Enabled = Not DAQ_FLG
                MdiMain.TSB_Print.Enabled = Not DAQ_FLG
                MdiMain.TSM_FilePrint.Enabled = Not DAQ_FLG
            Else
                If act_idx = 0 Then
                    MdiMain.TSB_Save.Enabled = True
                    MdiMain.TSM_FileSaveAs.Enabled = True
                End If
                MdiMain.TSB_Print.Enabled = True
                MdiMain.TSM_FilePrint.Enabled = True
            End If
        End If
    End Sub

    Public Function Get_ini_para(ini_path_name As String, cnt As Integer, applic As String, KeyName As String, max_val As Long, min_val As Integer) As Integer
        Dim ret_val As Integer
        Dim work_val As Integer
        Dim len_txt As Integer = 0
        Dim idx As Integer
        Dim used_ptr As Integer
        Dim idx_ptr As Integer = 1
        Dim msg_txt As String
        Dim ret_text As String = String.Empty

        ret_text = Space(255)
        Try
            If min_val = max_val Then    'fixed value
                KeyName = Mid(ret_text, 1, len_txt)
                ret_val = 0
                Return ret_val
            End If
            len_txt = GetPrivateProfileString(applic, KeyName, "notFound", ret_text, ret_text.Length, ini_path_name)
            If Mid(ret_text, 1, 8) <> "notFound" Then
                If len_txt > 0 Then
                    If cnt > 0 Then
                        For idx = 1 To cnt
                            If idx_ptr > 255 Then Exit For
                            used_ptr = InStr(idx_ptr, ret_text, ",")
                            If used_ptr = 0 Then
                                used_ptr = ret_text.Length
                            End If
                            work_val = Val(Mid(ret_text, idx_ptr, used_ptr - idx_ptr))
                            idx_ptr = used_ptr + 1
                        Next
                        If idx < (cnt + 1) Then     'to avoid Data url-Error from INI-File
                            work_val = 0
                        End If
                        If (work_val < min_val) Or (work_val > max_val) Then
                            Exit Try    'emergency exit
                        End If
                        ret_val = work_val
                        Return ret_val
                    End If
                    ret_val = CInt(ret_text)    'single value
                    Return ret_val
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, " Exceptional Error in 'Get_Ini'")
            End 'emergency exit!
        End Try

        Beep()
        msg_txt = "Invalid or missing entry in Solrerex.ini" & vbCrLf
        msg_txt = msg_txt & "Topic: [" & applic & "] " & vbCrLf
        msg_txt = msg_txt & "Key: " & KeyName & "=" & work_val.ToString & vbCrLf
        MsgBox(msg_txt, MsgBoxStyle.Critical, " Initialization Error")
        Return ret_val
    End Function

    Public Function Check4Save(ByVal txt As String) As Boolean
        Check4Save = True
        If daq_saved = False Then
            txt = txt & " without saving data?" & vbCrLf
            If MsgBox(txt, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                    " Save Data") = MsgBoxResult.Yes Then
                Check4Save = True
            Else
                Check4Save = False
            End If
        End If
    End Function

    'routine adjusts limits to full window span
    Public Sub Zoom_Data(new_idx As Byte)
        Dim s_cts As Double
        Dim d_max As Double
        Dim idx As Integer
        Dim x_ext As Integer = child_property(new_idx).max_chan
        Dim x_pos As Integer = child_property(new_idx).min_chan
        Dim parent_idx As Byte = child_property(new_idx).Zoom_Idx
        '''''''''''''''''''''''''''''
        '''''''''''''''''''''''''''''
        child_property(new_idx).max_y = 1

        For idx = x_pos To x_ext
            If raw_data(parent_idx)(idx) > d_max Then d_max = raw_data(parent_idx)(idx)
            s_cts = s_cts + raw_data(parent_idx)(idx) + child_property(new_idx).min_y
        Next
        child_property(new_idx).max_y = CInt(d_max)
        child_property(new_idx).sum_cts = CSng(s_cts)

    End Sub

    'routine retrieves certain PSD-related values from HW-Board
    Public Sub Get_HW_Parameter()
        Dim msg_txt As String = ""
        Dim ret_str As String = String.Empty
        Dim range As Byte = 0
        Dim res_code As Byte
        Dim pwm_steps As Integer

        Try
            ret_str = USB_Ctrl_Trans("C00332CD02FD01", Nothing)   'Detector options (LongTime-mode|ADC-on)
            If (ret_str.Length = Convert.ToByte(Mid("C00332CD02FD01", 13, 2), 16) * 2) Then
                LT_FREQ_FLG = ((Convert.ToByte(Mid(ret_str, 2, 1), 16) And &H1) <> 0)
            Else
                msg_txt = "Clock Configuration Byte."
                MsgBox("Invalid Hardware Parameter" & vbCrLf & msg_txt & vbCrLf & _
                       "Received echo " & ret_str, MsgBoxStyle.Exclamation, " Parameter Error")
            End If
            ret_str = USB_Ctrl_Trans("C00333CC01FE01", String.Empty)   'ADC dead-time
            If (ret_str.Length = Convert.ToByte(Mid("C00333CC01FE01", 13, 2), 16) * 2) Then
                range = Convert.ToByte(ret_str, 16)
            End If
            If range > 0 Then
                deadtime = range
            Else
                msg_txt = "system dead-time."
                MsgBox("Invalid Hardware Parameter" & vbCrLf & msg_txt & vbCrLf & _
                        "Received echo " & ret_str, MsgBoxStyle.Exclamation, " Parameter Error")
            End If
            'pwm_steps and max_hv in 100V-steps
            ret_str = USB_Ctrl_Trans("C00332CD01FE05", String.Empty)   'PWM-Steps (2byte)|Max. HV-Module value(1byte)
            If (ret_str.Length = Convert.ToByte(Mid("C00332CD01FE05", 13, 2), 16) * 2) Then
                pwm_steps = 65535 - Convert.ToInt32(Mid(ret_str, 1, 4), 16)
                If (pwm_steps = 0) Then
                    msg_txt = "PWM steps"
                    MsgBox("Invalid Hardware Parameter" & vbCrLf & msg_txt & vbCrLf & _
                           "Received echo " & ret_str, MsgBoxStyle.Exclamation, " Parameter Error")
                End If
                range = Convert.ToByte(Mid(ret_str, 5, 2), 16)
                If range > 30 And range < 61 Then
                    max_hv = range * 100
                    max_pwm = max_hv / pwm_steps
                Else
                    msg_txt = "HV-Module max. value"
                    MsgBox("Invalid Hardware Parameter" & vbCrLf & msg_txt & vbCrLf & _
                           "Received echo " & ret_str, MsgBoxStyle.Exclamation, " Parameter Error")
                End If
                range = Convert.ToByte(Mid(ret_str, 7, 2), 16)
                If range < 15 Then
                    RAM_SIZE = (range And &HC) / 4
                    MUX_FLG = (((range And &H2) / 2) <> 0)
                    HVM_FLG = ((range And &H1) <> 0)
                    MdiMain.TSM_Set_HV.Visible = HVM_FLG
                    MdiMain.TSM_SetSeparator2.Visible = HVM_FLG   'menu separator
                Else
                    msg_txt = "RAM-Size|MUX-Flag|HV-Module Flag."
                    MsgBox("Invalid Hardware Parameter" & vbCrLf & msg_txt & vbCrLf & _
                           "Received echo " & ret_str, MsgBoxStyle.Exclamation, " Parameter Error")
                End If
                range = Convert.ToByte(Mid(ret_str, 9, 2), 16)
                If range > 0 And range < &H100 Then     'min=1=10msec.(512*2msec) & max=256!
                    rate_intgr = range
                Else
                    msg_txt = "RATE-Integrator cannot be zero!"
                    MsgBox("Invalid Hardware Parameter" & vbCrLf & msg_txt & vbCrLf & _
                           "Received echo " & ret_str, MsgBoxStyle.Exclamation, " Parameter Error")
                End If
            End If
            'Get data from any ext. HW that's connected via ext. port
            ret_str = USB_Ctrl_Trans("C00342BD01FE01", Nothing)   'Ext. Rate-Meter settings
            If (ret_str.Length = Convert.ToByte(Mid("C00342BD01FE01", 13, 2), 16) * 2) Then
                range = Convert.ToByte(Mid(ret_str, 2, 1), 16)
                res_code = range
            Else
                res_code = 0
                msg_txt = "Invalid external Rate-Meter settings."
                MsgBox("Invalid Hardware Parameter" & vbCrLf & msg_txt & vbCrLf & _
                        "Received echo " & ret_str, MsgBoxStyle.Exclamation, " Parameter Error")
            End If
            Select Case res_code       'code = 1 = Rate-Meter displays vAs | vBs    
                Case 0          'trigger-rate for dessip.counter=(psd1+psd2)
                    MdiMain.TSS_lbl_Ext.Text = "Ext. RM is displaying Total-Rate"
                Case 1          'code = 0 = Rate-Meter displays countrate  
                    MdiMain.TSS_lbl_Ext.Text = "Ext. RM is displaying Position-Rate"
            End Select
        Catch ex As Exception
            MsgBox("Invalid Hardware Parameter" & vbCrLf & ex.Message & vbCrLf, MsgBoxStyle.Exclamation, " Exceptional Error")
            DEV_FLG = False
        End Try
    End Sub

    'routine retrieves certain Daq-related values from HW-Board
    Public Sub Get_DAQ_Settings()
        Dim ret_str As String
        Dim ret_byte As Byte
        Dim ret_val As Integer

        Try
            ret_str = USB_Ctrl_Trans("C00351AE01FE01", String.Empty)
            If ret_str.Length = Convert.ToByte(Mid("C00351AE01FE01", 13, 2), 16) * 2 Then
                repeat_no = Convert.ToByte(ret_str, 16)
            End If
            ret_str = USB_Ctrl_Trans("C00340BF01FE01", String.Empty)
            If ret_str.Length = Convert.ToByte(Mid("C00340BF01FE01", 13, 2), 16) * 2 Then
                ret_byte = Convert.ToByte(Mid(ret_str, 1, 1), 16)
                If ret_byte > 0 And ret_byte < 5 Then
                    PSD1_Bins = CInt(2 ^ (14 - ret_byte))
                End If
                ret_byte = Convert.ToByte(Mid(ret_str, 2, 1), 16)
                If ret_byte > 0 And ret_byte < 5 Then
                    PSD2_Bins = CInt(2 ^ (14 - ret_byte))
                End If
            End If

            If MUX_FLG Then     'MUX Status on|off
                MdiMain.TSM_Acqu_Erase_PSD2.Enabled = True
                ret_str = USB_Ctrl_Trans("C00350AF01FE02", String.Empty)
                If ret_str.Length = Convert.ToByte(Mid("C00350AF01FE02", 13, 2), 16) * 2 Then
                    ret_val = Convert.ToInt16(ret_str, 16)
                    mux_psd1_active = ((ret_val And &HFF00) / 256)
                    mux_psd2_active = (ret_val And &HFF)
                End If
            Else
                mux_psd1_active = &H1    'set PSD1 only
                mux_psd2_active = &H0
            End If
            ret_str = USB_Ctrl_Trans("C00352AD01FE01", String.Empty)    'VAx|VBx|RUN_GAP|Trig.Mode
            If ret_str.Length = Convert.ToByte(Mid("C00352AD01FE01", 13, 2), 16) * 2 Then
                TrigMode = Convert.ToByte(ret_str, 16)
            End If

            ret_str = USB_Ctrl_Trans("C003639C01FE01", String.Empty)    'Back-UP Reg for save info
            If ret_str.Length = Convert.ToByte(Mid("C003639C01FE01", 13, 2), 16) * 2 Then
                ret_byte = Convert.ToByte(ret_str, 16)
                If ret_byte <> &H10 Then
                    daq_saved = ((ret_byte And &H10) / 16)
                    StopMode = (ret_byte And &H7)
                End If
            End If
            ret_str = USB_Ctrl_Trans("C003609F01FE04", String.Empty)    'Stop-time|reset HW
            If ret_str.Length = Convert.ToByte(Mid("C003609F01FE04", 13, 2), 16) * 2 Then
                StopTime = Convert.ToUInt32(ret_str, 16)
            End If
            ret_str = USB_Ctrl_Trans("C003619E01FE04", String.Empty)     '   "              -cts
            If ret_str.Length = Convert.ToByte(Mid("C003619E01FE04", 13, 2), 16) * 2 Then
                StopCounts = Convert.ToInt64(ret_str, 16)
            End If

            ret_str = USB_Ctrl_Trans(GET_DAQ_STAT, String.Empty)
            If ret_str.Length = Convert.ToByte(Mid(GET_DAQ_STAT, 13, 2), 16) * 2 Then
                ret_byte = Convert.ToByte(ret_str, 16)
            End If
            Select Case ret_byte
                Case 5, 7, 9, 11, 13  'Multi DAQ is active
                    MULTI_DAQ = True
                    ret_str = USB_Ctrl_Trans("C00353AC01FE02", String.Empty)
                    If ret_str.Length = Convert.ToByte(Mid("C00353AC01FE02", 13, 2), 16) * 2 Then
                        ret_val = Convert.ToInt16(ret_str, 16)
                    End If
                    first_frame = (ret_val And &HFF00) / 256
                    last_frame = (ret_val) And &HFF
                Case Else
                    MULTI_DAQ = False
            End Select

        Catch ex As Exception
            MsgBox("Invalid DAQ Parameter" & vbCrLf & ex.Message & vbCrLf, MsgBoxStyle.Exclamation, " Exceptional Error")
            DEV_FLG = False
        End Try
    End Sub

End Module
