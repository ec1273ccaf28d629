' Stand-in for the client's SAS.SharedUI.Controls assembly, which can't be had here: a colour swatch
' with only the members that this project calls. Clicking it opens a colour dialog; the colour picked
' there, like one set by SetCurColor, becomes the current colour and raises ColorSelected.
Namespace SAS.SharedUI.Controls

    Public Class SASColorSelectorColorSelectedEventArgs
        Inherits EventArgs

        Public ReadOnly RGBColorValue As Color

        Public Sub New(ByVal color As Color)
            RGBColorValue = color
        End Sub
    End Class

    Public Class SASColorSelector
        Inherits Control

        Public Event ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs)

        Public Property ThemesEnabled As Boolean

        Private _curColor As Color = AutomaticColor

        ''' <summary>No colour chosen: Color.Empty, whose ToArgb is 0.</summary>
        Public ReadOnly Property AutomaticColor As Color
            Get
                Return Color.Empty
            End Get
        End Property

        Public Sub SetCurColor(ByVal color As Color)
            _curColor = color
            Invalidate()
            RaiseEvent ColorSelected(Me, New SASColorSelectorColorSelectedEventArgs(color))
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Using dialog As New ColorDialog With {.Color = _curColor}
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    SetCurColor(dialog.Color)
                End If
            End Using
        End Sub

        ''' <summary>Shows the current colour, or a crossed box when none (alpha 0) is set.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim box As New Rectangle(2, 2, Width - 5, Height - 5)
            If _curColor.A > 0 Then
                Using brush As New SolidBrush(_curColor)
                    e.Graphics.FillRectangle(brush, box)
                End Using
            Else
                e.Graphics.DrawLine(Pens.Gray, box.Left, box.Bottom, box.Right, box.Top)
            End If
            e.Graphics.DrawRectangle(Pens.Black, box)
        End Sub

    End Class

End Namespace
