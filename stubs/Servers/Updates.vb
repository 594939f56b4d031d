' Stand-in (not the real product): the update side of the stand-in accounting (GL) server for
' payroll transfers: pseudo-code resolution 18/03, the CSSF option 10/03, the
' next transfer number 10/01, new offsets 59/04, and the update streams (42/01 header,
' 42/02/01-03 details, 42/03 commit, 29/01/01-03 balance posting, 59/02/01-03 offsets). The stream
' steps the real server does not answer get no reply here either; an error found in them is
' answered by the step that closes the stream. Also the account list of the stand-in account lookup.
Imports TELTANORSystem.Databases.GLDSYS

Namespace StandIn

    Public Module Updates

        Private Const DataType As String = "STANDIN"
        Private Const OffsetLineSize As Integer = 95
        Private ReadOnly Invariant As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

        ''' <summary>The commands answered here ("cmd/opt").</summary>
        Public ReadOnly Commands As String() = {"18/03", "10/03", "10/01", "59/04", "42/01", "42/02", "42/03", "29/01", "59/02"}

        ''' <summary>One user's transfer update in progress (the real server keeps it per connection).</summary>
        Private Class Pending
            Public Header As D_GL_HEADER
            Public HasHeader, IsNew, DetailsClosed, Committed As Boolean
            Public Details As New List(Of D_GL_DETAIL)
            Public DetailError As String = ""
            Public BalanceKey As String = ""
            Public Balances As New List(Of BALANCE_POST)
            Public BalanceError As String = ""
            Public Controls As New List(Of D_GL_DETAIL)      ' the D_GL_CONTROL records, laid out as D_GL_DETAIL
            Public ControlError As String = ""
        End Class

        Private ReadOnly Work As New Dictionary(Of String, Pending)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Answers one of Commands; stream steps without a reply never add to out.</summary>
        Public Sub Handle(req As ServerRequest, out As List(Of ServerReply))
            Dim streamStep As String = req.Cmd & "/" & req.Opt & "/" & req.SubOpt
            Dim p As Pending = Nothing
            If Not Work.TryGetValue(If(req.UserName, ""), p) Then
                p = New Pending
                Work(If(req.UserName, "")) = p
            End If
            Try
                Select Case streamStep
                    Case "18/03/00" : ResolvePseudoCode(req, out)
                    Case "10/03/00" : CssfOption(req, out)
                    Case "10/01/00" : NextNumber(req, out)
                    Case "59/04/00" : NewOffsets(req, out)
                    Case "42/01/00"
                        p = New Pending
                        Work(If(req.UserName, "")) = p
                        StageHeader(req, out, p)
                    Case "42/02/01" : p.Details.Clear() : p.DetailsClosed = False : p.DetailError = HeaderMissing(p)
                    Case "42/02/02" : p.DetailError &= AddRecords(req, p.Details, Function(s) New D_GL_DETAIL("Initialize").FromString(s, DataType), D_GL_DETAIL.GetSize(DataType))
                    Case "42/02/03" : CloseDetails(req, out, p)
                    Case "42/03/00" : Commit(req, out, p)
                    Case "29/01/01" : p.Balances.Clear() : p.BalanceKey = If(req.Data, "").Trim() : p.BalanceError = ""
                    Case "29/01/02" : p.BalanceError &= AddRecords(req, p.Balances, Function(s) New BALANCE_POST("Initialize").FromString(s, DataType), BALANCE_POST.GetSize(DataType))
                    Case "29/01/03" : PostBalances(req, out, p)
                    Case "59/02/01" : p.Controls.Clear() : p.ControlError = HeaderMissing(p)
                    Case "59/02/02" : p.ControlError &= AddRecords(req, p.Controls, Function(s) New D_GL_DETAIL("Initialize").FromString(s, DataType), D_GL_CONTROL.GetSize(DataType))
                    Case "59/02/03" : ReplaceControls(req, out, p)
                    Case Else : Reply(req, out, "04", "Command " & streamStep & " is not supported by the stand-in server.")
                End Select
            Catch ex As Exception
                ' A stream step without a reply keeps its fault for the step that closes the stream.
                Dim fault As String = "Error: " & ex.Message & " "
                Select Case streamStep
                    Case "42/02/01", "42/02/02" : p.DetailError &= fault
                    Case "29/01/01", "29/01/02" : p.BalanceError &= fault
                    Case "59/02/01", "59/02/02" : p.ControlError &= fault
                    Case Else
                        out.Clear()
                        Reply(req, out, "04", "Stand-in server error: " & ex.Message)
                End Select
            End Try
        End Sub

#Region "Pseudo-codes, CSSF option, next number"

        ''' <summary>18/03: district(2) YY(2) pseudo-code(12) to an account class; one "00" message.</summary>
        Private Sub ResolvePseudoCode(req As ServerRequest, out As List(Of ServerReply))
            Dim key As String = Payload(req, 16)
            Dim code As String = Mid(key, 5, 12).Trim()
            Dim row As DataRow = TableRows("PSEUDO_CODE").FirstOrDefault(Function(r) Col(r, "District") = Dist2(Mid(key, 1, 2)) AndAlso
                Col(r, "Year") = Yy(Mid(key, 3, 2)) AndAlso SameText(Col(r, "Code"), code))
            If row Is Nothing OrElse Col(row, "AcctClass").Trim() = "" Then
                Reply(req, out, "04", "Error: Pseudo-code " & code & " not found.")
                Return
            End If
            Dim info As String = Left(key, 16) & Space(8) & Col(row, "AcctClass").Trim().PadRight(4)
            Reply(req, out, "00", info, info.Length, 1)
        End Sub

        ''' <summary>10/03: the CSSF option row (object ranges that skip account validation).</summary>
        Private Sub CssfOption(req As ServerRequest, out As List(Of ServerReply))
            Dim row As DataRow = TableRows("CSSF_OPTION").FirstOrDefault()
            If row Is Nothing Then
                Reply(req, out, "04", "Error: CSSF option record not found.")
                Return
            End If
            Dim size As Integer = CSSF_OPTION.GetSize(DataType)
            Dim rec As String = Num(Col(row, "GlBeg"), 4) & Num(Col(row, "GlEnd"), 4) & Num(Col(row, "BenBeg"), 4) & Num(Col(row, "BenEnd"), 4)
            Reply(req, out, "02", rec, size, 1)
            Reply(req, out, "03", "", size, 1)
        End Sub

        ''' <summary>10/01: takes the next number of the odometer (district, year, code), passing numbers already used.</summary>
        Private Sub NextNumber(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 30)
            Dim district As String = Dist2(Mid(p, 1, 3)), year As String = Yy(Mid(p, 4, 4)), code As String = Mid(p, 8, 2).Trim()
            Dim odometer As DataRow = FindOdometer(district, year, code)
            If odometer Is Nothing Then
                Reply(req, out, "04", OdometerNotFound)
                Return
            End If
            Dim number As Integer = CInt(Val(Col(odometer, "LastNo")))
            Do
                number += 1
            Loop While FindHeader(district, year, code, number.ToString("000000")) IsNot Nothing
            If number > 999999 Then
                Reply(req, out, "04", "Error: The odometer for " & code & " is used up.")
                Return
            End If
            odometer("LastNo") = number.ToString("000000")
            Save()
            Dim info As String = Left(p, 9) & "Y" & number.ToString("000000") & Mid(p, 17, 14)
            Reply(req, out, "02", info, info.Length, 1)
            Reply(req, out, "03", "")
        End Sub

#End Region

#Region "New offsets"

        ''' <summary>59/04: one offset line per (district, fund) whose lines do not net to zero, on the
        ''' fund's offset account from FUND_OFFSET, with the opposite amount on the opposite side.</summary>
        Private Sub NewOffsets(req As ServerRequest, out As List(Of ServerReply))
            Dim data As String = If(req.Data, "")
            Dim year As String = Yy(Mid(data.PadRight(29), 4, 4))
            Dim nets As New List(Of KeyValuePair(Of String, Decimal))
            Dim lineNo As Integer = 0
            For pos As Integer = 30 To data.Length - OffsetLineSize + 1 Step OffsetLineSize
                Dim line As String = Mid(data, pos, OffsetLineSize)
                lineNo += 1
                Dim district As String = Dist2(Mid(line, 1, 3))
                Dim amount As Decimal = ParseAmt(Mid(line, 64, 16)) - ParseAmt(Mid(line, 80, 16))
                Dim account As String = Services.AccountKey(Mid(line, 4, 60))
                If account = "" Then
                    If amount = 0D Then Continue For
                    Reply(req, out, "04", "Error: Line " & lineNo & " has an amount but no account.")
                    Return
                End If
                Dim key As String = district & "|" & FundPart(district, year, account)
                Dim i As Integer = nets.FindIndex(Function(n) n.Key = key)
                If i < 0 Then nets.Add(New KeyValuePair(Of String, Decimal)(key, amount)) Else nets(i) = New KeyValuePair(Of String, Decimal)(key, nets(i).Value + amount)
            Next
            Dim recs As New List(Of String)
            For Each net As KeyValuePair(Of String, Decimal) In nets.Where(Function(n) n.Value <> 0D)
                Dim parts As String() = net.Key.Split("|"c)
                Dim offset As DataRow = TableRows("FUND_OFFSET").FirstOrDefault(Function(r) Col(r, "District") = parts(0) AndAlso
                    Col(r, "Year") = year AndAlso SameText(Col(r, "Fund"), parts(1)))
                If offset Is Nothing Then
                    Reply(req, out, "04", "Error: No offset account for fund " & parts(1) & " in district " & parts(0) & ".")
                    Return
                End If
                recs.Add(Num(parts(0), 3) & Txt(Col(offset, "AcctClass").Trim(), 60) &
                         RTxt(AmtText(Math.Max(-net.Value, 0D).ToString(Invariant)), 16) & RTxt(AmtText(Math.Max(net.Value, 0D).ToString(Invariant)), 16))
            Next
            RecordsThenDone(req, out, recs, OffsetLineSize, Integer.MaxValue)
        End Sub

#End Region

#Region "The update streams"

        ''' <summary>42/01: stages the header (a new transfer when none has its key); a refused header is
        ''' not kept, so streams sent after it find no header.</summary>
        Private Sub StageHeader(req As ServerRequest, out As List(Of ServerReply), p As Pending)
            Dim h As D_GL_HEADER = New D_GL_HEADER("Initialize").FromString(If(req.Data, ""), DataType)
            p.Header = h
            p.HasHeader = True
            Dim existing As DataRow = FindHeader(h.RefDist, h.RefYear, h.TransCode, h.No)
            p.IsNew = existing Is Nothing
            ' A new transfer comes without the audit stamp that every stored one carries.
            Dim adds As Boolean = p.IsNew OrElse (h.AuditId.Trim() = "" AndAlso Col(existing, "AuditId").Trim() <> "")
            Dim right As Integer = If(adds, 4, 6)
            Dim headerError As String = ""
            If h.RefDist = "" OrElse h.RefYear = "" OrElse h.TransCode = "" OrElse Not IsNumeric(h.No) Then
                headerError = "Error: The transfer header has no key."
            ElseIf DistrictRow(h.RefDist, h.RefYear) Is Nothing Then
                headerError = "Error: District " & h.RefDist & " has no fiscal year " & h.RefYear & "."
            ElseIf Mid(UserSecurity(req.UserName, "PG02" & h.TransCode).PadRight(right), right, 1) <> "Y" Then
                headerError = "Error: You are not authorized to " & If(adds, "add", "change") & " " & h.TransCode & " transfers."
            ElseIf adds AndAlso Not p.IsNew Then
                headerError = "Error: Transfer number " & Num(h.No, 6) & " already exists."
            ElseIf Not p.IsNew AndAlso Not IsZeroDate(Col(existing, "AppDate")) Then
                headerError = "Error: Transfer " & Num(h.No, 6) & " is approved and cannot be changed."
            End If
            If headerError = "" Then
                Reply(req, out, "03", "")
            Else
                Work.Remove(If(req.UserName, ""))
                Reply(req, out, "04", headerError)
            End If
        End Sub

        ''' <summary>"" when a header is staged for a detail or offset stream; the stream's key (district,
        ''' year, code, number, not always zero-filled by the client) is then taken to be that transfer's.</summary>
        Private Function HeaderMissing(p As Pending) As String
            Return If(p.HasHeader, "", "Error: No transfer header was sent. ")
        End Function

        Private Function IsTransferKey(k As String, h As D_GL_HEADER) As Boolean
            Return Dist2(Mid(k, 1, 2)) = Dist2(h.RefDist) AndAlso Yy(Mid(k, 3, 2)) = Yy(h.RefYear) AndAlso
                SameText(Mid(k, 5, 2), h.TransCode) AndAlso Num(Mid(k, 7, 6), 6) = Num(h.No, 6)
        End Function

        ''' <summary>Splits a stream message into records of the given size and stages them; "" or the fault.</summary>
        Private Function AddRecords(Of T)(req As ServerRequest, list As List(Of T), parse As Func(Of String, T), size As Integer) As String
            Dim data As String = If(req.Data, "")
            If req.RecordSize <> size OrElse req.RecordCount < 1 OrElse data.Length <> size * req.RecordCount Then
                Return "Error: A record batch of " & req.RecordCount & " x " & req.RecordSize & " does not fit " & data.Length & " characters. "
            End If
            For i As Integer = 0 To req.RecordCount - 1
                list.Add(parse(data.Substring(i * size, size)))
            Next
            Return ""
        End Function

        ''' <summary>42/02/03: closes the detail stream; the lines must name the transfer, have valid
        ''' accounts and, where the user's PG02 record says so (pos 10), balance.</summary>
        Private Sub CloseDetails(req As ServerRequest, out As List(Of ServerReply), p As Pending)
            Dim fault As String = HeaderMissing(p).Trim()
            If fault = "" Then fault = p.DetailError.Trim()
            If fault = "" AndAlso p.Details.Count = 0 Then fault = "Error: A transfer needs at least one account line."
            Dim n As Integer = 0
            For Each d As D_GL_DETAIL In p.Details
                n += 1
                If fault <> "" Then Exit For
                If Not IsTransferKey(d.RefDist & d.RefYear & d.TransCode.PadRight(2) & d.No, p.Header) Then
                    fault = "Error: Line " & n & " belongs to another transfer."
                ElseIf Services.AccountKey(d.Acctclass) = "" Then
                    fault = "Error: Line " & n & ": The account class cannot be space."
                ElseIf Not InCssfRange(d.DiNo, d.YrNo, d.Acctclass) Then
                    Dim message As String = Services.ValidateAccount(d.DiNo, d.YrNo, d.Acctclass)
                    If message <> "" Then fault = "Error: Line " & n & ": " & message & " " & d.Acctclass.Trim() & "."
                End If
            Next
            Dim total As Decimal = p.Details.Sum(Function(d) CDec(Math.Round(d.Amount, 2)))
            If fault = "" AndAlso total <> 0D AndAlso Mid(UserSecurity(req.UserName, "PG02" & p.Header.TransCode).PadRight(10), 10, 1) = "Y" Then
                fault = "Error: The transfer does not balance (difference " & AmtText(total.ToString(Invariant)) & ")."
            End If
            If fault <> "" Then
                Work.Remove(If(req.UserName, ""))
                Reply(req, out, "04", fault)
                Return
            End If
            p.DetailsClosed = True
            Reply(req, out, "03", "")
        End Sub

        ''' <summary>True when the account's object part lies in a CSSF option range (accepted unchecked).</summary>
        Private Function InCssfRange(district As String, year As String, account As String) As Boolean
            Dim d As DataRow = DistrictRow(district, year)
            Dim o As DataRow = TableRows("CSSF_OPTION").FirstOrDefault()
            If d Is Nothing OrElse o Is Nothing Then Return False
            Dim objectPart As String = Mid(Services.AccountKey(account), CInt(Val(Col(d, "ObjectStart"))), CInt(Val(Col(d, "ObjectLength"))))
            If Not IsNumeric(objectPart) Then Return False
            Dim v As Integer = CInt(objectPart)
            Return (v >= Val(Col(o, "GlBeg")) AndAlso v <= Val(Col(o, "GlEnd"))) OrElse (v >= Val(Col(o, "BenBeg")) AndAlso v <= Val(Col(o, "BenEnd")))
        End Function

        ''' <summary>42/03: writes the header (added, or its date and description changed) and replaces
        ''' the transfer's detail lines; its old offset lines go too (the 59/02 stream sends the new ones).</summary>
        Private Sub Commit(req As ServerRequest, out As List(Of ServerReply), p As Pending)
            If Not p.DetailsClosed Then
                Reply(req, out, "04", "Error: There is no closed detail stream to commit.")
                Return
            End If
            Dim h As D_GL_HEADER = p.Header
            Dim row As DataRow = FindHeader(h.RefDist, h.RefYear, h.TransCode, h.No)
            If row Is Nothing Then
                row = AddRow("GL_HEADER", "RefDist", Dist2(h.RefDist), "RefYear", Yy(h.RefYear), "TransCode", h.TransCode, "No", Num(h.No, 6),
                             "Dist", Dist2(h.Dist), "Year", Yy(h.Year), "Code", h.Code, "AppDate", DateText(h.AppDate), "AppOprId", h.AppOprId,
                             "AppTime", If(IsZeroDate(DateText(h.AppDate)), "", Time6(h.AppTime.ToString())),
                             "AuditDate", Date.Today.ToString("yyyyMMdd"), "AuditId", req.UserName, "AuditTime", Now.ToString("HHmmss"), "WarrantNo", "")
            End If
            row("Desc") = h.Desc.Trim()
            row("DateStamp") = DateText(h.DateStamp)
            ReplaceLines("GL_CONTROL", row, New List(Of D_GL_DETAIL))
            ReplaceLines("GL_DETAIL", row, p.Details)
            Save()
            p.Committed = True
            Reply(req, out, "03", "Transaction committed")
        End Sub

        ''' <summary>Replaces the transfer's lines in table (GL_DETAIL, or GL_CONTROL for offsets) with the staged ones, numbered from 1.</summary>
        Private Sub ReplaceLines(table As String, h As DataRow, lines As List(Of D_GL_DETAIL))
            For Each line As DataRow In TransferLines(table, h).ToList()
                line.Delete()
            Next
            For i As Integer = 0 To lines.Count - 1
                Dim d As D_GL_DETAIL = lines(i)
                AddRow(table, "RefDist", Col(h, "RefDist"), "RefYear", Col(h, "RefYear"), "TransCode", Col(h, "TransCode"), "No", Col(h, "No"),
                       "Seq", (i + 1).ToString(), "DiNo", Dist2(If(d.DiNo.Trim() = "", Col(h, "Dist"), d.DiNo)), "YrNo", Yy(If(d.YrNo.Trim() = "", Col(h, "Year"), d.YrNo)),
                       "AcctClass", Services.AccountKey(d.Acctclass), "Amount", AmtText(d.Amount.ToString("0.00", Invariant)),
                       "Desc", d.Desc.Trim(), "ArFlag", d.ArFlag.Trim(), "MiscFlag", d.MiscFlag.Trim())
            Next
        End Sub

        ''' <summary>29/01/03: adds each posting to the account balance of (district, year, account)
        ''' and logs it; the stream key is RefDist and RefYear.</summary>
        Private Sub PostBalances(req As ServerRequest, out As List(Of ServerReply), p As Pending)
            Dim key As String = p.BalanceKey.PadRight(4)
            Dim year As String = Yy(Mid(key, 3, 2))
            Dim fault As String = p.BalanceError.Trim()
            If fault = "" AndAlso Not IsNumeric(Mid(key, 1, 4)) Then fault = "Error: The balance stream has no district and year."
            If fault = "" AndAlso Not p.Committed Then fault = "Error: Balances are posted only for a committed transfer."
            If fault <> "" Then
                Reply(req, out, "04", fault)
                Return
            End If
            For Each b As BALANCE_POST In p.Balances
                PostBalance(Dist2(If(b.DiNo.Trim() = "", Mid(key, 1, 2), b.DiNo)), year, Services.AccountKey(b.Acctclass), CDec(Math.Round(b.ExpAmount, 2)),
                            b.RefType, Num(b.RefNo, 6), b.TransType, Date.Today.ToString("yyyyMMdd"))
            Next
            p.Balances.Clear()
            Save()
            Reply(req, out, "03", "")
        End Sub

        ''' <summary>59/02/03: replaces the transfer's offset (control) lines with the staged ones.</summary>
        Private Sub ReplaceControls(req As ServerRequest, out As List(Of ServerReply), p As Pending)
            Dim fault As String = p.ControlError.Trim()
            Dim row As DataRow = Nothing
            If fault = "" Then
                row = FindHeader(p.Header.RefDist, p.Header.RefYear, p.Header.TransCode, p.Header.No)
                If row Is Nothing OrElse Not p.Committed Then fault = "Error: Transfer " & Num(p.Header.No, 6) & " has not been committed."
            End If
            If fault <> "" Then
                Reply(req, out, "04", fault)
                Return
            End If
            ReplaceLines("GL_CONTROL", row, p.Controls)
            p.Controls.Clear()
            Save()
            Reply(req, out, "03", "")
        End Sub

        Private Function DateText(d As Date) As String
            If d = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE OrElse d = Date.MinValue Then Return ""
            Return d.ToString("yyyyMMdd")
        End Function

#End Region

        ''' <summary>The active accounts of the district's year (AcctClass, Description), for the account lookup.</summary>
        Public Function LookupAccounts(district As String, year As String) As DataTable
            Dim table As New DataTable("ACCOUNTS")
            table.Columns.Add("AcctClass", GetType(String))
            table.Columns.Add("Description", GetType(String))
            For Each r As DataRow In TableRows("ACCOUNT").Where(Function(a) Col(a, "District") = Dist2(district) AndAlso Col(a, "Year") = Yy(year) AndAlso
                                                                 SameText(Col(a, "Active"), "Y")).OrderBy(Function(a) Col(a, "AcctClass"))
                table.Rows.Add(Col(r, "AcctClass"), Col(r, "Description"))
            Next
            Return table
        End Function

    End Module

End Namespace
