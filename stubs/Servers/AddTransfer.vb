' Stand-in (not the real product): the accounting (GL) server's commands for adding a payroll
' transfer from a warrant (10/02, and 03/03 with its L, V and U modes and the S/C/D multi-send).
' 03/01 and 03/02, which open the add, are answered in Servers.vb.
Namespace StandIn

    Public Module AddTransfer

        Private Const WarrantLineSize As Integer = 73
        Private Const TransferLineSize As Integer = 96
        Public Const OdometerNotFound As String = "Error: Odometer NOT FOUND, auto-numbering is disabled.  Send manually assigned number."

        ''' <summary>One account line of the work area: the L lines, the V result and the U lines.</summary>
        Private Class WorkLine
            Public PlSeq, AcctSeq, District, Type, Account As String
            Public Amount As Decimal
        End Class

        ''' <summary>What 03/03 has staged for one user's add work area (opened by 03/01 "W").</summary>
        Private Class AddStage
            Public LastMode As String = ""
            Public Loaded As New List(Of WorkLine)
            Public Updates As New List(Of WorkLine)
        End Class

        Private ReadOnly Stages As New Dictionary(Of String, AddStage)(StringComparer.OrdinalIgnoreCase)

#Region "10/02: warrants of an employee"

        ''' <summary>10/02: the warrants of (district, fiscal year, SSN) paid in the date range, by date paid.</summary>
        Friend Sub EmployeeWarrants(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 66)
            Dim district As String = Mid(p, 1, 3), year As String = Mid(p, 4, 4), ssn As String = Num(Mid(p, 8, 9), 9)
            Dim fromDate As String = Ymd(Mid(p, 17, 10)), toDate As String = Ymd(Mid(p, 27, 10))
            Dim recs As New List(Of String)
            For Each w As DataRow In TableRows("WARRANT").Where(Function(r) Col(r, "District") = Dist2(district) AndAlso Col(r, "Year") = Yy(year) AndAlso
                                                                    Num(Col(r, "Ssn"), 9) = ssn).OrderBy(Function(r) Col(r, "DatePaid"))
                If Not InRange(Dt8(Col(w, "DatePaid")), fromDate, toDate) Then Continue For
                recs.Add(Num(Col(w, "WarrantNo"), 8) & Txt(Mdy10(Col(w, "DatePaid")), 10) & Txt(Mdy10(Col(w, "PeriodEnd")), 10) & Txt(Col(w, "Status"), 1) &
                         RTxt(AmtText(Col(w, "Net")), 14) & Txt(Col(w, "Comment"), 30))
            Next
            RecordsThenDone(req, out, recs, WarrantLineSize, Integer.MaxValue)
        End Sub

#End Region

#Region "03/03: load, validate and update the add from a warrant"

        ''' <summary>03/03: mode L stages the payline splits, V returns the transfer (T) and offset (O)
        ''' lines, U (with S/C/D batches) creates the transfer. Every success is a "02" then "03".</summary>
        Friend Sub WarrantTransfer(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 84)
            Dim work As Servers.WarrantWork = Nothing
            If Not Servers.WorkAreas.TryGetValue(If(req.UserName, ""), work) OrElse work.District <> Dist2(Mid(p, 1, 3)) OrElse
               work.Year <> Yy(Mid(p, 4, 4)) OrElse work.WarrantNo <> Num(Mid(p, 8, 8), 8) Then
                Reply(req, out, "04", "Error: Warrant " & Mid(p, 8, 8) & " has not been validated for an add.")
                Return
            End If
            Dim stage As AddStage = Nothing
            If Not Stages.TryGetValue(If(req.UserName, ""), stage) Then
                stage = New AddStage
                Stages(If(req.UserName, "")) = stage
            End If
            Dim mode As String = Mid(p, 16, 1), count As Integer = CInt(Val(Mid(p, 17, 2)))
            Dim previous As String = stage.LastMode
            stage.LastMode = mode
            Dim info As String
            Select Case mode
                Case "L"
                    If previous <> "L" Then stage.Loaded.Clear()
                    For i As Integer = 0 To count - 1
                        Dim line As String = Mid(p, 85 + i * 97, 97).PadRight(97)
                        stage.Loaded.Add(New WorkLine With {.PlSeq = Num(Mid(line, 1, 2), 2), .AcctSeq = Num(Mid(line, 3, 2), 2),
                                         .Account = AccountKey(Mid(line, 5, 60)), .Amount = ParseAmt(Mid(line, 65, 13))})
                    Next
                    info = Txt(Left(p, 84), 90) & Txt(AddDescription(work), 30)
                Case "V"
                    Dim lines As List(Of WorkLine) = Nothing
                    Dim problem As String = ValidateSplits(work, stage.Loaded, lines)
                    If problem <> "" Then
                        Reply(req, out, "04", problem)
                        Return
                    End If
                    Dim offsets As List(Of WorkLine) = Nothing
                    problem = ComputeOffsets(work, lines, offsets)
                    If problem <> "" Then
                        Reply(req, out, "04", problem)
                        Return
                    End If
                    Dim recs As List(Of String) = lines.Concat(offsets).Select(Function(l) TransferLine(l)).ToList()
                    Reply(req, out, "02", String.Concat(recs), TransferLineSize, recs.Count)
                    Reply(req, out, "03", "")
                    Return
                Case "U"
                    Dim batch As String = Mid(p, 65, 1)
                    If batch <> "C" AndAlso batch <> "D" Then stage.Updates.Clear()
                    For i As Integer = 0 To count - 1
                        Dim line As String = Mid(p, 85 + i * 96, 96).PadRight(96)
                        stage.Updates.Add(New WorkLine With {.District = Dist2(Mid(line, 1, 3)), .Type = Mid(line, 4, 1), .Account = AccountKey(Mid(line, 5, 60)),
                                          .Amount = ParseAmt(Mid(line, 65, 16)) - ParseAmt(Mid(line, 81, 16))})
                    Next
                    info = Txt(If(count > 0, Mid(p, 85, 96), ""), 96)
                    If batch <> "S" AndAlso batch <> "C" Then
                        Dim result As String = CreateTransfer(req, work, p, stage.Updates, stage.Loaded)
                        If Not IsNumeric(result) Then
                            Reply(req, out, "04", result)
                            Return
                        End If
                        info &= result
                    End If
                Case Else
                    Reply(req, out, "04", "Error: Mode must be L, V or U.")
                    Return
            End Select
            Reply(req, out, "02", info, info.Length, 1)
            Reply(req, out, "03", "")
        End Sub

        Private Function AddDescription(work As Servers.WarrantWork) As String
            Dim w As DataRow = FindWarrant(work.District, work.Year, work.WarrantNo)
            Return "WARR " & work.WarrantNo & " " & If(w Is Nothing, "", Col(w, "Name"))
        End Function

        ''' <summary>Checks the staged splits against the warrant (each payline totals its adjusted gross,
        ''' every account is valid) and returns the transfer lines: per account the new amount less the
        ''' warrant's, debits first. "" when all is well, else the message.</summary>
        Private Function ValidateSplits(work As Servers.WarrantWork, loaded As List(Of WorkLine), ByRef lines As List(Of WorkLine)) As String
            Dim paylines As List(Of DataRow) = TableRows("WARRANT_PAYLINE").Where(Function(r) IsWarrant(r, work.District, work.Year, work.WarrantNo)).ToList()
            For Each pl As DataRow In paylines
                Dim seq As String = Num(Col(pl, "Seq"), 2)
                Dim total As Decimal = loaded.Where(Function(l) l.PlSeq = seq).Sum(Function(l) l.Amount)
                If total <> ParseAmt(Col(pl, "AdjGross")) Then
                    Return "Error: Payline " & seq & " accounts total " & total.ToString("#,##0.00") & ", not its adjusted gross " & ParseAmt(Col(pl, "AdjGross")).ToString("#,##0.00") & "."
                End If
            Next
            For Each l As WorkLine In loaded
                If Not paylines.Any(Function(pl) Num(Col(pl, "Seq"), 2) = l.PlSeq) Then Return "Error: Payline " & l.PlSeq & " is not on warrant " & work.WarrantNo & "."
                Dim problem As String = ValidateAccount(work.District, work.Year, l.Account)
                If problem <> "" Then Return "Error: Payline " & l.PlSeq & " account " & l.Account & ": " & problem & "."
            Next
            Dim net As New Dictionary(Of String, Decimal)
            For Each l As WorkLine In loaded
                net(l.Account) = If(net.ContainsKey(l.Account), net(l.Account), 0D) + l.Amount
            Next
            For Each a As DataRow In TableRows("WARRANT_PAYLINE_ACCOUNT").Where(Function(r) IsWarrant(r, work.District, work.Year, work.WarrantNo))
                Dim acct As String = AccountKey(Col(a, "AcctClass"))
                net(acct) = If(net.ContainsKey(acct), net(acct), 0D) - ParseAmt(Col(a, "Amount"))
            Next
            lines = net.Where(Function(kv) kv.Value > 0).Concat(net.Where(Function(kv) kv.Value < 0)).
                Select(Function(kv) New WorkLine With {.District = work.District, .Type = "T", .Account = kv.Key, .Amount = kv.Value}).ToList()
            If lines.Count = 0 Then Return "Error: The account splits are unchanged; there is nothing to transfer."
            Return ""
        End Function

        ''' <summary>One offset line per (district, fund) whose lines do not balance, on the fund's offset
        ''' account with the opposite amount. "" when all is well, else the message.</summary>
        Private Function ComputeOffsets(work As Servers.WarrantWork, lines As List(Of WorkLine), ByRef offsets As List(Of WorkLine)) As String
            offsets = New List(Of WorkLine)
            For Each g In lines.GroupBy(Function(l) l.District & "|" & FundPart(l.District, work.Year, l.Account))
                Dim amount As Decimal = g.Sum(Function(l) l.Amount)
                If amount = 0 Then Continue For
                Dim district As String = g.First().District, fund As String = g.Key.Split("|"c)(1)
                Dim offset As DataRow = TableRows("FUND_OFFSET").FirstOrDefault(Function(r) Col(r, "District") = district AndAlso Col(r, "Year") = work.Year AndAlso Col(r, "Fund") = fund)
                If offset Is Nothing Then Return "Error: Fund " & fund & " has no offset account."
                offsets.Add(New WorkLine With {.District = district, .Type = "O", .Account = AccountKey(Col(offset, "AcctClass")), .Amount = -amount})
            Next
            Return ""
        End Function

        ''' <summary>The 96-character line: district, type, account, debit, credit.</summary>
        Private Function TransferLine(l As WorkLine) As String
            Return Num(l.District, 3) & Txt(l.Type, 1) & Txt(l.Account, 60) &
                RTxt(Math.Max(l.Amount, 0D).ToString("0.00", Globalization.CultureInfo.InvariantCulture), 16) &
                RTxt(Math.Max(-l.Amount, 0D).ToString("0.00", Globalization.CultureInfo.InvariantCulture), 16)
        End Function

        ''' <summary>Commits the staged U lines as a new transfer of the work area's code: the number given at
        ''' 19-24, else the next odometer number. The warrant's payline splits become the loaded ones and its
        ''' history gets the transfer. Returns the number, or the error text.</summary>
        Private Function CreateTransfer(req As ServerRequest, work As Servers.WarrantWork, p As String, lines As List(Of WorkLine), splits As List(Of WorkLine)) As String
            Dim code As String = work.TransCode, district As String = work.District, year As String = work.Year
            If lines.Count = 0 Then Return "Error: A transfer needs at least one account line."
            For i As Integer = 0 To lines.Count - 1
                Dim problem As String = ValidateAccount(lines(i).District, year, lines(i).Account)
                If problem <> "" Then Return "Error: Row " & (i + 1) & ": " & problem & "."
            Next
            Dim offsets As List(Of WorkLine) = Nothing
            Dim offsetProblem As String = ComputeOffsets(work, lines, offsets)
            If offsetProblem <> "" Then Return offsetProblem
            Dim no As String = Mid(p, 19, 6).Trim()
            Dim odometer As DataRow = Nothing
            If no = "" Then
                odometer = FindOdometer(district, year, code)
                If odometer Is Nothing Then Return OdometerNotFound
                Dim nextNo As Integer = CInt(Val(Col(odometer, "LastNo")))
                Do
                    nextNo += 1
                Loop While FindHeader(district, year, code, nextNo.ToString()) IsNot Nothing
                no = nextNo.ToString("000000")
            Else
                no = Num(no, 6)
                If FindHeader(district, year, code, no) IsNot Nothing Then Return "Error: Transfer number " & no & " already exists."
            End If

            Dim desc As String = Mid(p, 25, 30).Trim(), entered As String = Ymd(Mid(p, 55, 10))
            If entered = "" Then entered = Date.Today.ToString("yyyyMMdd")
            Dim approve As Boolean = Mid(UserSecurity(req.UserName, "PG02" & code).PadRight(8), 8, 1) = "Y"
            Dim today As String = Date.Today.ToString("yyyyMMdd"), stamp As String = Date.Now.ToString("HHmmss")
            AddRow("GL_HEADER", "RefDist", district, "RefYear", year, "TransCode", code, "No", no, "Dist", district, "Year", year, "Code", code,
                   "Desc", desc, "DateStamp", entered, "AppDate", If(approve, today, ""), "AppOprId", If(approve, req.UserName, ""), "AppTime", If(approve, stamp, ""),
                   "AuditDate", today, "AuditId", req.UserName, "AuditTime", stamp, "WarrantNo", work.WarrantNo)
            For Each part In {New With {.Table = "GL_DETAIL", .Lines = lines}, New With {.Table = "GL_CONTROL", .Lines = offsets}}
                For i As Integer = 0 To part.Lines.Count - 1
                    Dim l As WorkLine = part.Lines(i)
                    AddRow(part.Table, "RefDist", district, "RefYear", year, "TransCode", code, "No", no, "Seq", (i + 1).ToString(), "DiNo", l.District, "YrNo", year,
                           "AcctClass", l.Account, "Amount", l.Amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture), "Desc", desc, "ArFlag", "", "MiscFlag", "")
                Next
            Next
            If approve AndAlso KeepsBalances(district, year) Then
                For Each l As WorkLine In lines.Concat(offsets)
                    PostBalance(l.District, year, l.Account, l.Amount, code, no, "GL", today)
                Next
            End If
            If odometer IsNot Nothing Then odometer("LastNo") = no
            If splits.Count > 0 Then
                For Each a As DataRow In TableRows("WARRANT_PAYLINE_ACCOUNT").Where(Function(r) IsWarrant(r, district, year, work.WarrantNo)).ToList()
                    a.Delete()
                Next
                For Each l As WorkLine In splits
                    AddRow("WARRANT_PAYLINE_ACCOUNT", "District", district, "Year", year, "WarrantNo", work.WarrantNo, "PlSeq", l.PlSeq, "AcctSeq", l.AcctSeq,
                           "AcctClass", l.Account, "Amount", l.Amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture))
                Next
            End If
            Dim history As List(Of DataRow) = TableRows("WARRANT_HISTORY").Where(Function(r) IsWarrant(r, district, year, work.WarrantNo)).ToList()
            Dim lineNo As Integer = history.Select(Function(r) CInt(Val(Col(r, "Line")))).DefaultIfEmpty(0).Max() + 1
            Dim moved As Decimal = lines.Where(Function(l) l.Amount > 0).Sum(Function(l) l.Amount)
            AddRow("WARRANT_HISTORY", "District", district, "Year", year, "WarrantNo", work.WarrantNo, "Line", lineNo.ToString(),
                   "Text", lineNo.ToString("00") & " " & Txt(code & no, 9) & "   " & Mid(entered, 5, 2) & "/" & Mid(entered, 7, 2) & "/" & Mid(entered, 3, 2) & " " &
                   Txt("PAYROLL TRANSFER " & moved.ToString("0.00", Globalization.CultureInfo.InvariantCulture), 30) & " " &
                   If(approve, Txt(req.UserName, 8) & " " & Mid(today, 5, 2) & "/" & Mid(today, 7, 2) & "/" & Mid(today, 3, 2), ""))
            Save()
            Return no
        End Function

#End Region

    End Module

End Namespace
