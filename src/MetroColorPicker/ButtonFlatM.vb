Imports System.Drawing.Drawing2D

Namespace MetroColorPicker

    ''' <summary>A flat button: its area filled with BaseColor, square or rounded, and its Text centred in TextColor.</summary>
    Public Class ButtonFlatM
        Inherits Control

        Private _baseColor As Color = Color.FromArgb(27, 161, 226)
        Private _textColor As Color = Color.White
        Private _rounded As Boolean = True

        Public Sub New()
            ' ResizeRedraw repaints the whole control on every resize, so the fill and the centred
            ' text follow the new size. SupportsTransparentBackColor lets BackColor be
            ' transparent, which is what shows in the corners outside the rounded path.
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property BaseColor As Color
            Get
                Return _baseColor
            End Get
            Set(value As Color)
                _baseColor = value
                ' Each setter invalidates, so the change shows on the next paint without the
                ' caller refreshing.
                Invalidate()
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return _textColor
            End Get
            Set(value As Color)
                _textColor = value
                Invalidate()
            End Set
        End Property

        Public Property Rounded As Boolean
            Get
                Return _rounded
            End Get
            Set(value As Boolean)
                _rounded = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The rectangle is one pixel smaller than the control, so the path's right and bottom
            ' edges land on the last pixel inside the control rather than just past it.
            Dim area As New Rectangle(0, 0, Width - 1, Height - 1)
            Using brush As New SolidBrush(_baseColor), path As New GraphicsPath()
                If _rounded Then
                    ' The corner is the diameter of each arc, at most 10 and never taller than the
                    ' area. For example, Height 30 gives an area 29 high and a corner of 10, while
                    ' Height 8 gives 7.
                    Dim corner = Math.Min(area.Height, 10)
                    ' The arcs run clockwise from the top-left corner, at start angles 180, 270, 0
                    ' and 90, each sweeping 90 degrees. GraphicsPath joins each arc to the next
                    ' with a straight line, which forms the four edges.
                    path.AddArc(area.X, area.Y, corner, corner, 180, 90)
                    path.AddArc(area.Right - corner, area.Y, corner, corner, 270, 90)
                    path.AddArc(area.Right - corner, area.Bottom - corner, corner, corner, 0, 90)
                    path.AddArc(area.X, area.Bottom - corner, corner, corner, 90, 90)
                    path.CloseFigure()
                    ' Anti-aliasing is switched on only for the curved outline, and before
                    ' FillPath so it takes effect; the square branch keeps the default mode.
                    e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                Else
                    path.AddRectangle(area)
                End If
                e.Graphics.FillPath(brush, path)
            End Using
            ' The text is drawn after the fill so it sits on top, centred in the full client area
            ' rather than the one-pixel-smaller fill area.
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, _textColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class
End Namespace
