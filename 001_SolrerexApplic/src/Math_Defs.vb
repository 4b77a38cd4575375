Option Strict Off
Option Explicit On

Module Math_Defs

	' -----------------------------------------------------------------------
	' File Math_Defs.vb
	' Required by: SOLREREX.SLN
	'-----------------------------------------------------------------------

	' calculation numbers (used by Listcount, cal_typ(dbl).Act)
	' also used as pointer to the table, which has the length in bytes
	' of the argument data, and must be equal to the calculation number
	' the arithmetic to second operant can be build in the software
	' this is used to calculate averaged arithmetic and geometric mean,
	' median, standard deviation, filter function (moving average), and
	' other functions which use the stack

    Public peak_pos() As Int32 = New Int32(256) {}
    ''' <summary>
    ''' No array is created here, so this stays Nothing until other code assigns one.
    ''' </summary>
    Public fitcurve() As Double
    ''' <summary>
    ''' VB array bounds give the upper index, so this holds MaxNoCalcs + 1 = 33 entries, indexes 0
    ''' to 32.
    ''' </summary>
    Public Calc_Table() As Byte = New Byte(MaxNoCalcs) {}
    Public Calc_Counter As Byte
    Public Const MaxNoCalcs As Byte = 32
    Public Type_of_Fit As Integer
    ''' <summary>
    ''' Codes run from 1 to 22 without gaps, and each fits in a Byte so it can be stored in
    ''' Calc_Table.
    ''' </summary>
    Public Const CALC_SSG As Byte = 1
    Public Const CALC_DSG As Byte = 2
    Public Const CALC_SBN As Byte = 3
    Public Const CALC_SAA As Byte = 4
    Public Const CALC_FFF As Byte = 5
    Public Const CALC_COR As Byte = 6
    Public Const CALC_DIF As Byte = 7
    Public Const CALC_ITG As Byte = 8
    Public Const CALC_GEN As Byte = 9
    Public Const CALC_FFT As Byte = 10
    Public Const CALC_CMP As Byte = 11
    Public Const CALC_BAG As Byte = 12
    Public Const CALC_DSM As Byte = 13
    Public Const CALC_POL As Byte = 14
    Public Const CALC_GUI As Byte = 15
    Public Const CALC_POR As Byte = 16
    Public Const CALC_INV As Byte = 17
    Public Const CALC_EXP As Byte = 18
    Public Const CALC_ITP As Byte = 19
    Public Const CALC_INT As Byte = 20
    Public Const CALC_LNF As Byte = 21
    Public Const CALC_PKF As Byte = 22

End Module
