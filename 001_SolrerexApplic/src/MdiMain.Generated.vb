Option Explicit On
Option Strict On

Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form

#Region "auto generated Code"
#End Region

End Class
