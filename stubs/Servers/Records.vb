' Stand-in (not the real product): the field formats and GLDSYS record layouts (server-commands.md
' section 8) that the stand-in accounting (GL) server writes, and the store look-ups its commands share.
Namespace StandIn

    Friend Module Records

        Public Const HeaderSize As Integer = 100
        Public Const LineSize As Integer = 129

        ''' <summary>Left-aligned, blank-filled, cut to len.</summary>
        Function Txt(value As String, len As Integer) As String
            Return If(value, "").PadRight(len).Substring(0, len)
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

        ''' <summary>A 15-character record amount: sign ("-" or "0"), 11 digits, ".", 2 decimals.</summary>
        Function Amt15(value As String) As String
            Dim amount As Decimal = ParseAmt(value)
            Return If(amount < 0, "-", "0") & Math.Abs(amount).ToString("00000000000.00", Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A plain amount ("1250.00").</summary>
        Function AmtText(value As String) As String
            Return ParseAmt(value).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A zero-filled amount of len characters ("0001250.00").</summary>
        Function AmtZero(value As String, len As Integer) As String
            Dim amount As Decimal = ParseAmt(value)
            Dim s As String = Math.Abs(amount).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
            If amount < 0 Then Return "-" & s.PadLeft(len - 1, "0"c)
            Return s.PadLeft(len, "0"c)
        End Function

        Function SameText(a As String, b As String) As Boolean
            Return String.Equals(If(a, "").Trim(), If(b, "").Trim(), StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Writes value into buffer at a 1-based position, left- or right-aligned.</summary>
        Sub Put(ByRef buffer As String, pos As Integer, len As Integer, value As String, Optional right As Boolean = False)
            Mid(buffer, pos, len) = If(right, RTxt(value, len), Txt(value, len))
        End Sub

        ''' <summary>D_GL_HEADER, 100 characters.</summary>
        Function HeaderRecord(h As DataRow) As String
            Return Num(Col(h, "RefDist"), 2) & Num(Col(h, "RefYear"), 2) & Txt(Col(h, "TransCode"), 2) & Num(Col(h, "No"), 6) &
                Num(Col(h, "Dist"), 2) & Num(Col(h, "Year"), 2) & Txt(Col(h, "Code"), 2) & Txt(Col(h, "Desc"), 30) &
                Dt8(Col(h, "DateStamp")) & Dt8(Col(h, "AppDate")) & Txt(Col(h, "AppOprId"), 8) & Time6(Col(h, "AppTime")) &
                Dt8(Col(h, "AuditDate")) & Txt(Col(h, "AuditId"), 8) & Time6(Col(h, "AuditTime"))
        End Function

        ''' <summary>D_GL_DETAIL / D_GL_CONTROL, 129 characters.</summary>
        Function LineRecord(line As DataRow, code As String) As String
            Return Num(Col(line, "RefDist"), 2) & Num(Col(line, "RefYear"), 2) & Txt(Col(line, "TransCode"), 2) & Num(Col(line, "No"), 6) &
                Txt(code, 2) & Num(Col(line, "DiNo"), 2) & Num(Col(line, "YrNo"), 2) & Num(Col(line, "Seq"), 4) &
                Txt(Col(line, "AcctClass"), 60) & Amt15(Col(line, "Amount")) & Txt(Col(line, "Desc"), 30) &
                Txt(Col(line, "ArFlag"), 1) & Txt(Col(line, "MiscFlag"), 1)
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

        Function FindWarrant(district As String, year As String, warrantNo As String) As DataRow
            Return TableRows("WARRANT").FirstOrDefault(Function(w) IsWarrant(w, district, year, warrantNo))
        End Function

        Function IsWarrant(row As DataRow, district As String, year As String, warrantNo As String) As Boolean
            Return Col(row, "District") = Dist2(district) AndAlso Col(row, "Year") = Yy(year) AndAlso Num(Col(row, "WarrantNo"), 8) = Num(warrantNo, 8)
        End Function

    End Module

End Namespace
