' Stand-in (not the real product) for the small windows of TELTANORSystem.TELTANORNetBase.TELTANORGlobal:
' the "please wait" form behind frmWait, the start-up progress window and the status list.

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>The form behind TELTANORGlobal.frmWait: a small window showing WaitMessage.</summary>
    Public Class WaitForm
        Inherits Form

        Private ReadOnly _label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Text = TELTANORGlobal.ApplicationFriendlyName
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(320, 80)
            ShowInTaskbar = False
            TopMost = True
            ControlBox = False
            Controls.Add(_label)
        End Sub

        Public Property WaitMessage As String
            Get
                Return _label.Text
            End Get
            Set(value As String)
                _label.Text = value
                If Visible Then Refresh()
            End Set
        End Property
    End Class

    Friend Class ProgressForm
        Inherits Form

        Private ReadOnly _message As New Label With {.Dock = DockStyle.Top, .Height = 36, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly _bar As New ProgressBar With {.Dock = DockStyle.Bottom, .Height = 20, .Minimum = 0, .Maximum = 100}

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(360, 64)
            ShowInTaskbar = False
            ControlBox = False
            Padding = New Padding(6)
            Controls.Add(_message)
            Controls.Add(_bar)
        End Sub

        Public Sub ShowStep(title As String, message As String, percent As Integer)
            Text = title
            _message.Text = message
            _bar.Value = Math.Max(0, Math.Min(100, percent))
            If Not Visible Then Show()
            Refresh()
        End Sub
    End Class

    Friend Class StatusForm
        Inherits Form

        Public Sub New(caption As String, lines As String())
            Text = caption
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(640, 360)
            ShowInTaskbar = False
            Dim list As New ListBox With {.Dock = DockStyle.Fill, .HorizontalScrollbar = True, .IntegralHeight = False}
            list.Items.AddRange(lines)
            If lines.Length = 0 Then list.Items.Add("(no client-server activity recorded)")
            Dim close As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            Controls.Add(list)
            Controls.Add(close)
            AcceptButton = close
            CancelButton = close
        End Sub
    End Class

End Namespace
