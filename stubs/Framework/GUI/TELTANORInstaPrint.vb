' Stand-in (not the real product) for TELTANORSystem.TELTANORInstaPrint: collects report lines, shows
' them in a read-only window and saves them to a text file.

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms

Namespace TELTANORSystem

    Public Class TELTANORInstaPrint
        Inherits UserControl

        Private ReadOnly _lines As New List(Of String)
        Private _font As Font
        Private _pageSettings As PageSettings

        Public Property Caption As String
        Public Property FileSaveLocation As String
        Public Property FormHeight As Integer
        Public Property FormLeft As Integer
        Public Property FormTop As Integer
        Public Property FormWidth As Integer

        Public WriteOnly Property SetDefaultFontSize As Font
            Set(value As Font)
                _font = value
            End Set
        End Property

        Public WriteOnly Property SetFormWidth As Integer
            Set(value As Integer)
                FormWidth = value
            End Set
        End Property

        ' Kept for printing; there is no printer here, so the lines are saved to a file instead.
        Public WriteOnly Property SetDefaultPageSettings As PageSettings
            Set(value As PageSettings)
                _pageSettings = value
            End Set
        End Property

        Public Sub ClearText()
            _lines.Clear()
        End Sub

        ' Adds one line (the second argument is not used here; callers pass 0).
        Public Sub AddLine(text As String, i As Integer)
            _lines.Add(If(text, ""))
        End Sub

        ' Saves the lines to "instaprint_yyyyMMdd_HHmmss.txt" under FileSaveLocation, then shows them
        ' in a modal window that Close or Escape shuts (the argument is not used here; callers pass False).
        Public Sub ShowInstaPrint(b As Boolean)
            Dim title As String = If(String.IsNullOrWhiteSpace(Caption), "Print Preview", Caption)
            Try
                Dim fileName As String = TELTANORSystem.GUI.GuiOutputFiles.OutputFilePath(FileSaveLocation, "instaprint_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".txt")
                File.WriteAllLines(fileName, _lines)
                title &= " - " & fileName
            Catch ex As Exception
                title &= " - not saved: " & ex.Message
            End Try

            Using frm As New Form()
                frm.Text = title
                frm.ShowInTaskbar = False
                frm.MinimizeBox = False
                frm.Size = New Size(If(FormWidth > 0, FormWidth, 800), If(FormHeight > 0, FormHeight, 600))
                If FormLeft > 0 OrElse FormTop > 0 Then
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Location = New Point(FormLeft, FormTop)
                Else
                    frm.StartPosition = FormStartPosition.CenterScreen
                End If
                Dim txt As New TextBox()
                txt.Multiline = True
                txt.ReadOnly = True
                txt.WordWrap = False
                txt.ScrollBars = ScrollBars.Both
                txt.Dock = DockStyle.Fill
                txt.Font = If(_font, New Font("Courier New", 10))
                txt.Text = String.Join(Environment.NewLine, _lines)
                Dim btnClose As New Button() With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
                frm.CancelButton = btnClose
                frm.Controls.Add(txt)
                frm.Controls.Add(btnClose)
                AddHandler frm.Shown, Sub() txt.Select(0, 0)
                frm.ShowDialog()
            End Using
        End Sub

    End Class

End Namespace
