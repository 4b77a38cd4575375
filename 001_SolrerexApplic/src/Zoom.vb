' Dialog that takes a channel window from two text boxes and zooms the active spectrum to it. Key
' handlers allow only digits, at most four per box, and send Tab to the OK button. Focus handlers
' select the whole text so typing replaces it. On OK, the active MDI child's Tag gives the
' spectrum index, whose child_property entry supplies the zoom index and the channel limit, and a
' valid window goes to Zoom_Initialize.
Option Explicit On
Public Class Zoom
    'alle Angaben der X-Achse (Chan) = Strahlungsangaben (Bin)
    'die Bediener reden vom Kanal, obwohl eine Bin angegeben wird
    'Die Bin enthält die Anzahl der Einträge eines Events in einem Spektrum
    'Die Chan oder der Kanal ist die Energie eines Eintrags
    Private Sub txt_from_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_zoom_from.GotFocus
        txt_zoom_from.SelectionStart = 0
        txt_zoom_from.SelectionLength = Len(txt_zoom_from.Text)
    End Sub

    Private Sub txt_zoom_from_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_zoom_from.KeyPress

        ' Backspace (8) always passes; Tab (9) moves focus to OK and is then swallowed as a
        ' non-digit, like every key outside 0–9.
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) = 9 Then Button_Ok.Focus()
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True 'nur Ziffern und/oder Table
            ' With "1234" and nothing selected, 4 - 0 > 3 blocks a fifth digit; selecting
            ' characters first allows typing again.
            If txt_zoom_from.Text.Length - txt_zoom_from.SelectionLength > 3 Then e.Handled = True
        End If
    End Sub
    Private Sub txt_to_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_zoom_to.GotFocus
        txt_zoom_to.SelectionStart = 0
        txt_zoom_to.SelectionLength = Len(txt_zoom_to.Text)
    End Sub

    Private Sub txt_zoom_to_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_zoom_to.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) = 9 Then Button_Ok.Focus()
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
            If txt_zoom_to.Text.Length - txt_zoom_to.SelectionLength > 3 Then e.Handled = True
        End If
    End Sub
    Private Sub Zoom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim idx_spec As Byte = 0

        idx_spec = MdiMain.ActiveMdiChild.Tag
        ' Focusing the from box fires its GotFocus handler, so its text starts selected.
        txt_zoom_from.Select()
    End Sub
    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        Dim chan_min, chan_max As Integer
        Dim idx_Spec, idx_Zoom As Byte
        idx_Spec = MdiMain.ActiveMdiChild.Tag     'Spektrum Index
        idx_Zoom = child_property(idx_Spec).Zoom_Idx
        'aufzuzoomender Index wird ermittelt
        If idx_Zoom = 17 Then idx_Zoom = idx_Spec
        If txt_zoom_from.Text.Length > 0 And txt_zoom_to.Text.Length > 0 Then 'Prüfen ob Werte eingetragen
            chan_min = txt_zoom_from.Text
            chan_max = txt_zoom_to.Text
            ' Reversed entries are swapped: from 200, to 50 becomes 50 to 200.
            If chan_max < chan_min Then
                chan_min = chan_max
                chan_max = txt_zoom_from.Text
            End If
            ' Channels must lie from 1 up to max_chan of the chosen spectrum.
            If chan_min < 1 Or chan_max > child_property(idx_Zoom).max_chan Then
                MsgBox("Zoom window out of Range!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, " Invalid Range")
            Else
                ' Only windows wider than 8 channels are zoomed: 10 to 18 gives 8 and is ignored
                ' without a message.
                If (chan_max - chan_min) > 8 Then Zoom_Initialize(chan_min, chan_max)
            End If
        End If
        ' The dialog closes with OK in every case, even after empty input, the range message or an
        ' ignored narrow window.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
