' Stand-in (not the real product) for TELTANORSystem.GUI.Controls.TELTANORCommandButton: a Button
' with enabled/disabled images and a highlight frame while the mouse is over it.

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORCommandButton
        Inherits Button

        Private _enabledImage As Image
        Private _disabledImage As Image
        Private _enabledImageFileName As String
        Private _disabledImageFileName As String
        Private _mouseOver As Boolean

        Public Property HighlightColor As Color = Color.Blue
        Public Property HighlightOnMouseHover As Boolean = True
        Public Property HighlightPattern As DashStyle = DashStyle.DashDotDot
        Public Property HighlightRectOffset As Integer = 5
        Public Property HighlightWidth As Single = 1.0!

        Public Property EnabledImage As Image
            Get
                Return _enabledImage
            End Get
            Set(value As Image)
                _enabledImage = value
                ShowStateImage()
            End Set
        End Property

        Public Property DisabledImage As Image
            Get
                Return _disabledImage
            End Get
            Set(value As Image)
                _disabledImage = value
                ShowStateImage()
            End Set
        End Property

        Public Property EnabledImageFileName As String
            Get
                Return _enabledImageFileName
            End Get
            Set(value As String)
                _enabledImageFileName = value
                Dim img As Image = LoadImage(value)
                If img IsNot Nothing Then EnabledImage = img
            End Set
        End Property

        Public Property DisabledImageFileName As String
            Get
                Return _disabledImageFileName
            End Get
            Set(value As String)
                _disabledImageFileName = value
                Dim img As Image = LoadImage(value)
                If img IsNot Nothing Then DisabledImage = img
            End Set
        End Property

        Private Shared Function LoadImage(fileName As String) As Image
            If String.IsNullOrEmpty(fileName) OrElse Not File.Exists(fileName) Then Return Nothing
            Return Image.FromFile(fileName)
        End Function

        Private Sub ShowStateImage()
            Dim img As Image = If(Enabled, _enabledImage, _disabledImage)
            If img IsNot Nothing Then Image = img
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            ShowStateImage()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _mouseOver = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _mouseOver = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not (HighlightOnMouseHover AndAlso _mouseOver AndAlso Enabled) Then Return
            If HighlightPattern = DashStyle.Custom Then Return
            Using pen As New Pen(HighlightColor, HighlightWidth)
                pen.DashStyle = HighlightPattern
                Dim o As Integer = HighlightRectOffset
                e.Graphics.DrawRectangle(pen, o, o, Math.Max(1, Width - 2 * o - 1), Math.Max(1, Height - 2 * o - 1))
            End Using
        End Sub

    End Class

End Namespace
