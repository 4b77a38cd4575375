''' <summary>
''' Numeric constants of the incomplete gamma function (Fitting.gamser, gammcf).
''' </summary>
Module Typen

    ''' <summary>Relative precision at which the series and the continued fraction stop.</summary>
    Public Const EPS As Double = 0.0000003
    ''' <summary>Near-zero guard of the modified Lentz method, close to the smallest Double.</summary>
    Public Const FPMIN As Double = 1.0E-30

End Module
