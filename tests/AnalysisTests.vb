Imports System.IO
Imports Solrerex_Applic
Imports BR = Solrerex_Applic.Basic_Routines

Public Class AnalysisTests

    ''' <summary>Opens a spectrum file of the given channel values and makes its window the active one.</summary>
    Private Function Spectrum(ByVal main As MdiMain, ByVal values As IEnumerable(Of Integer)) As Integer
        Dim file As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "spectrum.egy")
        IO.File.WriteAllLines(file, {"-1"}.Concat(values.Select(Function(v) v.ToString())))
        IO.File.WriteAllText(Path.ChangeExtension(file, ".inf"), "test spectrum")
        Dim idx As Integer = OpenFile(main.TSM_FileOpenDAQ, file)
        BR.graphs(idx).Activate()
        Pump()
        Return idx
    End Function

    <Fact>
    Public Sub SavitzkyGolay_RightPointsLookAhead()
        Dim main As MdiMain = Main001()
        ' A step from 0 to 30 at channel 100.
        Spectrum(main, Enumerable.Range(1, 200).Select(Function(k) If(k < 100, 0, 30)))
        Answer(Sub() main.TSM_Smoothing.PerformClick(),
               OnForm(Of Smooth)(Sub(s)
                                     s.TabControl1.SelectedIndex = 2
                                     s.CmB_Order.SelectedIndex = 0
                                     s.HScB_SG_PtsL.Value = 0
                                     s.HScB_SG_PtsR.Value = 2
                                     s.Button_Ok.PerformClick()
                                 End Sub))
        Assert.StartsWith("Calculated Data:", BR.graphs(0).Text)
        ' Only a smoothing over the following channels rises before the step.
        Assert.True(BR.raw_data(0)(99) > BR.raw_data(0)(97))
        Assert.Equal(BR.raw_data(0)(96), BR.raw_data(0)(97))
    End Sub

    <Fact>
    Public Sub CalibrateMarker_ReopensWithTheChosenUnit()
        Dim main As MdiMain = Main001()
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m)
                                         m.RB_Wavelen.Checked = True
                                         m.Button_Ok.PerformClick()
                                     End Sub))
        Assert.Equal(6, BR.mark_mode)
        Dim reopened As Boolean = False
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m) m.Button_Cancel.PerformClick()))
        Answer(Sub() main.TSM_Set_CalibMarker.PerformClick(),
               OnForm(Of Marker_Cal)(Sub(m)
                                         reopened = m.RB_Wavelen.Checked
                                         m.Button_Cancel.PerformClick()
                                     End Sub))
        Assert.True(reopened)
        Assert.Equal(6, BR.mark_mode)
    End Sub

End Class
