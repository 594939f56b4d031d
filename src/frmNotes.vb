Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' Lists the notes kept for one reference (district, year, type, number) and adds new ones.
''' Requests on the GL socket, task GLD/GLPXCM/GENERAL, keyed like 06/01 (dist 2, year 2, type 4,
''' ref 20): 06/02 lists the notes (records: date CCYYMMDD 8, user 10, text 200), 06/03 adds one
''' (key + text 200).
''' </summary>
Public Class frmNotes

    Public Delegate Sub NoteAddedEventHandler(sender As Object, e As EventArgs)
    Public Event NoteAdded As NoteAddedEventHandler

    Private Const NOTE_RECORD_SIZE As Integer = 218
    Private _key As String
    Private _opt As String
    Private _ok As Boolean
    Private _error As String
    Private ReadOnly _lines As New List(Of String)

    Public Sub New(mode As DATA_FORM_MODE, refType As String, refNo As String, year As String, district As String)
        InitializeComponent()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
        ' The key is district, year, type and number, each trimmed and padded: district and year
        ' are zero-filled to 2, type is space-filled to 4, and number is zero-filled to 6 and then
        ' space-filled to 20. For example, district "5", year "24", type "PT" and number "123"
        ' give "0524PT  000123" followed by 14 spaces.
        _key = district.Trim.PadLeft(2, "0"c) & year.Trim.PadLeft(2, "0"c) & refType.Trim.PadRight(4) & refNo.Trim.PadLeft(6, "0"c).PadRight(20)
        Me.Text = "Notes - " & refType.Trim & " " & refNo.Trim
        ' Adding notes is turned off only in the two view modes; every other mode allows it.
        Dim canAdd As Boolean = Not (mode = DATA_FORM_MODE.VIEW_MODE OrElse mode = DATA_FORM_MODE.ViewRecordMode)
        txtNewNote.Enabled = canAdd
        btnAdd.Enabled = canAdd
    End Sub

    ''' <summary>
    ''' The notes are loaded on Shown rather than in the constructor, so the form is already visible
    ''' while the request is waiting.
    ''' </summary>
    Private Sub frmNotes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadNotes()
    End Sub

    Private Sub LoadNotes()
        If SendNotesCommand("02", _key) Then
            txtNotes.Lines = _lines.ToArray()
        Else
            txtNotes.Text = _error
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' Each note is shown as one line of txtNotes, so line breaks become spaces. Text longer
        ' than 200 characters is cut, and shorter text is padded to fill the fixed field.
        Dim text As String = txtNewNote.Text.Replace(vbCrLf, " ").Replace(vbLf, " ").Trim
        If text = "" Then
            MsgBox("Please type the note first.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If SendNotesCommand("03", _key & Strings.Left(text, 200).PadRight(200)) Then
            txtNewNote.Clear()
            ' Listeners are notified before the list is reloaded, so they are still told of the
            ' add if the reload then fails.
            RaiseEvent NoteAdded(Me, EventArgs.Empty)
            LoadNotes()
        Else
            MsgBox(_error, MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The request waits until the shared IsProcessing flag is clear, then sets it itself.
    ''' ProcessNotes or HandleTimeout clears it again, which ends the second wait loop. The handlers
    ''' are attached only for the length of this call.
    ''' </summary>
    Private Function SendNotesCommand(opt As String, data As String) As Boolean
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        EntryPoint.IsProcessing = True
        _opt = opt
        _ok = False
        _error = "The notes could not be read."
        _lines.Clear()
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint.GLSCB.ResetRecords()
        AddHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessNotes
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Dim task As New ServerTaskInfo("GLD", "GLPXCM", "GENERAL")
        EntryPoint.GLSocketProxy.SendCommand(task, New ServerCommandInfo(task, "06", opt, "00", "N", data))
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        RemoveHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessNotes
        RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Return _ok
    End Function

    Private Sub ProcessNotes(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Replies for any other command or option are ignored, so records from another request
        ' never reach _lines.
        If MH.strCmd <> "06" OrElse MH.strOption <> _opt Then Exit Sub
        Select Case MH.strStatus
            Case "01"
            ' A "02" reply only appends records and leaves the wait running. Only "03" or an error
            ' status ends it.
            Case "02"
                For i As Integer = 0 To CInt(MH.strNum_Recs) - 1
                    Dim rec As String = Mid(strInfo, i * NOTE_RECORD_SIZE + 1, NOTE_RECORD_SIZE)
                    ' Each record is read as date (1-8), user (9-18) and text (19-218), and the
                    ' CCYYMMDD date is rearranged into MM/DD/CCYY.
                    _lines.Add(Mid(rec, 5, 2) & "/" & Mid(rec, 7, 2) & "/" & Mid(rec, 1, 4) & "  " & Mid(rec, 9, 10).Trim & ": " & Mid(rec, 19).Trim)
                Next
            Case "03"
                _ok = True
                EntryPoint.IsProcessing = False
            Case Else
                _error = strInfo
                EntryPoint.IsProcessing = False
        End Select
    End Sub

    ''' <summary>
    ''' A timeout ends the wait with _ok still False, so the caller shows this message.
    ''' </summary>
    Private Sub HandleTimeout(sender As Object)
        _error = "Server timed out"
        EntryPoint.IsProcessing = False
    End Sub

End Class
