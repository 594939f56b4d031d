' Stand-in (not the real product): the accounting (GL) server's approval maintenance, 58/01.
' A search (blank at 72) lists the unapproved transfers of the district
' whose types the user may approve (ATUPDT); an approval ("Y" at 72, entries from 93) stamps each
' entry's GL_HEADER with the approval date, user and time, posts its lines to the balances where
' the district keeps them, and returns every entry with its result.
Namespace StandIn

    Friend Module Approval

        Private Const ApprovalSize As Integer = 121

        ''' <summary>58/01: search or approve; 121-character records grouped by type, then "03".</summary>
        Friend Sub ApprovalMaintenance(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 1577)
            Dim district As String = Dist2(Mid(p, 1, 3)), fy As String = Mid(p, 4, 4)
            If Not MayUseDistrict(req.UserName, district) Then
                Reply(req, out, "04", "Error: You are not authorized to approve transactions of district " & district & ".")
                Return
            End If
            Dim recs As New List(Of Tuple(Of String, String, String))   ' type, number, record
            If Mid(p, 72, 1) = "Y" Then
                For i As Integer = 0 To CInt(Val(Mid(p, 73, 2))) - 1
                    Dim entry As String = Mid(p, 93 + 15 * i, 15)
                    Dim eDist As String = Mid(entry, 1, 3), eFy As String = Mid(entry, 4, 4), code As String = Mid(entry, 8, 2).Trim(), no As String = Num(Mid(entry, 10, 6), 6)
                    Dim h As DataRow = FindHeader(eDist, eFy, code, no)
                    Dim message As String = "APPROVED"
                    If h Is Nothing Then
                        message = "NOT FOUND"
                    ElseIf Not IsZeroDate(Col(h, "AppDate")) Then
                        message = "ALREADY APPROVED"
                    ElseIf Left(UserSecurity(req.UserName, "ATUPDT"), 1) = "N" OrElse Not MayUseDistrict(req.UserName, eDist) OrElse Not MayApprove(req.UserName, Dist2(eDist), code) Then
                        message = "NOT AUTHORIZED"
                    Else
                        Approve(h, req.UserName)
                    End If
                    recs.Add(Tuple.Create(code, no, If(h Is Nothing, Num(eDist, 3) & eFy & no & Txt(code, 2) & Space(76), ApprovalRecord(h, eFy)) & Txt(message, 30)))
                Next
                Save()
            Else
                Dim types As String() = {Mid(p, 8, 2), Mid(p, 10, 2), Mid(p, 12, 2)}.Select(Function(t) t.Trim()).
                    Where(Function(t) t <> "" AndAlso MayApprove(req.UserName, district, t)).ToArray()
                For Each h As DataRow In TableRows("GL_HEADER")
                    If Col(h, "RefDist") <> district OrElse Col(h, "RefYear") <> Yy(fy) OrElse Not IsZeroDate(Col(h, "AppDate")) Then Continue For
                    If Not types.Any(Function(t) SameText(t, Col(h, "TransCode"))) Then Continue For
                    If Col(h, "MergedInto").Trim() <> "" Then Continue For ' merged into another transfer
                    Dim no As String = Num(Col(h, "No"), 6)
                    If Mid(p, 14, 6).Trim() <> "" AndAlso no <> Num(Mid(p, 14, 6), 6) Then Continue For
                    If Not InRange(Dt8(Col(h, "DateStamp")), Ymd(Mid(p, 20, 10)), Ymd(Mid(p, 30, 10))) Then Continue For
                    If Not InRange(Dt8(Col(h, "AuditDate")), Ymd(Mid(p, 40, 10)), Ymd(Mid(p, 50, 10))) Then Continue For
                    If (Mid(p, 60, 6).Trim() <> "" AndAlso no < Num(Mid(p, 60, 6), 6)) OrElse (Mid(p, 66, 6).Trim() <> "" AndAlso no > Num(Mid(p, 66, 6), 6)) Then Continue For
                    recs.Add(Tuple.Create(Col(h, "TransCode").Trim(), no, ApprovalRecord(h, fy) & Space(30)))
                Next
            End If
            RecordsThenDone(req, out, recs.OrderBy(Function(r) r.Item1, StringComparer.Ordinal).ThenBy(Function(r) r.Item2, StringComparer.Ordinal).Select(Function(r) r.Item3).ToList(), ApprovalSize)
        End Sub

        ''' <summary>The first 91 characters of a reply record: district, FY, number, type, entered, date, description, audit ID, approval date and ID.</summary>
        Private Function ApprovalRecord(h As DataRow, fy As String) As String
            Return Num(Col(h, "RefDist"), 3) & Txt(fy, 4) & Num(Col(h, "No"), 6) & Txt(Col(h, "TransCode"), 2) &
                Txt(Mdy10(Col(h, "AuditDate")), 10) & Txt(Mdy10(Col(h, "DateStamp")), 10) & Txt(Col(h, "Desc"), 30) &
                Txt(Col(h, "AuditId"), 8) & Txt(Mdy10(Col(h, "AppDate")), 10) & Txt(Col(h, "AppOprId"), 8)
        End Function

        ''' <summary>The user's own district, or any with the ATUPDT multi-district right ("1" at 2).</summary>
        Private Function MayUseDistrict(userName As String, district As String) As Boolean
            Dim user As DataRow = UserRow(userName)
            Return (user IsNot Nothing AndAlso Dist2(Col(user, "DiNo")) = Dist2(district)) OrElse Mid(UserSecurity(userName, "ATUPDT").PadRight(9), 2, 1) = "1"
        End Function

        ''' <summary>The ATUPDT right for a type, read as the client reads it: JE/DC/TF/BT unless "N" at 3-6
        ''' and TV with "Y" at 7, each only with "Y" at ATUPDTTM 1; the payroll single and cross codes with "Y" at 8 and 9.</summary>
        Private Function MayApprove(userName As String, district As String, code As String) As Boolean
            Dim a As String = UserSecurity(userName, "ATUPDT").PadRight(9)
            Dim timely As Boolean = Left(UserSecurity(userName, "ATUPDTTM"), 1) = "Y"
            Dim codes As String() = FundCodes(district)
            Select Case code.ToUpperInvariant()
                Case "JE" : Return timely AndAlso Mid(a, 3, 1) <> "N"
                Case "DC" : Return timely AndAlso Mid(a, 4, 1) <> "N"
                Case "TF" : Return timely AndAlso Mid(a, 5, 1) <> "N"
                Case "BT" : Return timely AndAlso Mid(a, 6, 1) <> "N"
                Case "TV" : Return timely AndAlso Mid(a, 7, 1) = "Y"
            End Select
            Return (SameText(code, codes(0)) AndAlso Mid(a, 8, 1) = "Y") OrElse (SameText(code, codes(1)) AndAlso Mid(a, 9, 1) = "Y")
        End Function

        ''' <summary>Stamps the header with the application date, the user and the time, and posts its
        ''' detail and offset lines to the balances unless the district's ActbalFlag is blank, "X" or "N".</summary>
        Private Sub Approve(h As DataRow, userName As String)
            Dim fy As DataRow = TableRows("FISCAL_YEAR").FirstOrDefault(Function(r) Col(r, "Fy") = Col(h, "RefYear"))
            h("AppDate") = If(fy Is Nothing, Date.Today.ToString("yyyyMMdd"), ApplicationDate(fy))
            h("AppOprId") = userName.ToUpperInvariant()
            h("AppTime") = Date.Now.ToString("HHmmss")
            If Not KeepsBalances(Col(h, "RefDist"), Col(h, "RefYear")) Then Return
            For Each line As DataRow In TransferLines("GL_DETAIL", h).Concat(TransferLines("GL_CONTROL", h))
                PostBalance(Dist2(Col(line, "DiNo")), Yy(Col(line, "YrNo")), AccountKey(Col(line, "AcctClass")), ParseAmt(Col(line, "Amount")),
                            Col(h, "TransCode").Trim(), Num(Col(h, "No"), 6), "GL", Col(h, "AppDate"))
            Next
        End Sub

    End Module

End Namespace
