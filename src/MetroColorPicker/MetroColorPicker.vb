Namespace MetroColorPicker

    ''' <summary>A flat colour swatch that drops down a palette of Metro colours when clicked.</summary>
    Public Class MetroColorPicker
        Inherits Control

        ' The palette's colours, in the order whose index ColorChanged hands on.
        Private Shared ReadOnly PaletteColors As Color() = {
            Color.FromArgb(246, 64, 44), Color.FromArgb(240, 150, 9), Color.FromArgb(140, 191, 38),
            Color.FromArgb(51, 153, 51), Color.FromArgb(0, 171, 169), Color.FromArgb(27, 161, 226),
            Color.FromArgb(162, 0, 255), Color.FromArgb(216, 0, 115), Color.FromArgb(160, 80, 0),
            Color.FromArgb(100, 118, 135)}
        ''' <summary>
        ''' These values lay out the palette grid: 5 swatches per row, on a 22-pixel step.
        ''' </summary>
        Private Const Columns As Integer = 5, SwatchSize As Integer = 22

        ''' <summary>
        ''' A new picker shows the first palette colour until ColorInitial is set.
        ''' </summary>
        Private _colorInitial As Color = PaletteColors(0)

        ''' <summary>Raised when a swatch of the palette is picked, with its index in the palette.</summary>
        Public Event ColorChanged(EventNumber As Integer)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
        End Sub

        ''' <summary>The colour shown; setting it from code raises no ColorChanged.</summary>
        Public Property ColorInitial As Color
            Get
                Return _colorInitial
            End Get
            Set(value As Color)
                _colorInitial = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The whole client area is filled with the current colour, and nothing else is drawn.
            Using brush As New SolidBrush(_colorInitial)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ' The palette is a borderless form kept off the taskbar. A Manual start position keeps
            ' Location as given: the screen point of the picker's bottom-left corner, so the
            ' palette drops just below it. The rows come from rounding up: (10+5-1)\5 = 2, so
            ' ClientSize is 5*22+2 = 112 by 2*22+2 = 46.
            Dim palette As New Form With {
                .FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False,
                .StartPosition = FormStartPosition.Manual, .Location = PointToScreen(New Point(0, Height)),
                .ClientSize = New Size(Columns * SwatchSize + 2, ((PaletteColors.Length + Columns - 1) \ Columns) * SwatchSize + 2)}
            For index = 0 To PaletteColors.Length - 1
                ' A fresh copy per pass fixes each handler to its own index. VB's For variable is
                ' one shared variable, so the handlers would otherwise see its value after the
                ' loop ends.
                Dim picked = index
                ' Each swatch is 20 pixels square on a 22-pixel grid, offset by 2, which leaves
                ' 2-pixel gaps. Index 7 gives column 2 and row 1, at (46, 24). The last column
                ' ends at 2+88+20 = 110, which leaves a 2-pixel margin in the 112-wide form.
                Dim swatch As New Panel With {
                    .BackColor = PaletteColors(index), .Cursor = Cursors.Hand,
                    .Bounds = New Rectangle(2 + (index Mod Columns) * SwatchSize, 2 + (index \ Columns) * SwatchSize, SwatchSize - 2, SwatchSize - 2)}
                AddHandler swatch.Click, Sub()
                                             ' The colour is stored and the palette closed before
                                             ' the event is raised, so handlers already read the
                                             ' new ColorInitial. This is the only place
                                             ' ColorChanged is raised.
                                             ColorInitial = PaletteColors(picked)
                                             palette.Close()
                                             RaiseEvent ColorChanged(picked)
                                         End Sub
                palette.Controls.Add(swatch)
            Next
            ' Every click builds a new modeless palette owned by the picker's form. The tests find
            ' it through that ownership.
            palette.Show(FindForm())
        End Sub
    End Class
End Namespace
