' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter: "prints" a
' form by saving a picture of it, since there is no printer here.

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Namespace TELTANORSystem.TELTANORNetBase

    Public Module TELTANORFormPrinter

        ' Saves an image of the form as "<form name>_yyyyMMdd_HHmmss.png" in the user's temp folder
        ' (the two flags are accepted as given; callers pass True, True).
        Public Sub PrintForm(frm As Form, b1 As Boolean, b2 As Boolean)
            Try
                Dim name As String = If(String.IsNullOrEmpty(frm.Name), "form", frm.Name)
                Dim fileName As String = TELTANORSystem.GUI.GuiOutputFiles.OutputFilePath(Nothing, name & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".png")
                Using bmp As New Bitmap(Math.Max(1, frm.ClientSize.Width), Math.Max(1, frm.ClientSize.Height))
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(frm.BackColor)
                    End Using
                    DrawChildren(frm, bmp, Point.Empty)
                    bmp.Save(fileName, ImageFormat.Png)
                End Using
                MsgBox("Print screen saved to " & fileName, MsgBoxStyle.Information, "Print Screen")
            Catch ex As Exception
                MsgBox("Print screen failed: " & ex.Message, MsgBoxStyle.Exclamation, "Print Screen")
            End Try
        End Sub

        ' Draws each visible child (and its children) at its place in the form's client area;
        ' bottom-most controls first.
        Private Sub DrawChildren(parent As Control, bmp As Bitmap, origin As Point)
            For i As Integer = parent.Controls.Count - 1 To 0 Step -1
                Dim c As Control = parent.Controls(i)
                If Not c.Visible OrElse c.Width <= 0 OrElse c.Height <= 0 Then Continue For
                Dim at As New Point(origin.X + c.Left, origin.Y + c.Top)
                c.DrawToBitmap(bmp, New Rectangle(at, c.Size))
                Dim client As Point = c.PointToScreen(Point.Empty)
                Dim outer As Point = If(c.Parent IsNot Nothing, c.Parent.PointToScreen(c.Location), client)
                DrawChildren(c, bmp, New Point(at.X + client.X - outer.X, at.Y + client.Y - outer.Y))
            Next
        End Sub

    End Module

End Namespace
