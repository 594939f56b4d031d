' Stand-in (not the real product): the field formats and GLDSYS record layouts that the stand-in accounting (GL) server writes, and the store look-ups its commands share.
Imports TELTANORSystem.Databases.GLDSYS

Namespace StandIn

    Friend Module Records

        Public Const HeaderSize As Integer = 100
        Public Const LineSize As Integer = 129

        ''' <summary>Left-aligned, blank-filled, cut to len.</summary>
        Function Txt(value As String, len As Integer) As String
            Return RecordText.Txt(value, len)
        End Function

        ''' <summary>Right-aligned, blank-filled, cut to len.</summary>
        Function RTxt(value As String, len As Integer) As String
            Dim s As String = If(value, "").Trim().PadLeft(len)
            Return s.Substring(s.Length - len)
        End Function

        ''' <summary>Zero-filled number text (blank stays blank-filled).</summary>
        Function Num(value As String, len As Integer) As String
            Dim s As String = If(value, "").Trim()
            If s = "" Then Return New String(" "c, len)
            s = s.PadLeft(len, "0"c)
            Return s.Substring(s.Length - len)
        End Function

        ''' <summary>A district as the store keeps it: "1", "001" and "01" give "01".</summary>
        Function Dist2(value As String) As String
            Dim s As String = If(value, "").Trim()
            If IsNumeric(s) Then Return CInt(s).ToString("00")
            Return s
        End Function

        ''' <summary>A year as the store keeps it: "2027", "27" and "27  " give "27".</summary>
        Function Yy(value As String) As String
            Dim s As String = If(value, "").Trim()
            If s.Length = 4 Then Return s.Substring(2)
            Return s.PadLeft(2, "0"c)
        End Function

        Function IsZeroDate(value As String) As Boolean
            Dim s As String = If(value, "").Trim()
            Return s = "" OrElse s.Trim("0"c) = ""
        End Function

        ''' <summary>A CCYYMMDD record date; no date is "00000000".</summary>
        Function Dt8(value As String) As String
            If IsZeroDate(value) Then Return "00000000"
            Return Txt(value.Trim(), 8)
        End Function

        ''' <summary>An HHMMSS record time; none is "000000".</summary>
        Function Time6(value As String) As String
            Return Num(If(If(value, "").Trim() = "", "0", value), 6)
        End Function

        ''' <summary>CCYYMMDD as MM/DD/CCYY ("" for no date).</summary>
        Function Mdy10(value As String) As String
            If IsZeroDate(value) Then Return ""
            Return Mid(value, 5, 2) & "/" & Mid(value, 7, 2) & "/" & Mid(value, 1, 4)
        End Function

        ''' <summary>An amount as the client sends it: blanks and commas dropped, a "-" anywhere is the sign.</summary>
        Function ParseAmt(value As String) As Decimal
            Dim s As String = If(value, "").Replace(" ", "").Replace(",", "")
            Dim negative As Boolean = s.Contains("-")
            s = s.Replace("-", "")
            If s = "" OrElse Not IsNumeric(s) Then Return 0D
            Dim amount As Decimal = Decimal.Parse(s, Globalization.CultureInfo.InvariantCulture)
            Return If(negative, -amount, amount)
        End Function

        ''' <summary>A plain amount ("1250.00").</summary>
        Function AmtText(value As String) As String
            Return ParseAmt(value).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
        End Function

        Function SameText(a As String, b As String) As Boolean
            Return String.Equals(If(a, "").Trim(), If(b, "").Trim(), StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Writes value into buffer at a 1-based position, left- or right-aligned.</summary>
        Sub Put(ByRef buffer As String, pos As Integer, len As Integer, value As String, Optional right As Boolean = False)
            Mid(buffer, pos, len) = If(right, RTxt(value, len), Txt(value, len))
        End Sub

        ''' <summary>MM/DD/YYYY as CCYYMMDD ("" when blank).</summary>
        Function Ymd(mdy As String) As String
            If mdy.Trim() = "" Then Return ""
            Return Mid(mdy, 7, 4) & Mid(mdy, 1, 2) & Mid(mdy, 4, 2)
        End Function

        ''' <summary>Inclusive range test on equal-width text; an empty bound is open.</summary>
        Function InRange(value As String, low As String, high As String) As Boolean
            Return (low = "" OrElse String.CompareOrdinal(value, low.PadLeft(value.Length, "0"c)) >= 0) AndAlso
                   (high = "" OrElse String.CompareOrdinal(value, high.PadLeft(value.Length, "0"c)) <= 0)
        End Function

        ''' <summary>D_GL_HEADER, 100 characters, in the layout of its AsString.</summary>
        Function HeaderRecord(h As DataRow) As String
            Return (New D_GL_HEADER With {.RefDist = Col(h, "RefDist"), .RefYear = Col(h, "RefYear"), .TransCode = Col(h, "TransCode"), .No = Col(h, "No"),
                .Dist = Col(h, "Dist"), .Year = Col(h, "Year"), .Code = Col(h, "Code"), .Desc = Col(h, "Desc"), .DateStamp = RecordText.GetDte(Col(h, "DateStamp"), 1),
                .AppDate = RecordText.GetDte(Col(h, "AppDate"), 1), .AppOprId = Col(h, "AppOprId"), .AppTime = CInt(Val(Col(h, "AppTime"))),
                .AuditDate = RecordText.GetDte(Col(h, "AuditDate"), 1), .AuditId = Col(h, "AuditId"), .AuditTime = CInt(Val(Col(h, "AuditTime")))}).AsString("")
        End Function

        ''' <summary>D_GL_DETAIL / D_GL_CONTROL, 129 characters, in the layout of D_GL_DETAIL.AsString.</summary>
        Function LineRecord(line As DataRow, code As String) As String
            Return (New D_GL_DETAIL With {.RefDist = Col(line, "RefDist"), .RefYear = Col(line, "RefYear"), .TransCode = Col(line, "TransCode"), .No = Col(line, "No"),
                .Code = code, .DiNo = Col(line, "DiNo"), .YrNo = Col(line, "YrNo"), .TransSeq = CInt(Val(Col(line, "Seq"))), .Acctclass = Col(line, "AcctClass"),
                .Amount = ParseAmt(Col(line, "Amount")), .Desc = Col(line, "Desc"), .ArFlag = Col(line, "ArFlag"), .MiscFlag = Col(line, "MiscFlag")}).AsString("")
        End Function

        ''' <summary>The single-fund and cross-fund transfer codes: program option PGUPDT (the district's, else district 00).</summary>
        Function FundCodes(district As String) As String()
            Dim row As DataRow = ProgramOptionRow(district, "PGUPDT")
            Dim data As String = If(row Is Nothing, "", Col(row, "Data")).PadRight(4)
            Return {Mid(data, 1, 2).Trim(), Mid(data, 3, 2).Trim()}
        End Function

        Function ProgramOptionRow(district As String, program As String) As DataRow
            Dim rows As List(Of DataRow) = TableRows("PROGRAM_OPTION")
            Dim row As DataRow = rows.FirstOrDefault(Function(r) Col(r, "District") = Dist2(district) AndAlso SameText(Col(r, "Program"), program))
            If row Is Nothing Then row = rows.FirstOrDefault(Function(r) Col(r, "District") = "00" AndAlso SameText(Col(r, "Program"), program))
            Return row
        End Function

        ''' <summary>The transfer header for (district, year, code, number), or Nothing.</summary>
        Function FindHeader(district As String, year As String, code As String, no As String) As DataRow
            Return TableRows("GL_HEADER").FirstOrDefault(Function(h) IsTransfer(h, district, year, code, no))
        End Function

        ''' <summary>True when a GL_HEADER/GL_DETAIL/GL_CONTROL/NOTE-keyed row belongs to the transfer.</summary>
        Function IsTransfer(row As DataRow, district As String, year As String, code As String, no As String) As Boolean
            Return Col(row, "RefDist") = Dist2(district) AndAlso Col(row, "RefYear") = Yy(year) AndAlso
                SameText(Col(row, "TransCode"), code) AndAlso Num(Col(row, "No"), 6) = Num(no, 6)
        End Function

        ''' <summary>The transfer's detail (GL_DETAIL) or offset (GL_CONTROL) lines in line order.</summary>
        Function TransferLines(table As String, h As DataRow) As List(Of DataRow)
            Return TableRows(table).Where(Function(l) IsTransfer(l, Col(h, "RefDist"), Col(h, "RefYear"), Col(h, "TransCode"), Col(h, "No"))).
                OrderBy(Function(l) Val(Col(l, "Seq"))).ToList()
        End Function

        ''' <summary>The district's DISTRICT row for the fiscal year, or Nothing.</summary>
        Function DistrictRow(district As String, year As String) As DataRow
            Return TableRows("DISTRICT").FirstOrDefault(Function(r) Col(r, "No") = Dist2(district) AndAlso Col(r, "YrNo") = Yy(year))
        End Function

        ''' <summary>The fund part of an account class (stored form) in the district's account structure.</summary>
        Function FundPart(district As String, year As String, account As String) As String
            Dim d As DataRow = DistrictRow(district, year)
            If d Is Nothing Then Return ""
            Return Mid(account, CInt(Val(Col(d, "FundStart"))), CInt(Val(Col(d, "FundLength"))))
        End Function

        ''' <summary>True when the district keeps account balances for the year (ActbalFlag not blank, "X" or "N").</summary>
        Function KeepsBalances(district As String, year As String) As Boolean
            Dim d As DataRow = DistrictRow(district, year)
            Return d IsNot Nothing AndAlso Not {"", "X", "N"}.Contains(Col(d, "ActbalFlag").Trim().ToUpperInvariant())
        End Function

        ''' <summary>Adds the amount to the balance of (district, year, account class in stored form) and logs the posting.</summary>
        Sub PostBalance(district As String, year As String, account As String, amount As Decimal, refType As String, refNo As String, transType As String, postDate As String)
            Dim bal As DataRow = TableRows("ACCOUNT_BALANCE").FirstOrDefault(Function(r) Col(r, "District") = district AndAlso Col(r, "Year") = year AndAlso AccountKey(Col(r, "AcctClass")) = account)
            If bal Is Nothing Then bal = AddRow("ACCOUNT_BALANCE", "District", district, "Year", year, "AcctClass", account, "Amount", "0")
            bal("Amount") = (ParseAmt(Col(bal, "Amount")) + amount).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
            AddRow("BALANCE_LOG", "District", district, "Year", year, "AcctClass", account, "Amount", amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture),
                   "RefType", refType, "RefNo", refNo, "TransType", transType, "PostDate", postDate)
        End Sub

        ''' <summary>The enabled odometer (transfer numbering) of (district, year, code), or Nothing.</summary>
        Function FindOdometer(district As String, year As String, code As String) As DataRow
            Return TableRows("ODOMETER").FirstOrDefault(Function(r) Col(r, "District") = district AndAlso Col(r, "Year") = year AndAlso
                                                            SameText(Col(r, "Code"), code) AndAlso SameText(Col(r, "Enabled"), "Y"))
        End Function

        Function FindWarrant(district As String, year As String, warrantNo As String) As DataRow
            Return TableRows("WARRANT").FirstOrDefault(Function(w) IsWarrant(w, district, year, warrantNo))
        End Function

        Function IsWarrant(row As DataRow, district As String, year As String, warrantNo As String) As Boolean
            Return Col(row, "District") = Dist2(district) AndAlso Col(row, "Year") = Yy(year) AndAlso Num(Col(row, "WarrantNo"), 8) = Num(warrantNo, 8)
        End Function

    End Module

End Namespace
