' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager: puts
' a status strip (status text, data-access mode, progress bar) on a form.

Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORStatusStripManager

        Private ReadOnly _form As Form
        Private _strip As StatusStrip
        Private _statusLabel As ToolStripStatusLabel
        Private _modeLabel As ToolStripStatusLabel
        Private _progress As ToolStripProgressBar

        Public Sub New(form As Form)
            _form = form
        End Sub

        Public ReadOnly Property ProgressbarPanel As ToolStripProgressBar
            Get
                Return _progress
            End Get
        End Property

        Public ReadOnly Property DataAccessModePanel As ToolStripStatusLabel
            Get
                Return _modeLabel
            End Get
        End Property

        ' Adds the strip to the form the first time; later calls only update it. The strip's first
        ' item is the status text ("Ready"). The nine flags are accepted as given and not used here.
        Public Sub SetUpStatusStrips(b1 As Boolean, b2 As Boolean, b3 As Boolean, b4 As Boolean, b5 As Boolean,
                                     b6 As Boolean, b7 As Boolean, b8 As Boolean, b9 As Boolean,
                                     Optional statusStripMode As TELTANOREnumerations.TELTANORStatusStripMode = TELTANOREnumerations.TELTANORStatusStripMode.Normal,
                                     Optional Mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.ModeNotSet)
            If _strip Is Nothing Then
                _strip = New StatusStrip()
                _strip.Name = "TELTANORStatusStrip"
                _strip.MinimumSize = New Drawing.Size(0, 22) ' keeps its height while the status text is empty
                _statusLabel = New ToolStripStatusLabel("Ready")
                _statusLabel.Name = "StatusPanel"
                _statusLabel.Spring = True
                _statusLabel.TextAlign = Drawing.ContentAlignment.MiddleLeft
                _modeLabel = New ToolStripStatusLabel()
                _modeLabel.Name = "DataAccessModePanel"
                _modeLabel.BorderSides = ToolStripStatusLabelBorderSides.Left
                _progress = New ToolStripProgressBar()
                _progress.Name = "ProgressbarPanel"
                _progress.Minimum = 0
                _progress.Maximum = 100
                _strip.Items.AddRange(New ToolStripItem() {_statusLabel, _modeLabel, _progress})
                _form.Controls.Add(_strip)
            End If
            _progress.Visible = (statusStripMode = TELTANOREnumerations.TELTANORStatusStripMode.PROGRESSBAR)
            _modeLabel.Text = ModeText(Mode)
            _modeLabel.Visible = _modeLabel.Text <> ""
        End Sub

        Private Shared Function ModeText(mode As TELTANOREnumerations.DATA_FORM_MODE) As String
            Select Case mode
                Case TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE
                    Return "Add"
                Case TELTANOREnumerations.DATA_FORM_MODE.CHANGE_MODE, TELTANOREnumerations.DATA_FORM_MODE.EditMode,
                     TELTANOREnumerations.DATA_FORM_MODE.UpdateRecordMode
                    Return "Change"
                Case TELTANOREnumerations.DATA_FORM_MODE.VIEW_MODE, TELTANOREnumerations.DATA_FORM_MODE.View_Only
                    Return "View"
                Case TELTANOREnumerations.DATA_FORM_MODE.DATA_FORM_SEARCH_MODE
                    Return "Search"
                Case TELTANOREnumerations.DATA_FORM_MODE.BROWSE_MODE
                    Return "Browse"
                Case Else
                    Return ""
            End Select
        End Function

        ' Sets the progress bar (0-100).
        Public Sub setProgress(value As Integer)
            If _progress Is Nothing Then Return
            _progress.Value = Math.Max(_progress.Minimum, Math.Min(_progress.Maximum, value))
        End Sub

    End Class

End Namespace
