' Declares the form's tool strip and menu strip as WithEvents fields, so Handles clauses can bind
' to their events.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Binary
Imports usb_lib_dotnet

Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form
  Private WithEvents ToolStrip As ToolStrip
  Private WithEvents MenuStrip As MenuStrip
End Class
