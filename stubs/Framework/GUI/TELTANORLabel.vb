' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORLabel: a Label that can
' draw a dashed border and, like Windows, shows text taller than its box.

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORLabel
        Inherits Label

        Private _borderColor As Color = Color.Blue
        Private _borderDashStyle As DashStyle = DashStyle.Dash
        Private _borderWidth As Single = 1.0!
        Private _willDrawBorder As Boolean

        Public Property OnFocusForeColor As Color = Color.Blue

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderDashStyle As DashStyle
            Get
                Return _borderDashStyle
            End Get
            Set(value As DashStyle)
                _borderDashStyle = value
                Invalidate()
            End Set
        End Property

        Public Property BorderWidth As Single
            Get
                Return _borderWidth
            End Get
            Set(value As Single)
                _borderWidth = value
                Invalidate()
            End Set
        End Property

        Public Property WillDrawBorder As Boolean
            Get
                Return _willDrawBorder
            End Get
            Set(value As Boolean)
                _willDrawBorder = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Mono leaves out text taller than the box; Windows draws it centred and clipped to the box.
            Dim textHeight As Integer = TextRenderer.MeasureText(Text, Font).Height
            If Text <> "" AndAlso textHeight > ClientSize.Height Then
                Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter
                If (TextAlign And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then
                    flags = flags Or TextFormatFlags.Right
                ElseIf (TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then
                    flags = flags Or TextFormatFlags.HorizontalCenter
                End If
                TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(0, (ClientSize.Height - textHeight) \ 2, ClientSize.Width, textHeight), ForeColor, flags)
            End If
            If Not _willDrawBorder OrElse _borderDashStyle = DashStyle.Custom Then Return
            Using pen As New Pen(_borderColor, _borderWidth)
                pen.DashStyle = _borderDashStyle
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

    End Class

End Namespace
