' Stand-in (not the real product): the job/report (RF) server's report request (RF 03/01, flag
' "Y"). It records the job in the store's JOB table, runs the TP0100
' payroll transfers report against the store's transfers, writes the report as a text file in the
' data folder ("reports/TP0100_<job>.txt") and answers with the job's script and its number.
Imports System.IO
Imports System.Text

Namespace StandIn

    Friend Module Reports

        ''' <summary>The client cuts script text into 128-character pieces (the stand-in is not "MPE").</summary>
        Private Const ScriptWidth As Integer = 128

        ''' <summary>Script lines in one 03/01 "02" message, then the job number alone in a 03/00 "03"
        ''' message; an unknown job gets its script and a blank 03/00 "04" (the client's "Error launching Job!").</summary>
        Friend Sub SubmitJob(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 254)
            Dim jobId As String = Mid(p, 1, 38).Trim()
            Dim script As New List(Of String) From {jobId}
            If Not jobId.StartsWith("TP0100", StringComparison.OrdinalIgnoreCase) OrElse Mid(p, 73, 4) <> "0178" Then
                script.Add("NO SUCH JOB OR BAD REQUEST: " & Mid(p, 1, 6).Trim())
                Reply(req, out, "02", ScriptText(script), ScriptWidth, script.Count)
                out.Add(New ServerReply("03", "00", "04", "", 0, 0))
                Return
            End If

            Dim year As String = Yy(Mid(p, 45, 2)), flags As String = Mid(p, 77, 99), code As String = Mid(p, 250, 2).Trim()
            Dim dateFrom As String = RequestDate(Mid(p, 206, 6), year), dateTo As String = RequestDate(Mid(p, 214, 6), year)
            Dim noFrom As String = Mid(p, 222, 6).Trim(), noTo As String = Mid(p, 230, 6).Trim()
            Dim entFrom As String = RequestDate(Mid(p, 238, 6), year), entTo As String = RequestDate(Mid(p, 244, 6), year)
            Dim sort As String = Mid(p, 252, 1), format As String = Mid(p, 253, 1), approval As String = Mid(p, 254, 1)

            Dim selected As List(Of DataRow) = TableRows("GL_HEADER").Where(Function(h) Col(h, "RefYear") = year AndAlso
                SameText(Col(h, "TransCode"), code) AndAlso DistrictSelected(flags, Col(h, "RefDist")) AndAlso
                InRange(Dt8(Col(h, "DateStamp")), dateFrom, dateTo) AndAlso InRange(Num(Col(h, "No"), 6), noFrom, noTo) AndAlso
                InRange(Dt8(Col(h, "AuditDate")), entFrom, entTo) AndAlso ApprovalMatches(h, approval) AndAlso Col(h, "MergedInto").Trim() = "").
                OrderBy(Function(h) SortKey(h, sort)).ThenBy(Function(h) Col(h, "RefDist")).ThenBy(Function(h) Num(Col(h, "No"), 6)).ToList()

            Dim jobNo As String = "J" & (TableRows("JOB").Select(Function(j) CInt(Val(Mid(Col(j, "JobNo"), 2)))).DefaultIfEmpty(0).Max() + 1).ToString("0000000")
            Dim outputName As String = "reports/TP0100_" & jobNo & ".txt"
            Dim outputFile As String = Path.Combine(Store.DataFolder(), "reports", "TP0100_" & jobNo & ".txt")
            Directory.CreateDirectory(Path.GetDirectoryName(outputFile))
            File.WriteAllText(outputFile, ReportText(jobNo, p, year, code, selected, format))

            script.Add("USER " & req.UserName & "  DISTRICT " & Mid(p, 39, 2) & "  SITE " & Mid(p, 41, 4) & "  YEAR " & year)
            script.Add("RUN TP0100 " & Mid(p, 176, 30).Trim())
            script.Add("SELECT CODE " & code & " DATES " & dateFrom & "-" & dateTo & " TRANSFERS " & noFrom & "-" & noTo &
                       " ENTERED " & entFrom & "-" & entTo & " SORT " & sort & " FORMAT " & format & " TYPE " & approval)
            script.Add("OUTPUT " & outputName & "  " & selected.Count & " TRANSFERS")
            script.Add("PACT")
            AddRow("JOB", "JobNo", jobNo, "Report", "TP0100", "Request", Left(p, 254), "UserName", req.UserName,
                   "Submitted", Now.ToString("yyyyMMddHHmmss"), "Status", "DONE", "Output", outputName,
                   "Script", String.Join(vbLf, script.Concat({jobNo})))
            Save()
            Reply(req, out, "02", ScriptText(script), ScriptWidth, script.Count)
            out.Add(New ServerReply("03", "00", "03", jobNo, jobNo.Length, 1))
        End Sub

        Private Function ScriptText(lines As List(Of String)) As String
            Return String.Concat(lines.Select(Function(l) Txt(l, ScriptWidth)))
        End Function

        ''' <summary>A request date MMddyy as CCYYMMDD, the century taken from the fiscal year's end ("" for blanks).</summary>
        Private Function RequestDate(mmddyy As String, year As String) As String
            If mmddyy.Trim() = "" Then Return ""
            Dim fy As DataRow = TableRows("FISCAL_YEAR").FirstOrDefault(Function(r) Col(r, "Fy") = year)
            Dim century As String = If(fy Is Nothing, "20", Left(Col(fy, "FyEnd"), 2))
            Return century & Mid(mmddyy, 5, 2) & Mid(mmddyy, 1, 4)
        End Function

        Private Function DistrictSelected(flags As String, district As String) As Boolean
            Dim n As Integer = CInt(Val(district))
            Return n >= 1 AndAlso n <= 99 AndAlso Mid(flags, n, 1) = "Y"
        End Function

        ''' <summary>"1" approved only, "2" unapproved only, anything else all.</summary>
        Private Function ApprovalMatches(h As DataRow, approval As String) As Boolean
            Dim approved As Boolean = Not IsZeroDate(Col(h, "AppDate"))
            Return If(approval = "1", approved, If(approval = "2", Not approved, True))
        End Function

        ''' <summary>"1" date, "2" transfer number, "3" date entered.</summary>
        Private Function SortKey(h As DataRow, sort As String) As String
            Select Case sort
                Case "2" : Return Num(Col(h, "No"), 6)
                Case "3" : Return Dt8(Col(h, "AuditDate"))
                Case Else : Return Dt8(Col(h, "DateStamp"))
            End Select
        End Function

        ''' <summary>The report: format "1" lists the transfers under each district; "2" and "3" list them
        ''' as one cross-district list with their lines by sequence or by line district.</summary>
        Private Function ReportText(jobNo As String, p As String, year As String, code As String, selected As List(Of DataRow), format As String) As String
            Dim sb As New StringBuilder
            sb.AppendLine(Txt("TP0100  PAYROLL TRANSFERS", 60) & "JOB " & jobNo & "  " & Now.ToString("MM/dd/yyyy HH:mm"))
            If Mid(p, 176, 30).Trim() <> "" Then sb.AppendLine(Mid(p, 176, 30).Trim())
            sb.AppendLine("FISCAL YEAR " & year & "  TRANS CODE " & code & "  FORMAT " & Mid(p, 253, 1) & "  SORT " & Mid(p, 252, 1) & "  TYPE " & Mid(p, 254, 1))
            If format = "1" Then
                For Each district As IGrouping(Of String, DataRow) In selected.GroupBy(Function(h) Col(h, "RefDist")).OrderBy(Function(g) g.Key)
                    Dim d As DataRow = DistrictRow(district.Key, year)
                    sb.AppendLine().AppendLine("DISTRICT " & district.Key & "  " & If(d Is Nothing, "", Col(d, "Name")))
                    For Each h As DataRow In district
                        TransferText(sb, h, TransferLines("GL_DETAIL", h))
                    Next
                Next
            Else
                sb.AppendLine().AppendLine("CROSS DISTRICT " & If(format = "3", "BY DISTRICT", "BY SEQUENCE"))
                For Each h As DataRow In selected
                    Dim lines As List(Of DataRow) = TransferLines("GL_DETAIL", h)
                    If format = "3" Then lines = lines.OrderBy(Function(l) Num(Col(l, "DiNo"), 2)).ThenBy(Function(l) Val(Col(l, "Seq"))).ToList()
                    TransferText(sb, h, lines)
                Next
            End If
            sb.AppendLine().AppendLine("TRANSFERS LISTED: " & selected.Count)
            Return sb.ToString()
        End Function

        Private Sub TransferText(sb As StringBuilder, h As DataRow, lines As List(Of DataRow))
            sb.AppendLine("TRANSFER " & Col(h, "TransCode") & " " & Num(Col(h, "No"), 6) & "  DIST " & Col(h, "RefDist") &
                          "  DATE " & Mdy10(Col(h, "DateStamp")) & "  ENTERED " & Mdy10(Col(h, "AuditDate")) &
                          "  APPROVED " & Txt(Mdy10(Col(h, "AppDate")), 10) & "  " & Col(h, "Desc"))
            For Each l As DataRow In lines
                sb.AppendLine("    " & Num(Col(l, "Seq"), 4) & "  " & Num(Col(l, "DiNo"), 2) & "  " & Txt(Col(l, "AcctClass"), 20) &
                              RTxt(AmtText(Col(l, "Amount")), 14) & "  " & Col(l, "Desc"))
            Next
        End Sub

    End Module

End Namespace
