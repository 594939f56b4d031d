' Stand-in (not the real product) for TELTANORSystem.GUI.GlobalDialogs.TELTANORAbout: a small About
' box with the program's title and version.

Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

Namespace TELTANORSystem.GUI.GlobalDialogs

    Public Class TELTANORAbout
        Inherits Form

        Public Sub New()
            Dim asm As Assembly = If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly())
            Dim title As String = asm.GetName().Name
            Dim attr As AssemblyTitleAttribute = DirectCast(Attribute.GetCustomAttribute(asm, GetType(AssemblyTitleAttribute)), AssemblyTitleAttribute)
            If attr IsNot Nothing AndAlso attr.Title <> "" Then title = attr.Title

            Text = "About " & title
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(320, 130)

            Dim lbl As New Label()
            lbl.Text = title & Environment.NewLine & "Version " & asm.GetName().Version.ToString()
            lbl.Location = New Point(15, 15)
            lbl.Size = New Size(290, 60)
            Controls.Add(lbl)

            Dim ok As New Button()
            ok.Text = "OK"
            ok.DialogResult = DialogResult.OK
            ok.Location = New Point(230, 90)
            Controls.Add(ok)
            AcceptButton = ok
            CancelButton = ok
        End Sub

        Public Shared Sub LaunchAbout()
            Using dlg As New TELTANORAbout()
                dlg.ShowDialog()
            End Using
        End Sub

    End Class

End Namespace
