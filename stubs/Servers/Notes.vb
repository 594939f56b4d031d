' Stand-in (not the real product): the notes commands of the stand-in accounting (GL) server that
' frmNotes sends on task GLD/GLPXCM/GENERAL, answered from the store's NOTE table. Both are keyed
' like 06/01: district(2) year(2) type(4) reference(20).
'   06/02 lists the notes: "02" messages of 218-character records (date CCYYMMDD 8, user 10,
'         text 200) in note order, then "03".
'   06/03 adds a note (key + text 200): one "03", or "04" with the error text.
Namespace StandIn

    Friend Module Notes

        Private Const NoteRecordSize As Integer = 218

        ''' <summary>06/02: the notes kept for the key.</summary>
        Sub ListNotes(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 28)
            RecordsThenDone(req, out, NotesOf(Mid(p, 1, 2), Mid(p, 3, 2), Mid(p, 5, 4), Mid(p, 9, 20)).
                Select(Function(n) Txt(Col(n, "NoteDate"), 8) & Txt(Col(n, "UserName"), 10) & Txt(Col(n, "Text"), 200)).ToList(), NoteRecordSize)
        End Sub

        ''' <summary>06/03: adds the note for the user when the text is there, the user may add notes
        ''' of that type (GLNOTE + type, position 1 "2" or "3") and the transfer exists.</summary>
        Sub AddNote(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 228)
            Dim district As String = Dist2(Mid(p, 1, 2)), year As String = Yy(Mid(p, 3, 2))
            Dim type As String = Mid(p, 5, 4).Trim(), ref As String = Mid(p, 9, 20).Trim(), text As String = Mid(p, 29, 200).Trim()
            Dim err As String = ""
            If text = "" Then
                err = "Error: The note text is required."
            ElseIf Not {"2", "3"}.Contains(Left(UserSecurity(req.UserName, "GLNOTE" & type), 1)) Then
                err = "Error: You are not authorized to add " & type & " notes."
            ElseIf FindHeader(district, year, type, ref) Is Nothing Then
                err = "Error: Transfer " & type & " " & ref & " not found."
            End If
            If err <> "" Then
                Reply(req, out, "04", err)
                Return
            End If
            Dim seq As Integer = NotesOf(district, year, type, ref).Select(Function(n) CInt(Val(Col(n, "Seq")))).DefaultIfEmpty(0).Max() + 1
            AddRow("NOTE", "District", district, "Year", year, "Type", type, "RefNo", ref, "Seq", seq.ToString(),
                   "Text", text, "UserName", req.UserName, "NoteDate", Date.Today.ToString("yyyyMMdd"))
            Save()
            Reply(req, out, "03", "")
        End Sub

        ''' <summary>The notes of (district, year, type, reference) in note order.</summary>
        Private Function NotesOf(district As String, year As String, type As String, ref As String) As List(Of DataRow)
            Return TableRows("NOTE").Where(Function(n) Col(n, "District") = Dist2(district) AndAlso Col(n, "Year") = Yy(year) AndAlso
                SameText(Col(n, "Type"), type) AndAlso SameText(Col(n, "RefNo"), ref)).OrderBy(Function(n) Val(Col(n, "Seq"))).ToList()
        End Function

    End Module

End Namespace
