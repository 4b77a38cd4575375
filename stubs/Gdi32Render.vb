' STAND-IN renderer for the gdi32 functions the plot code calls (device contexts, MM_ANISOTROPIC
' mapping, pens, MoveToEx/LineTo, SetPixelV, SaveDC/RestoreDC), which this platform lacks. It
' draws with System.Drawing on the window. GetDC gives one integer handle per window.
Imports System.Drawing

Namespace Win32Stubs

    Public Module Gdi32Render

        Private Class DcState
            Public MapMode As Integer = 1
            Public WinOrg, WinExt, ViewOrg, ViewExt As Point
            Public Pen As Integer = 0
            Public Function Copy() As DcState
                Return DirectCast(MemberwiseClone(), DcState)
            End Function
        End Class

        Private Class DeviceContext
            Public Hwnd As IntPtr
            Public Graph As Graphics
            Public State As New DcState With {.WinExt = New Point(1, 1), .ViewExt = New Point(1, 1)}
            Public Saved As New Stack(Of DcState)
            Public Pos As Point
        End Class

        Private ReadOnly contexts As New Dictionary(Of Integer, DeviceContext)
        ' Pen handles: colour (COLORREF 0x00BBGGRR) and width; handle 0 is the black stock pen.
        Private ReadOnly pens As New Dictionary(Of Integer, KeyValuePair(Of Integer, Integer)) From {{0, New KeyValuePair(Of Integer, Integer)(0, 0)}}
        Private nextPen As Integer = 1

        Public Function GetDC(ByVal hWnd As IntPtr) As Integer
            For Each kv In contexts
                If kv.Value.Hwnd = hWnd Then Return kv.Key
            Next
            Dim hdc As Integer = contexts.Count + 1
            contexts(hdc) = New DeviceContext With {.Hwnd = hWnd}
            Return hdc
        End Function

        Private Function Dc(ByVal hDC As Integer) As DeviceContext
            Dim ctx As DeviceContext = contexts(hDC)
            If ctx.Graph Is Nothing Then ctx.Graph = Graphics.FromHwnd(ctx.Hwnd)
            Return ctx
        End Function

        ''' <summary>Logical to device coordinates by the window/viewport mapping.</summary>
        Private Function ToDevice(ByVal ctx As DeviceContext, ByVal x As Integer, ByVal y As Integer) As PointF
            Dim s As DcState = ctx.State
            ' Mode 7 gets no aspect-ratio correction here, unlike gdi32's MM_ISOTROPIC. Every mode
            ' other than 7 and 8 is mapped like MM_TEXT, with no scaling or y flip.
            If s.MapMode = 7 OrElse s.MapMode = 8 Then
                Return New PointF(CSng((x - s.WinOrg.X) * CDbl(s.ViewExt.X) / s.WinExt.X + s.ViewOrg.X), _
                                  CSng((y - s.WinOrg.Y) * CDbl(s.ViewExt.Y) / s.WinExt.Y + s.ViewOrg.Y))
            End If
            Return New PointF(x - s.WinOrg.X + s.ViewOrg.X, y - s.WinOrg.Y + s.ViewOrg.Y)
        End Function

        Private Function ColorOf(ByVal colorRef As Integer) As Color
            Return Color.FromArgb(colorRef And &HFF, (colorRef >> 8) And &HFF, (colorRef >> 16) And &HFF)
        End Function

        ''' <summary>
        ''' Returns True instead of the saved-state level that gdi32 returns.
        ''' </summary>
        Public Function SaveDC(ByVal hDC As Integer) As Boolean
            Dim ctx As DeviceContext = contexts(hDC)
            ctx.Saved.Push(ctx.State.Copy())
            Return True
        End Function

        ''' <summary>Pops to the given level (negative: relative); at level 0 the drawing surface is released.</summary>
        Public Function RestoreDC(ByVal hDC As Integer, ByVal nSavedDC As Integer) As Boolean
            Dim ctx As DeviceContext = contexts(hDC)
            Dim target As Integer = If(nSavedDC < 0, ctx.Saved.Count + nSavedDC, nSavedDC - 1)
            If target < 0 OrElse target >= ctx.Saved.Count Then Return False
            While ctx.Saved.Count > target
                ctx.State = ctx.Saved.Pop()
            End While
            If ctx.Saved.Count = 0 AndAlso ctx.Graph IsNot Nothing Then
                ctx.Graph.Dispose()
                ctx.Graph = Nothing
            End If
            Return True
        End Function

        ''' <summary>
        ''' Returns True, whereas gdi32's SetMapMode returns the previous mapping mode.
        ''' </summary>
        Public Function SetMapMode(ByVal hDC As Integer, ByVal nMapMode As Integer) As Boolean
            contexts(hDC).State.MapMode = nMapMode
            Return True
        End Function

        ''' <summary>
        ''' lpSize is ignored here; gdi32 writes the previous extents there when it is not null.
        ''' </summary>
        Public Function SetViewportExtEx(ByVal hDC As Integer, ByVal nX As Integer, ByVal nY As Integer, ByVal lpSize As IntPtr) As Boolean
            contexts(hDC).State.ViewExt = New Point(nX, nY)
            Return True
        End Function

        Public Function SetViewportOrgEx(ByVal hDC As Integer, ByVal nX As Integer, ByVal nY As Integer, ByVal lpPoint As IntPtr) As Boolean
            contexts(hDC).State.ViewOrg = New Point(nX, nY)
            Return True
        End Function

        Public Function SetWindowExtEx(ByVal hDC As Integer, ByVal nX As Integer, ByVal nY As Integer, ByVal lpSize As IntPtr) As Boolean
            If nX = 0 OrElse nY = 0 Then Return False
            contexts(hDC).State.WinExt = New Point(nX, nY)
            Return True
        End Function

        Public Function SetWindowOrgEx(ByVal hDC As Integer, ByVal nX As Integer, ByVal nY As Integer, ByVal lpPoint As IntPtr) As Boolean
            contexts(hDC).State.WinOrg = New Point(nX, nY)
            Return True
        End Function

        ''' <summary>
        ''' nPenStyle is ignored, so every pen draws solid, unlike gdi32's dashed and dotted styles.
        ''' </summary>
        Public Function CreatePen(ByVal nPenStyle As Integer, ByVal nWidth As Integer, ByVal crColor As Integer) As Integer
            pens(nextPen) = New KeyValuePair(Of Integer, Integer)(crColor, nWidth)
            nextPen += 1
            Return nextPen - 1
        End Function

        Public Function SelectObject(ByVal hDC As Integer, ByVal hObject As Integer) As Integer
            Dim ctx As DeviceContext = contexts(hDC)
            Dim old As Integer = ctx.State.Pen
            ctx.State.Pen = hObject
            Return old
        End Function

        Public Function DeleteObject(ByVal hObject As Integer) As Integer
            Return If(hObject <> 0 AndAlso pens.Remove(hObject), 1, 0)
        End Function

        Public Function MoveToEx(ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal lpPoint As IntPtr) As Boolean
            contexts(hdc).Pos = New Point(x, y)
            Return True
        End Function

        Public Function LineTo(ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer) As Boolean
            Dim ctx As DeviceContext = Dc(hdc)
            Dim pen As KeyValuePair(Of Integer, Integer) = If(pens.ContainsKey(ctx.State.Pen), pens(ctx.State.Pen), pens(0))
            ' A pen width is in logical units; width 0 is one pixel.
            Dim width As Single = Math.Max(1.0F, Math.Abs(ToDevice(ctx, pen.Value, 0).X - ToDevice(ctx, 0, 0).X))
            Using p As New Pen(ColorOf(pen.Key), width)
                ctx.Graph.DrawLine(p, ToDevice(ctx, ctx.Pos.X, ctx.Pos.Y), ToDevice(ctx, x, y))
            End Using
            ctx.Pos = New Point(x, y)
            Return True
        End Function

        Public Function SetPixelV(ByVal hDC As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal crColor As Integer) As Boolean
            Dim ctx As DeviceContext = Dc(hDC)
            Dim pt As PointF = ToDevice(ctx, X, Y)
            Using b As New SolidBrush(ColorOf(crColor))
                ctx.Graph.FillRectangle(b, CInt(Math.Floor(pt.X)), CInt(Math.Floor(pt.Y)), 1, 1)
            End Using
            Return True
        End Function

    End Module

End Namespace
