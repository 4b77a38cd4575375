Option Explicit On
''' <summary>
''' Fixed dialog; designer preselects Energy and Detector 1.
''' </summary>
Public Class ExtDataDef
    Private SEL_PSD As Byte



    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_Ok_Click(sender As Object, e As EventArgs) Handles Button_Ok.Click
        ' ShowDialog returns this value to the caller, which then reads the buttons of this
        ' (closed, not disposed) form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
