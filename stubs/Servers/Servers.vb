' Stand-in (not the real product): the accounting (GL), personnel (HR) and job/report (RF) servers.
' Handle answers one socket command from the stand-in store.
Namespace StandIn

    Public Module Servers

        ' Stream steps the real server never answers.
        Private ReadOnly NoReplySteps As String() = {"42/02/01", "42/02/02", "29/01/01", "29/01/02", "59/02/01", "59/02/02"}

        ''' <summary>One add-from-warrant work area per user (the connection), opened by 03/01 "W".</summary>
        Friend Class WarrantWork
            Public District, Year, WarrantNo, TransCode, ProcessBen, GenBenCredits, ForceRemap As String
        End Class

        Friend ReadOnly WorkAreas As New Dictionary(Of String, WarrantWork)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Answers one socket command from the store; the proxy raises each reply in order.</summary>
        Public Function Handle(req As ServerRequest) As List(Of ServerReply)
            Dim out As New List(Of ServerReply)
            Dim command As String = req.Cmd & "/" & req.Opt
            Try
                Select Case UCase(If(req.Socket, ""))
                    Case "GL"
                        If Updates.Commands.Contains(command) Then Updates.Handle(req, out) : Return out
                        If NoReplySteps.Contains(command & "/" & req.SubOpt) Then Return out
                        Select Case command
                            Case "36/01" : AppDates(req, out)
                            Case "02/01" : MenuNodes(req, out)
                            Case "09/04" : ProgramOption(req, out)
                            Case "27/06" : HeaderSearch(req, out)
                            Case "06/01" : NotesExist(req, out)
                            Case "06/02" : ListNotes(req, out)
                            Case "06/03" : AddNote(req, out)
                            Case "04/02" : DeleteTransfer(req, out)
                            Case "27/01" : ReadHeader(req, out)
                            Case "28/01" : ReadLines(req, out, "GL_DETAIL")
                            Case "59/01" : ReadLines(req, out, "GL_CONTROL")
                            Case "03/01" : ValidateAdd(req, out)
                            Case "03/02" : WarrantAddRecords(req, out)
                            Case "03/03" : AddTransfer.WarrantTransfer(req, out)
                            Case "10/02" : AddTransfer.EmployeeWarrants(req, out)
                            Case "58/01" : ApprovalMaintenance(req, out)
                            Case "04/03" : MergeTransfers(req, out)
                            Case Else : Unsupported(req, out)
                        End Select
                    Case "EMPSOCKET" : Personnel.Handle(req, out)
                    Case "RFSOCKET"
                        If command = "03/01" Then SubmitJob(req, out) Else Unsupported(req, out)
                    Case Else
                        Unsupported(req, out)
                End Select
            Catch ex As Exception
                out.Clear()
                Reply(req, out, "04", "Stand-in server error: " & ex.Message)
            End Try
            Return out
        End Function

#Region "Replies"

        Friend Sub Reply(req As ServerRequest, out As List(Of ServerReply), status As String, info As String, Optional recSize As Integer = 0, Optional numRecs As Integer = 0)
            out.Add(New ServerReply(req.Cmd, req.Opt, status, info, recSize, numRecs))
        End Sub

        ''' <summary>"02" messages of whole records (50 a message unless perMessage says otherwise), then the final "03" with the record size.</summary>
        Friend Sub RecordsThenDone(req As ServerRequest, out As List(Of ServerReply), recs As List(Of String), size As Integer, Optional perMessage As Integer = 50)
            For i As Integer = 0 To recs.Count - 1 Step perMessage
                Dim part As List(Of String) = recs.Skip(i).Take(perMessage).ToList()
                Reply(req, out, "02", String.Concat(part), size, part.Count)
            Next
            Reply(req, out, "03", "", size, recs.Count)
        End Sub

        Private Sub Unsupported(req As ServerRequest, out As List(Of ServerReply))
            Reply(req, out, "04", "Command " & req.Cmd & "/" & req.Opt & " is not supported by the stand-in server.")
        End Sub

        ''' <summary>Pads the payload so fixed positions can be read with Mid.</summary>
        Friend Function Payload(req As ServerRequest, len As Integer) As String
            Return If(req.Data, "").PadRight(len)
        End Function

#End Region

#Region "Start"

        ''' <summary>36/01: fiscal-year number, application date, year begin and end (one "00" message).</summary>
        Private Sub AppDates(req As ServerRequest, out As List(Of ServerReply))
            Dim fy As DataRow = TableRows("FISCAL_YEAR").FirstOrDefault(Function(r) Col(r, "Fy") = Yy(req.Data))
            If fy Is Nothing Then
                Reply(req, out, "04", "Error: Fiscal year " & Trim(req.Data) & " not found.")
                Return
            End If
            Dim info As String = Num(Col(fy, "Fy"), 2) & ApplicationDate(fy) & Dt8(Col(fy, "FyBegin")) & Dt8(Col(fy, "FyEnd"))
            Reply(req, out, "00", info, info.Length, 1)
        End Sub

        ''' <summary>The year's stored application date, else today kept inside the year.</summary>
        Friend Function ApplicationDate(fy As DataRow) As String
            If Not IsZeroDate(Col(fy, "AppDate")) Then Return Col(fy, "AppDate")
            Dim today As String = Date.Today.ToString("yyyyMMdd")
            If String.CompareOrdinal(today, Col(fy, "FyBegin")) < 0 Then Return Col(fy, "FyBegin")
            If String.CompareOrdinal(today, Col(fy, "FyEnd")) > 0 Then Return Col(fy, "FyEnd")
            Return today
        End Function

        ''' <summary>02/01: the module's menu nodes, 100 characters each; read-only users get AccessFlag "R".</summary>
        Private Sub MenuNodes(req As ServerRequest, out As List(Of ServerReply))
            Dim flag As String = ModuleAccessFlag(req.UserName, "QFINANCE", req.ModuleName)
            Dim recs As New List(Of String)
            For Each n As DataRow In TableRows("MENU_NODE").Where(Function(r) SameText(Col(r, "Module"), req.ModuleName)).OrderBy(Function(r) Val(Col(r, "Seq")))
                Dim access As String = Col(n, "AccessFlag")
                If access.Trim() = "" AndAlso (flag = "" OrElse flag = "R") Then access = "R"
                recs.Add(Txt(Col(n, "RecordType"), 1) & Txt(Col(n, "MasterFileId"), 4) & Txt(Col(n, "Description"), 50) &
                         Txt(Col(n, "Version"), 2) & Txt(Col(n, "Category1"), 4) & Txt(Col(n, "Category2"), 4) & Txt(Col(n, "Category3"), 4) &
                         Txt(Col(n, "CategoryRfu"), 8) & Txt(Col(n, "ModuleTaskFlag"), 1) & Txt(Col(n, "ModuleTaskName"), 10) &
                         Txt(access, 1) & Txt(Col(n, "TransferCode"), 4) & Txt("", 7))
            Next
            RecordsThenDone(req, out, recs, 100)
        End Sub

        ''' <summary>09/04: PROGRAM_OPTION (68) for district(2) + program(6, right-aligned).</summary>
        Private Sub ProgramOption(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 8)
            Dim row As DataRow = ProgramOptionRow(Mid(p, 1, 2), Mid(p, 3).Trim())
            If row Is Nothing Then
                Reply(req, out, "04", "Error: Program option " & Mid(p, 3).Trim() & " not found.")
                Return
            End If
            Dim rec As String = Num(Col(row, "District"), 2) & RTxt(Col(row, "Program"), 6) & Txt(Col(row, "Data"), 60)
            RecordsThenDone(req, out, New List(Of String) From {rec}, rec.Length)
        End Sub

#End Region

#Region "Fund pages"

        ''' <summary>27/06: the transfer search; each record is a D_GL_HEADER plus the 8-character warrant number.
        ''' The audit and approval IDs (at most 4 characters on the form) match the start of the stored IDs.</summary>
        Private Sub HeaderSearch(req As ServerRequest, out As List(Of ServerReply))
            Dim f As String() = If(req.Data, "").Split("|"c).Select(Function(s) s.Trim()).ToArray()
            ReDim Preserve f(15)
            For i As Integer = 0 To 15
                If f(i) Is Nothing Then f(i) = ""
            Next
            Dim district As String = Dist2(f(0)), year As String = Yy(f(1))
            Dim codes As String() = FundCodes(district)
            Dim code As String = If(Mid(f(2), 2, 1) = "2", codes(1), codes(0))
            Dim recs As New List(Of String)
            For Each h As DataRow In TableRows("GL_HEADER").OrderBy(Function(r) Num(Col(r, "No"), 6))
                If Col(h, "RefDist") <> district OrElse Col(h, "RefYear") <> year OrElse Not SameText(Col(h, "TransCode"), code) Then Continue For
                If Col(h, "MergedInto").Trim() <> "" Then Continue For
                Dim appDate As String = Col(h, "AppDate"), approved As Boolean = Not IsZeroDate(Col(h, "AppDate"))
                Dim warrant As String = Col(h, "WarrantNo").Trim()
                If Not InRange(Dt8(Col(h, "DateStamp")), f(3), f(4)) Then Continue For
                If f(5) <> "" AndAlso Not DescriptionMatches(h, f(5), f(15) = "Y") Then Continue For
                If Not Col(h, "AuditId").Trim().StartsWith(f(6), StringComparison.OrdinalIgnoreCase) Then Continue For
                If (f(7) = "2" AndAlso Not approved) OrElse (f(7) = "3" AndAlso approved) Then Continue For
                If (f(8) <> "" OrElse f(9) <> "") AndAlso (warrant = "" OrElse Not InRange(Num(warrant, 8), f(8), f(9))) Then Continue For
                If Not InRange(Num(Col(h, "No"), 6), f(10), f(11)) Then Continue For
                If (f(12) <> "" OrElse f(13) <> "") AndAlso (Not approved OrElse Not InRange(Dt8(appDate), f(12), f(13))) Then Continue For
                If Not Col(h, "AppOprId").Trim().StartsWith(f(14), StringComparison.OrdinalIgnoreCase) Then Continue For
                recs.Add(HeaderRecord(h) & If(warrant = "", Txt("", 8), Num(warrant, 8)))
            Next
            RecordsThenDone(req, out, recs, HeaderSize + 8)
        End Sub

        Private Function DescriptionMatches(h As DataRow, text As String, searchDetail As Boolean) As Boolean
            If Col(h, "Desc").IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
            Return searchDetail AndAlso TransferLines("GL_DETAIL", h).Any(Function(l) Col(l, "Desc").IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0)
        End Function

        ''' <summary>06/01: "Y"/"N" for each of the three type/reference pairs that has notes.</summary>
        Private Sub NotesExist(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 264)
            Dim district As String = Dist2(Mid(p, 1, 2)), year As String = Yy(Mid(p, 3, 2))
            Dim flags As String = ""
            For Each pos As Integer In {5, 29, 53}
                Dim type As String = Mid(p, pos, 4).Trim(), ref As String = Mid(p, pos + 4, 20).Trim()
                Dim has As Boolean = type <> "" AndAlso ref <> "" AndAlso TableRows("NOTE").Any(Function(n) Col(n, "District") = district AndAlso
                    Col(n, "Year") = year AndAlso SameText(Col(n, "Type"), type) AndAlso SameText(Col(n, "RefNo"), ref))
                flags &= If(has, "Y", "N")
            Next
            Reply(req, out, "02", flags, 3, 1)
            Reply(req, out, "03", "")
        End Sub

        ''' <summary>04/02: checks that the transfer may be deleted; with "Y" at 16 deletes it, its lines and notes.</summary>
        Private Sub DeleteTransfer(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 36)
            Dim district As String = Mid(p, 1, 3), year As String = Mid(p, 4, 4), code As String = Mid(p, 8, 2).Trim(), no As String = Num(Mid(p, 10, 6), 6)
            Dim h As DataRow = FindHeader(district, year, code, no)
            If h Is Nothing Then
                Reply(req, out, "04", "Error: Transfer " & code & " " & no & " not found.")
            ElseIf Not IsZeroDate(Col(h, "AppDate")) Then
                Reply(req, out, "04", "Error: Transfer " & no & " is approved and cannot be deleted.")
            ElseIf Mid(UserSecurity(req.UserName, "PG02" & code).PadRight(7), 7, 1) <> "Y" Then
                Reply(req, out, "04", "Error: You are not authorized to delete " & code & " transfers.")
            Else
                If Mid(p, 16, 1) = "Y" Then
                    For Each line As DataRow In TransferLines("GL_DETAIL", h).Concat(TransferLines("GL_CONTROL", h)).ToList()
                        line.Delete()
                    Next
                    For Each note As DataRow In TableRows("NOTE").Where(Function(n) Col(n, "District") = Dist2(district) AndAlso Col(n, "Year") = Yy(year) AndAlso
                                                                       SameText(Col(n, "Type"), code) AndAlso Num(Col(n, "RefNo"), 6) = no).ToList()
                        note.Delete()
                    Next
                    ReleaseMerged(h)
                    h.Delete()
                    Save()
                End If
                Reply(req, out, "03", "")
            End If
        End Sub

        ''' <summary>The transfer named by the 12-character key district(2) year(2) code(2) number(6).</summary>
        Private Function HeaderFromKey(req As ServerRequest) As DataRow
            Dim p As String = Payload(req, 12)
            Return FindHeader(Mid(p, 1, 2), Mid(p, 3, 2), Mid(p, 5, 2).Trim(), Mid(p, 7, 6))
        End Function

        ''' <summary>27/01: one D_GL_HEADER.</summary>
        Private Sub ReadHeader(req As ServerRequest, out As List(Of ServerReply))
            Dim h As DataRow = HeaderFromKey(req)
            If h Is Nothing Then
                Reply(req, out, "04", "Error: Transfer not found.")
                Return
            End If
            RecordsThenDone(req, out, New List(Of String) From {HeaderRecord(h)}, HeaderSize)
        End Sub

        ''' <summary>28/01 and 59/01: the transfer's detail or offset lines (D_GL_DETAIL / D_GL_CONTROL).</summary>
        Private Sub ReadLines(req As ServerRequest, out As List(Of ServerReply), table As String)
            Dim h As DataRow = HeaderFromKey(req)
            If h Is Nothing Then
                Reply(req, out, "04", "Error: Transfer not found.")
                Return
            End If
            Dim recs As List(Of String) = TransferLines(table, h).Select(Function(l) LineRecord(l, Col(h, "Code"))).ToList()
            RecordsThenDone(req, out, recs, LineSize)
        End Sub

#End Region

#Region "Source of a new transfer"

        ''' <summary>03/01: the warrant ("W") or transfer ("T") to start from must exist; replies its description at 2-31.</summary>
        Private Sub ValidateAdd(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 51)
            Dim district As String = Mid(p, 1, 3), fy As String = Mid(p, 4, 4)
            Dim description As String
            Select Case Mid(p, 8, 1)
                Case "W"
                    Dim warrantNo As String = Num(Mid(p, 9, 8), 8)
                    Dim w As DataRow = FindWarrant(district, fy, warrantNo)
                    If w Is Nothing Then
                        Reply(req, out, "04", "Error: Warrant " & warrantNo & " not found.")
                        Return
                    End If
                    WorkAreas(If(req.UserName, "")) = New WarrantWork With {.District = Dist2(district), .Year = Yy(fy), .WarrantNo = warrantNo,
                        .TransCode = Mid(p, 26, 2).Trim(), .ProcessBen = Mid(p, 17, 1), .GenBenCredits = Mid(p, 18, 1), .ForceRemap = Mid(p, 19, 1)}
                    description = "WARR " & warrantNo & " " & Col(w, "Name")
                Case "T"
                    Dim no As String = Num(Mid(p, 20, 6), 6), code As String = Mid(p, 26, 2).Trim()
                    Dim h As DataRow = FindHeader(district, Mid(p, 28, 4), code, no)
                    If h Is Nothing Then
                        Reply(req, out, "04", "Error: Transfer " & code & " " & no & " not found.")
                        Return
                    End If
                    description = Col(h, "Desc")
                Case Else
                    Reply(req, out, "04", "Error: Validation type must be W or T.")
                    Return
            End Select
            Reply(req, out, "02", "Y" & Txt(description, 30), 31, 1)
            Reply(req, out, "03", "")
        End Sub

        ''' <summary>03/02: the warrant as one segment stream WRHD, (PLHD, PLFT, PLAC...) per payline, WRFT, HIST...</summary>
        Private Sub WarrantAddRecords(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 35)
            Dim district As String = Mid(p, 1, 3), fy As String = Mid(p, 4, 4), warrantNo As String = Num(Mid(p, 8, 8), 8)
            Dim w As DataRow = FindWarrant(district, fy, warrantNo)
            If w Is Nothing Then
                Reply(req, out, "04", "Error: Warrant " & warrantNo & " not found.")
                Return
            End If
            Dim segments As New List(Of String) From {Segment("WRHD", WarrantHeader(w))}
            For Each pl As DataRow In TableRows("WARRANT_PAYLINE").Where(Function(r) IsWarrant(r, district, fy, warrantNo)).OrderBy(Function(r) Val(Col(r, "Seq")))
                Dim seq As String = Num(Col(pl, "Seq"), 2)
                segments.Add(Segment("PLHD", PaylineHeader(pl)))
                segments.Add(Segment("PLFT", seq & RTxt(AmtText(Col(pl, "AdjGross")), 10) & RTxt(AmtText(Col(pl, "PlTotal")), 10)))
                For Each a As DataRow In TableRows("WARRANT_PAYLINE_ACCOUNT").Where(Function(r) IsWarrant(r, district, fy, warrantNo) AndAlso Num(Col(r, "PlSeq"), 2) = seq).OrderBy(Function(r) Val(Col(r, "AcctSeq")))
                    segments.Add(Segment("PLAC", seq & Num(Col(a, "AcctSeq"), 2) & Txt(Col(a, "AcctClass"), 60) & RTxt(AmtText(Col(a, "Amount")), 10)))
                Next
            Next
            segments.Add(Segment("WRFT", Txt(Col(w, "Footer"), 28)))
            For Each hist As DataRow In TableRows("WARRANT_HISTORY").Where(Function(r) IsWarrant(r, district, fy, warrantNo)).OrderBy(Function(r) Val(Col(r, "Line")))
                segments.Add(Segment("HIST", Txt(Col(hist, "Text"), 78)))
            Next
            Dim stream As String = String.Concat(segments)
            Reply(req, out, "02", stream, stream.Length, segments.Count)
            Reply(req, out, "03", "")
        End Sub

        Private Function Segment(tag As String, data As String) As String
            Return tag & data.Length.ToString("0000") & data
        End Function

        ''' <summary>WRHD data, 316 characters: two 79-character display lines, then the amounts.</summary>
        Private Function WarrantHeader(w As DataRow) As String
            Dim b As String = Space(316)
            Dim ssn As String = Num(Col(w, "Ssn"), 9)
            Put(b, 1, 9, "EMPLOYEE")
            Put(b, 11, 11, Mid(ssn, 1, 3) & "-" & Mid(ssn, 4, 2) & "-" & Mid(ssn, 6, 4))
            Put(b, 23, 41, Col(w, "Name"))
            Put(b, 80, 9, "WARRANT")
            Put(b, 90, 8, Num(Col(w, "WarrantNo"), 8))
            Put(b, 99, 1, Col(w, "Source"))
            Put(b, 100, 1, Col(w, "Status"))
            Put(b, 106, 10, "DATE PAID")
            Put(b, 117, 10, Mdy10(Col(w, "DatePaid")))
            Put(b, 132, 11, "PERIOD END")
            Put(b, 144, 10, Mdy10(Col(w, "PeriodEnd")))
            For Each f As String In {"165 8 Gross", "179 8 Fit", "192 8 Sit", "205 7 Sdi", "217 8 Vd", "229 8 Sb",
                                     "244 8 Fica", "258 8 Medi", "271 8 Retire", "284 7 Eic", "296 8 Tsa", "308 8 Net"}
                Dim field As String() = f.Split(" "c)
                Put(b, CInt(field(0)), CInt(field(1)), AmtText(Col(w, field(2))), True)
            Next
            Return b
        End Function

        ''' <summary>PLHD data, 316 characters.</summary>
        Private Function PaylineHeader(pl As DataRow) As String
            Dim b As String = Space(316)
            Put(b, 1, 10, "PAYLINE " & Num(Col(pl, "Seq"), 2))
            Put(b, 79, 2, Num(Col(pl, "Seq"), 2))
            Put(b, 82, 6, Col(pl, "PositionNo"))
            Put(b, 89, 9, Col(pl, "Rate"), True)
            Put(b, 99, 6, Col(pl, "Units"), True)
            Put(b, 106, 2, Col(pl, "RateType"))
            Put(b, 108, 1, Col(pl, "Pu"))
            Put(b, 110, 9, AmtText(Col(pl, "Gross")), True)
            Put(b, 120, 4, Col(pl, "PayType"))
            Put(b, 125, 6, Col(pl, "Sdp"))
            Put(b, 132, 2, Col(pl, "PayBeg"))
            Put(b, 135, 2, Col(pl, "PayEnd"))
            Put(b, 139, 10, AmtText(Col(pl, "RetBase")), True)
            Put(b, 151, 6, Col(pl, "RetCodes"))
            Put(b, 243, 6, Col(pl, "PaySched"))
            Put(b, 252, 1, Col(pl, "Sui"))
            Put(b, 254, 1, Col(pl, "Ben"))
            Put(b, 259, 10, Mdy10(Col(pl, "DateStart")))
            Put(b, 270, 10, Mdy10(Col(pl, "DateEnd")))
            Put(b, 283, 6, Col(pl, "UserField"))
            Put(b, 290, 10, Col(pl, "ContractPay"), True)
            Put(b, 301, 2, Col(pl, "ContractCtrl"))
            Return b
        End Function

#End Region

    End Module

End Namespace
