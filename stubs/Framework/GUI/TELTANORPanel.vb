' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORPanel and CornerCurveMode:
' a Panel that draws a border with rounded corners.

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    ' Which corners of the panel border are rounded.
    Public Enum CornerCurveMode
        T2LHalfCircle = 0
        TopLeftAndBottomRight = 1
    End Enum

    Public Class TELTANORPanel
        Inherits Panel

        Private _borderColor As Color = Color.Black
        Private _curvature As Integer = 10
        Private _curveMode As CornerCurveMode = CornerCurveMode.T2LHalfCircle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                Invalidate()
            End Set
        End Property

        Public Property Curvature As Integer
            Get
                Return _curvature
            End Get
            Set(value As Integer)
                _curvature = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property CurveMode As CornerCurveMode
            Get
                Return _curveMode
            End Get
            Set(value As CornerCurveMode)
                _curveMode = value
                Invalidate()
            End Set
        End Property

        ' T2LHalfCircle rounds all four corners; TopLeftAndBottomRight rounds only those two.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim w As Integer = Width - 1, h As Integer = Height - 1
            Dim d As Integer = Math.Min(_curvature * 2, Math.Min(w, h))
            Using path As New GraphicsPath(), pen As New Pen(_borderColor)
                Dim all As Boolean = (_curveMode = CornerCurveMode.T2LHalfCircle)
                If d > 0 Then path.AddArc(0, 0, d, d, 180, 90) Else path.AddLine(0, 0, 0, 0)
                If d > 0 AndAlso all Then path.AddArc(w - d, 0, d, d, 270, 90) Else path.AddLine(w, 0, w, 0)
                If d > 0 Then path.AddArc(w - d, h - d, d, d, 0, 90) Else path.AddLine(w, h, w, h)
                If d > 0 AndAlso all Then path.AddArc(0, h - d, d, d, 90, 90) Else path.AddLine(0, h, 0, h)
                path.CloseFigure()
                e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                e.Graphics.DrawPath(pen, path)
            End Using
        End Sub

    End Class

End Namespace
