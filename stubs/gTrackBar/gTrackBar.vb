' Stand-in for gTrackBar.dll's slider control: a horizontal slider drawn with GDI+.
Imports System.Drawing.Drawing2D
Namespace gTrackBar
    <ComponentModel.DefaultEvent("ValueChanged")>
    Public Class gTrackBar
        Inherits Control
        Public Enum eBrushStyle
            Solid
            Solid_Color
        End Enum
        Public Enum eShape
            Ellipse
            Circle
            Rectangle
        End Enum
        Public Enum eTickType
            None
            Both
        End Enum
        Public Enum eValueBox
            None
            Left
        End Enum
        Public Event ValueChanged(sender As Object, e As EventArgs)
        Public AButColorA, AButColorB, AButColorBorder, ArrowColorDown, ArrowColorHover, ArrowColorUp, BorderColor, ColorDown, ColorDownBorder, ColorDownHiLt, ColorHover, ColorHoverBorder, ColorHoverHiLt As Color
        Public ColorUp, ColorUpBorder, ColorUpHiLt, FloatValueFontColor, LabelColor, SliderColorHigh, SliderColorLow, TickColor, ValueBoxBackColor, ValueBoxBorder, ValueBoxFontColor As Color
        Public ChangeSmall As Integer = 1, ChangeLarge As Integer = 5, SliderWidthHigh As Integer = 4, SliderWidthLow As Integer = 4, TickInterval, TickWidth, UpDownWidth As Integer
        Public BorderShow, FloatValue, LabelShow, ShowFocus, UpDownAutoWidth, UpDownShow As Boolean
        Public FloatValueFont As Font = SystemFonts.DefaultFont, ValueBoxFont As Font = SystemFonts.DefaultFont, LabelFont As Font
        Public SliderSize As New Size(12, 16), ValueBoxSize As New Size(30, 20), LabelPadding As Padding, Label As String, LabelAlighnment As StringAlignment
        Public BrushDirection As LinearGradientMode, SliderCapStart, SliderCapEnd As LineCap, Orientation As Orientation
        Public SliderFocalPt, SliderHighlightPt As PointF, SliderImage As Bitmap
        Public BrushStyle As eBrushStyle, SliderShape, ValueBoxShape As eShape, TickType As eTickType, ValueBox As eValueBox
        Private _min As Integer, _max As Integer = 10, _value As Integer, _drag As Boolean

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub
        Public Property MinValue As Integer
            Get
                Return _min
            End Get
            Set(v As Integer)
                _min = v : Value = _value
            End Set
        End Property
        Public Property MaxValue As Integer
            Get
                Return _max
            End Get
            Set(v As Integer)
                _max = v : Value = _value
            End Set
        End Property
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(v As Integer)
                v = Math.Max(_min, Math.Min(_max, v))
                If v = _value Then Return
                _value = v
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' The track's left and right ends, after the value box and the arrow buttons.
        Private Function Track() As Rectangle
            Dim l = If(ValueBox = eValueBox.Left, ValueBoxSize.Width + 2, 0), r = Width, a = If(UpDownShow, 10, 0)
            Return New Rectangle(l + a + SliderSize.Width \ 2, 0, Math.Max(1, r - l - 2 * a - SliderSize.Width), Height)
        End Function
        Private Shared Function Pick(ParamArray cs As Color()) As Color
            For Each c In cs
                If c.A > 0 Then Return c
            Next
            Return Color.Gray
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, t = Track(), cy = Height \ 2
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim x = t.Left + If(_max > _min, t.Width * (_value - _min) \ (_max - _min), 0)
            Using p As New Pen(Pick(SliderColorLow, SliderColorHigh), SliderWidthLow), q As New Pen(Pick(SliderColorHigh, SliderColorLow), SliderWidthHigh)
                p.StartCap = SliderCapStart : q.EndCap = SliderCapEnd
                g.DrawLine(p, t.Left, cy, x, cy)
                g.DrawLine(q, x, cy, t.Right, cy)
            End Using
            If TickType = eTickType.Both AndAlso TickInterval > 0 Then
                Using p As New Pen(Pick(TickColor))
                    For v = _min To _max Step TickInterval
                        Dim tx = t.Left + t.Width * (v - _min) \ Math.Max(1, _max - _min)
                        g.DrawLine(p, tx, 0, tx, 3) : g.DrawLine(p, tx, Height - 4, tx, Height - 1)
                    Next
                End Using
            End If
            Dim th As New Rectangle(x - SliderSize.Width \ 2, cy - SliderSize.Height \ 2, SliderSize.Width, SliderSize.Height)
            Using b As New SolidBrush(If(Enabled, Pick(If(_drag, ColorDown, ColorUp), ColorUp, SliderColorHigh, SliderColorLow), Color.Silver))
                If SliderShape = eShape.Rectangle Then g.FillRectangle(b, th) Else g.FillEllipse(b, th)
            End Using
            If FloatValue AndAlso _drag Then
                Dim sz = TextRenderer.MeasureText(CStr(_value), FloatValueFont)
                Dim r As New Rectangle(x - sz.Width \ 2, cy - sz.Height \ 2, sz.Width, sz.Height)
                g.FillRectangle(Brushes.White, r)
                TextRenderer.DrawText(g, CStr(_value), FloatValueFont, r, Pick(FloatValueFontColor, Color.Black))
            End If
            If UpDownShow Then
                Using b As New SolidBrush(Pick(ArrowColorUp, Color.DimGray))
                    Dim l = t.Left - SliderSize.Width \ 2 - 10, r = t.Right + SliderSize.Width \ 2
                    g.FillPolygon(b, {New Point(l + 8, cy - 5), New Point(l + 8, cy + 5), New Point(l + 2, cy)})
                    g.FillPolygon(b, {New Point(r + 2, cy - 5), New Point(r + 2, cy + 5), New Point(r + 8, cy)})
                End Using
            End If
            If ValueBox = eValueBox.Left Then
                Dim vb As New Rectangle(0, cy - ValueBoxSize.Height \ 2, ValueBoxSize.Width, ValueBoxSize.Height)
                Using b As New SolidBrush(Pick(ValueBoxBackColor, Color.White)), p As New Pen(Pick(ValueBoxBorder, Color.Black))
                    If ValueBoxShape = eShape.Rectangle Then g.FillRectangle(b, vb) : g.DrawRectangle(p, vb) Else g.FillEllipse(b, vb) : g.DrawEllipse(p, vb)
                End Using
                TextRenderer.DrawText(g, CStr(_value), ValueBoxFont, vb, Pick(ValueBoxFontColor, Color.Black))
            End If
        End Sub

        Private Sub SetFromX(px As Integer)
            Dim t = Track()
            Value = _min + CInt(Math.Round((px - t.Left) * (_max - _min) / t.Width))
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button <> MouseButtons.Left Then Return
            Dim t = Track(), h = SliderSize.Width \ 2
            If UpDownShow AndAlso e.X < t.Left - h Then
                Value -= ChangeSmall
            ElseIf UpDownShow AndAlso e.X > t.Right + h Then
                Value += ChangeSmall
            Else
                _drag = True : SetFromX(e.X) : Invalidate()
            End If
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _drag Then SetFromX(e.X)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _drag = False : Invalidate()
        End Sub
        Protected Overrides Function IsInputKey(k As Keys) As Boolean
            Return (k And Keys.KeyCode) >= Keys.Left AndAlso (k And Keys.KeyCode) <= Keys.Down OrElse MyBase.IsInputKey(k)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Left, Keys.Down : Value -= ChangeSmall
                Case Keys.Right, Keys.Up : Value += ChangeSmall
                Case Keys.PageDown : Value -= ChangeLarge
                Case Keys.PageUp : Value += ChangeLarge
                Case Keys.Home : Value = _min
                Case Keys.End : Value = _max
            End Select
        End Sub
    End Class
End Namespace
