''' <summary>
''' Progress window of the firmware update: the configurator's Firmware form.
''' </summary>
Public Class DLGFirmware
    Inherits ElbeZa.Firmware
End Class
