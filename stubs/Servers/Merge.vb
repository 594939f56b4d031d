' Stand-in (not the real product): the accounting (GL) server's merge command 04/03.
' "N" at 34 validates the transfers to merge and returns
' their account lines (detail, or summed by account) with their offsets; "Y" posts the merged
' transfer under the manual number or the odometer's next one and marks each merged transfer with
' it (GL_HEADER.MergedInto): a marked transfer is left out of the search and cannot be merged again.
Namespace StandIn

    Friend Module Merge

        Friend Const NumberRequired As String = "Error: Merge Transaction Number is required."

        ''' <summary>One account line of the merge: type "T" (transfer account) or "O" (offset).</summary>
        Private Class MergeLine
            Public Type, District, AcctClass, Desc, TransDesc As String
            Public Amount As Decimal
        End Class

        ''' <summary>04/03: payload of 270 characters (district 4-6, CCYY 7-10, date 11-18, code 19-20,
        ''' range 21-32, D/S 33, N/Y 34, manual number 35-40, 30 numbers 41-220, description 221-250).</summary>
        Friend Sub MergeTransfers(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 270)
            Dim district As String = Dist2(Mid(p, 4, 3)), year As String = Yy(Mid(p, 7, 4)), code As String = Mid(p, 19, 2).Trim()
            Dim description As String = Mid(p, 221, 30).Trim()
            Dim problem As String = CheckDate(year, Mid(p, 11, 8))
            Dim sources As List(Of DataRow) = If(problem Is Nothing, SelectTransfers(req.UserName, p, district, year, code, problem), Nothing)
            If problem IsNot Nothing Then
                Reply(req, out, "04", problem)
                Return
            End If
            If description = "" Then description = Col(sources(0), "Desc").Trim()
            Dim lines As List(Of MergeLine) = MergedLines(sources, Mid(p, 33, 1) = "S", description)

            If Mid(p, 34, 1) <> "Y" Then
                RecordsThenDone(req, out, lines.Select(Function(l) LineText(l, year)).ToList(), 174)
                Return
            End If

            Dim odometer As DataRow = Nothing
            Dim no As String = Num(Mid(p, 35, 6), 6).Trim()
            If no = "" Then
                If Mid(UserSecurity(req.UserName, "PG02" & code).PadRight(11), 11, 1) <> "E" Then problem = NumberRequired
                odometer = FindOdometer(district, year, code)
                If problem Is Nothing AndAlso odometer Is Nothing Then problem = OdometerNotFound
                If problem Is Nothing Then no = Num(CStr(CInt(Val(Col(odometer, "LastNo"))) + 1), 6)
            End If
            If problem Is Nothing AndAlso FindHeader(district, year, code, no) IsNot Nothing Then problem = "Error: Transfer " & no & " already exists."
            If problem IsNot Nothing Then
                Reply(req, out, "04", problem)
                Return
            End If

            Dim stamp As Date = Date.Now
            AddRow("GL_HEADER", "RefDist", district, "RefYear", year, "TransCode", code, "No", no, "Dist", district, "Year", year, "Code", code,
                   "Desc", Txt(description, 30).Trim(), "DateStamp", Mid(p, 11, 8), "AppDate", "", "AppOprId", "", "AppTime", "",
                   "AuditDate", stamp.ToString("yyyyMMdd"), "AuditId", req.UserName, "AuditTime", stamp.ToString("HHmmss"), "WarrantNo", "")
            Dim seq As New Dictionary(Of String, Integer) From {{"T", 0}, {"O", 0}}
            For Each l As MergeLine In lines
                seq(l.Type) += 1
                AddRow(If(l.Type = "O", "GL_CONTROL", "GL_DETAIL"), "RefDist", district, "RefYear", year, "TransCode", code, "No", no,
                       "Seq", CStr(seq(l.Type)), "DiNo", l.District, "YrNo", year, "AcctClass", l.AcctClass,
                       "Amount", l.Amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture), "Desc", Txt(l.Desc, 30).Trim(), "ArFlag", "", "MiscFlag", "")
            Next
            For Each h As DataRow In sources
                h("MergedInto") = no
            Next
            If odometer IsNot Nothing Then odometer("LastNo") = no
            Save()
            Reply(req, out, "02", no, no.Length, 1)
            Reply(req, out, "03", "")
        End Sub

        ''' <summary>Deleting a merged transfer gives its merged transfers back (04/02).</summary>
        Friend Sub ReleaseMerged(merged As DataRow)
            For Each h As DataRow In TableRows("GL_HEADER").Where(Function(r) Col(r, "RefDist") = Col(merged, "RefDist") AndAlso Col(r, "RefYear") = Col(merged, "RefYear") AndAlso
                                                                      SameText(Col(r, "TransCode"), Col(merged, "TransCode")) AndAlso Col(r, "MergedInto") = Col(merged, "No"))
                h("MergedInto") = ""
            Next
        End Sub

        ''' <summary>The transfers named by number (each must be mergeable) and the unapproved, unmerged
        ''' ones in the range, in number order; problem is set when the merge is refused.</summary>
        Private Function SelectTransfers(user As String, p As String, district As String, year As String, code As String, ByRef problem As String) As List(Of DataRow)
            If code = "" OrElse Not FundCodes(district).Any(Function(c) SameText(c, code)) Then
                problem = "Error: Transfer code " & code & " is not a payroll transfer code."
                Return Nothing
            End If
            If Mid(UserSecurity(user, "PG02" & code).PadRight(16), 16, 1) <> "Y" Then
                problem = "Error: You are not authorized to merge " & code & " transfers."
                Return Nothing
            End If
            Dim low As String = Mid(p, 21, 6).Trim(), high As String = Mid(p, 27, 6).Trim()
            Dim numbers As New List(Of String)
            For i As Integer = 0 To 29
                If Mid(p, 41 + 6 * i, 6).Trim() <> "" Then numbers.Add(Num(Mid(p, 41 + 6 * i, 6), 6))
            Next
            If numbers.Count = 0 AndAlso low = "" AndAlso high = "" Then
                problem = "Error: No transfers selected to merge."
                Return Nothing
            End If

            Dim picked As New List(Of DataRow)
            For Each no As String In numbers
                Dim h As DataRow = FindHeader(district, year, code, no)
                Dim other As DataRow = TableRows("GL_HEADER").FirstOrDefault(Function(r) Col(r, "RefDist") = district AndAlso Col(r, "RefYear") = year AndAlso Num(Col(r, "No"), 6) = no)
                If h Is Nothing AndAlso other IsNot Nothing Then
                    problem = "Error: Transfer " & no & " is a " & Col(other, "TransCode") & " transfer, not " & code & "."
                ElseIf h Is Nothing Then
                    problem = "Error: Transfer " & no & " not found."
                ElseIf Not IsZeroDate(Col(h, "AppDate")) Then
                    problem = "Error: Transfer " & no & " is approved and cannot be merged."
                ElseIf Col(h, "MergedInto").Trim() <> "" Then
                    problem = "Error: Transfer " & no & " was already merged into " & Col(h, "MergedInto") & "."
                End If
                If problem IsNot Nothing Then Return Nothing
                picked.Add(h)
            Next
            If low <> "" OrElse high <> "" Then
                picked.AddRange(TableRows("GL_HEADER").Where(Function(h) Col(h, "RefDist") = district AndAlso Col(h, "RefYear") = year AndAlso SameText(Col(h, "TransCode"), code) AndAlso
                    (low = "" OrElse Num(Col(h, "No"), 6) >= Num(low, 6)) AndAlso (high = "" OrElse Num(Col(h, "No"), 6) <= Num(high, 6)) AndAlso
                    IsZeroDate(Col(h, "AppDate")) AndAlso Col(h, "MergedInto").Trim() = ""))
            End If
            picked = picked.Distinct().OrderBy(Function(h) Num(Col(h, "No"), 6)).ToList()
            If picked.Count < 2 Then
                problem = "Error: At least two unapproved transfers are needed to merge; " & picked.Count & " found."
                Return Nothing
            End If
            Return picked
        End Function

        ''' <summary>The transfer date (CCYYMMDD) must lie in the fiscal year.</summary>
        Private Function CheckDate(year As String, dateStamp As String) As String
            Dim fy As DataRow = TableRows("FISCAL_YEAR").FirstOrDefault(Function(r) Col(r, "Fy") = year)
            If fy Is Nothing OrElse String.CompareOrdinal(dateStamp, Col(fy, "FyBegin")) < 0 OrElse String.CompareOrdinal(dateStamp, Col(fy, "FyEnd")) > 0 Then
                Return "Error: The transfer date must be in fiscal year 20" & year & "."
            End If
            Return Nothing
        End Function

        ''' <summary>The detail ("T") then offset ("O") lines of the transfers: each line, or with summary
        ''' one line per district and account (lines that net to zero left out).</summary>
        Private Function MergedLines(sources As List(Of DataRow), summary As Boolean, description As String) As List(Of MergeLine)
            Dim result As New List(Of MergeLine)
            For Each kind As String In {"T", "O"}
                Dim lines As New List(Of MergeLine)
                For Each h As DataRow In sources
                    For Each l As DataRow In TransferLines(If(kind = "O", "GL_CONTROL", "GL_DETAIL"), h)
                        lines.Add(New MergeLine With {.Type = kind, .District = If(Col(l, "DiNo").Trim() = "", Col(h, "Dist"), Col(l, "DiNo")), .AcctClass = Col(l, "AcctClass").Trim(),
                                  .Amount = ParseAmt(Col(l, "Amount")), .Desc = Col(l, "Desc"), .TransDesc = description})
                    Next
                Next
                If summary Then
                    lines = lines.GroupBy(Function(l) Dist2(l.District) & "|" & l.AcctClass).
                        Select(Function(g) New MergeLine With {.Type = kind, .District = g.First().District, .AcctClass = g.First().AcctClass,
                               .Amount = g.Sum(Function(l) l.Amount), .Desc = description, .TransDesc = description}).
                        Where(Function(l) l.Amount <> 0D).OrderBy(Function(l) Dist2(l.District)).ThenBy(Function(l) l.AcctClass).ToList()
                End If
                result.AddRange(lines)
            Next
            Return result
        End Function

        ''' <summary>The 174-character reply line: type 1, district 2-4, account 5-64, debit 65-79,
        ''' credit 80-94, account description 95-124, transfer description 125-154.</summary>
        Private Function LineText(l As MergeLine, year As String) As String
            Dim account As DataRow = TableRows("ACCOUNT").FirstOrDefault(Function(a) Col(a, "District") = Dist2(l.District) AndAlso Col(a, "Year") = year AndAlso
                                                                             AccountKey(Col(a, "AcctClass")) = AccountKey(l.AcctClass))
            Dim debit As String = If(l.Amount > 0, l.Amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture), "")
            Dim credit As String = If(l.Amount < 0, (-l.Amount).ToString("0.00", Globalization.CultureInfo.InvariantCulture), "")
            Return l.Type & Num(l.District, 3) & Txt(l.AcctClass, 60) & RTxt(debit, 15) & RTxt(credit, 15) &
                Txt(If(account Is Nothing, "", Col(account, "Description")), 30) & Txt(l.TransDesc, 30) & Space(20)
        End Function

    End Module

End Namespace
