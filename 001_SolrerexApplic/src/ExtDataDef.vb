Option Explicit On
''' <summary>
''' Fixed dialog; designer preselects Energy and Detector 1.
''' </summary>
Public Class ExtDataDef
    Private SEL_PSD As Byte



    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub Button_Ok_Click(sender As Object, e As EventArgs) Handles Button_Ok.Click
        ' ShowDialog returns this value to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Dispose()
    End Sub
End Class
