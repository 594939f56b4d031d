' Stand-in (not the real product) for TELTANORSystem.Databases.GLDSYS: the GL record structures and
' their fixed-width text layouts (shared with
' the stand-in servers). Text is left-aligned and space padded, numeric keys zero-filled, dates
' yyyyMMdd ("00000000" = ZERO_DATE), times HHmmss, amounts sign + 11 digits + "." + 2 decimals.
Imports System.Globalization
Imports TELTANORSystem.GUI.Controls

Namespace TELTANORSystem.Databases.GLDSYS

    ''' <summary>Reading and writing the fields of a fixed-width record.</summary>
    Friend NotInheritable Class RecordText

        Private Sub New()
        End Sub

        ''' <summary>Text field: left-aligned, space padded, cut to length.</summary>
        Friend Shared Function Txt(value As String, length As Integer) As String
            Return If(value, "").PadRight(length).Substring(0, length)
        End Function

        ''' <summary>Key field: digits are zero-filled on the left, anything else is text.</summary>
        Friend Shared Function Key(value As String, length As Integer) As String
            Dim v As String = If(value, "").Trim()
            If v <> "" AndAlso v.Length <= length AndAlso v.All(AddressOf Char.IsDigit) Then Return v.PadLeft(length, "0"c)
            Return Txt(v, length)
        End Function

        Friend Shared Function Int(value As Integer, length As Integer) As String
            Return Key(Math.Max(0, value).ToString(CultureInfo.InvariantCulture), length)
        End Function

        Friend Shared Function Dte(value As Date) As String
            If value = TELTANORDateTimePicker2.ZERO_DATE OrElse value = Date.MinValue Then Return "00000000"
            Return value.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>15 characters: "-" or "0", 11 digits, ".", 2 decimals.</summary>
        Friend Shared Function Amt(value As Double) As String
            Return If(value < 0, "-", "0") & Math.Abs(Math.Round(value, 2)).ToString("00000000000.00", CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function Part(record As String, start As Integer, length As Integer) As String
            Return Mid(If(record, "").PadRight(start + length - 1), start, length)
        End Function

        Friend Shared Function GetTxt(record As String, start As Integer, length As Integer) As String
            Return Part(record, start, length).TrimEnd()
        End Function

        Friend Shared Function GetKey(record As String, start As Integer, length As Integer) As String
            Return Part(record, start, length).Trim()
        End Function

        Friend Shared Function GetInt(record As String, start As Integer, length As Integer) As Integer
            Dim n As Integer
            Integer.TryParse(Part(record, start, length).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, n)
            Return n
        End Function

        Friend Shared Function GetDte(record As String, start As Integer) As Date
            Dim d As Date
            If Date.TryParseExact(Part(record, start, 8), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return TELTANORDateTimePicker2.ZERO_DATE
        End Function

        ''' <summary>An amount: spaces and "," ignored, a "-" anywhere makes it negative.</summary>
        Friend Shared Function GetAmt(record As String, start As Integer, length As Integer) As Double
            Dim s As String = Part(record, start, length).Replace(" ", "").Replace(",", "")
            Dim negative As Boolean = s.Contains("-")
            Dim n As Double
            Double.TryParse(s.Replace("-", ""), NumberStyles.Float, CultureInfo.InvariantCulture, n)
            Return If(negative, -n, n)
        End Function

        ''' <summary>A T holding the fields of record that have the same names (D_GL_CONTROL and D_GL_DETAIL share all).</summary>
        Friend Shared Function Copy(Of T As Structure)(record As ValueType) As T
            Dim r As ValueType = New T
            For Each f As Reflection.FieldInfo In GetType(T).GetFields()
                f.SetValue(r, record.GetType().GetField(f.Name).GetValue(record))
            Next
            Return CType(r, T)
        End Function

    End Class

    ''' <summary>A district in one fiscal year (XDS master file object, not a socket record).</summary>
    Public Structure DISTRICT
        Public No As String
        Public YrNo As String
        Public Name As String
        Public AcctTitle As String
        Public ActbalFlag As String
        Public AcctMask As String
        Public FundStart As Integer
        Public FundLength As Integer
        Public ObjectStart As Integer
        Public ObjectLength As Integer
        Public FyBegin As Date
        Public FyEnd As Date

        Public Sub New(init As String)
            No = "" : YrNo = "" : Name = "" : AcctTitle = "" : ActbalFlag = "" : AcctMask = ""
            FyBegin = TELTANORDateTimePicker2.ZERO_DATE
            FyEnd = TELTANORDateTimePicker2.ZERO_DATE
        End Sub
    End Structure

    ''' <summary>GL transaction header, 100 characters.</summary>
    Public Structure D_GL_HEADER
        Public RefDist As String
        Public RefYear As String
        Public TransCode As String
        Public No As String
        Public Dist As String
        Public Year As String
        Public Code As String
        Public Desc As String
        Public DateStamp As Date
        Public AppDate As Date
        Public AppOprId As String
        Public AppTime As Integer
        Public AuditDate As Date
        Public AuditId As String
        Public AuditTime As Integer

        Public Sub New(init As String)
            RefDist = "" : RefYear = "" : TransCode = "" : No = "" : Dist = "" : Year = "" : Code = "" : Desc = ""
            AppOprId = "" : AuditId = ""
            DateStamp = TELTANORDateTimePicker2.ZERO_DATE
            AppDate = TELTANORDateTimePicker2.ZERO_DATE
            AuditDate = TELTANORDateTimePicker2.ZERO_DATE
        End Sub

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return 100
        End Function

        Public Function FromString(s As String, serverDataType As String) As D_GL_HEADER
            Dim r As New D_GL_HEADER("Initialize")
            r.RefDist = RecordText.GetKey(s, 1, 2)
            r.RefYear = RecordText.GetKey(s, 3, 2)
            r.TransCode = RecordText.GetKey(s, 5, 2)
            r.No = RecordText.GetKey(s, 7, 6)
            r.Dist = RecordText.GetKey(s, 13, 2)
            r.Year = RecordText.GetKey(s, 15, 2)
            r.Code = RecordText.GetKey(s, 17, 2)
            r.Desc = RecordText.GetTxt(s, 19, 30)
            r.DateStamp = RecordText.GetDte(s, 49)
            r.AppDate = RecordText.GetDte(s, 57)
            r.AppOprId = RecordText.GetTxt(s, 65, 8)
            r.AppTime = RecordText.GetInt(s, 73, 6)
            r.AuditDate = RecordText.GetDte(s, 79)
            r.AuditId = RecordText.GetTxt(s, 87, 8)
            r.AuditTime = RecordText.GetInt(s, 95, 6)
            Return r
        End Function

        Public Function AsString(serverDataType As String) As String
            Return RecordText.Key(RefDist, 2) & RecordText.Key(RefYear, 2) & RecordText.Txt(TransCode, 2) &
                   RecordText.Key(No, 6) & RecordText.Key(Dist, 2) & RecordText.Key(Year, 2) & RecordText.Txt(Code, 2) &
                   RecordText.Txt(Desc, 30) & RecordText.Dte(DateStamp) & RecordText.Dte(AppDate) &
                   RecordText.Txt(AppOprId, 8) & RecordText.Int(AppTime, 6) & RecordText.Dte(AuditDate) &
                   RecordText.Txt(AuditId, 8) & RecordText.Int(AuditTime, 6)
        End Function
    End Structure

    ''' <summary>GL transaction detail (account) line, 129 characters.</summary>
    Public Structure D_GL_DETAIL
        Public RefDist As String
        Public RefYear As String
        Public TransCode As String
        Public No As String
        Public Code As String
        Public DiNo As String
        Public YrNo As String
        Public TransSeq As Integer
        Public Acctclass As String
        Public Amount As Double
        Public Desc As String
        Public ArFlag As String
        Public MiscFlag As String

        Public Sub New(init As String)
            RefDist = "" : RefYear = "" : TransCode = "" : No = "" : Code = "" : DiNo = "" : YrNo = ""
            Acctclass = "" : Desc = "" : ArFlag = "" : MiscFlag = ""
        End Sub

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return 129
        End Function

        Public Function FromString(s As String, serverDataType As String) As D_GL_DETAIL
            Dim r As New D_GL_DETAIL("Initialize")
            r.RefDist = RecordText.GetKey(s, 1, 2)
            r.RefYear = RecordText.GetKey(s, 3, 2)
            r.TransCode = RecordText.GetKey(s, 5, 2)
            r.No = RecordText.GetKey(s, 7, 6)
            r.Code = RecordText.GetKey(s, 13, 2)
            r.DiNo = RecordText.GetKey(s, 15, 2)
            r.YrNo = RecordText.GetKey(s, 17, 2)
            r.TransSeq = RecordText.GetInt(s, 19, 4)
            r.Acctclass = RecordText.GetTxt(s, 23, 60)
            r.Amount = RecordText.GetAmt(s, 83, 15)
            r.Desc = RecordText.GetTxt(s, 98, 30)
            r.ArFlag = RecordText.GetTxt(s, 128, 1)
            r.MiscFlag = RecordText.GetTxt(s, 129, 1)
            Return r
        End Function

        Public Function AsString(serverDataType As String) As String
            Return RecordText.Key(RefDist, 2) & RecordText.Key(RefYear, 2) & RecordText.Txt(TransCode, 2) &
                   RecordText.Key(No, 6) & RecordText.Txt(Code, 2) & RecordText.Key(DiNo, 2) & RecordText.Key(YrNo, 2) &
                   RecordText.Int(TransSeq, 4) & RecordText.Txt(Acctclass, 60) & RecordText.Amt(Amount) &
                   RecordText.Txt(Desc, 30) & RecordText.Txt(ArFlag, 1) & RecordText.Txt(MiscFlag, 1)
        End Function
    End Structure

    ''' <summary>GL transaction control (offset) line, 129 characters, laid out as D_GL_DETAIL.</summary>
    Public Structure D_GL_CONTROL
        Public RefDist As String
        Public RefYear As String
        Public TransCode As String
        Public No As String
        Public Code As String
        Public DiNo As String
        Public YrNo As String
        Public TransSeq As Integer
        Public Acctclass As String
        Public Amount As Double
        Public Desc As String
        Public ArFlag As String
        Public MiscFlag As String

        Public Sub New(init As String)
            RefDist = "" : RefYear = "" : TransCode = "" : No = "" : Code = "" : DiNo = "" : YrNo = ""
            Acctclass = "" : Desc = "" : ArFlag = "" : MiscFlag = ""
        End Sub

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return 129
        End Function

        Public Function FromString(s As String, serverDataType As String) As D_GL_CONTROL
            Return RecordText.Copy(Of D_GL_CONTROL)(New D_GL_DETAIL("Initialize").FromString(s, serverDataType))
        End Function

        Public Function AsString(serverDataType As String) As String
            Return RecordText.Copy(Of D_GL_DETAIL)(Me).AsString(serverDataType)
        End Function
    End Structure

    ''' <summary>Account balance posting, 87 characters.</summary>
    Public Structure BALANCE_POST
        Public DiNo As String
        Public Acctclass As String
        Public ExpAmount As Double
        Public RefNo As String
        Public RefType As String
        Public TransType As String

        Public Sub New(init As String)
            DiNo = "" : Acctclass = "" : RefNo = "" : RefType = "" : TransType = ""
        End Sub

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return 87
        End Function

        Public Function FromString(s As String, serverDataType As String) As BALANCE_POST
            Dim r As New BALANCE_POST("Initialize")
            r.DiNo = RecordText.GetKey(s, 1, 2)
            r.Acctclass = RecordText.GetTxt(s, 3, 60)
            r.ExpAmount = RecordText.GetAmt(s, 63, 15)
            r.RefNo = RecordText.GetKey(s, 78, 6)
            r.RefType = RecordText.GetKey(s, 84, 2)
            r.TransType = RecordText.GetKey(s, 86, 2)
            Return r
        End Function

        Public Function AsString(serverDataType As String) As String
            Return RecordText.Key(DiNo, 2) & RecordText.Txt(Acctclass, 60) & RecordText.Amt(ExpAmount) &
                   RecordText.Key(RefNo, 6) & RecordText.Txt(RefType, 2) & RecordText.Txt(TransType, 2)
        End Function
    End Structure

    ''' <summary>Program option record, 68 characters: district, program (right-aligned), data.</summary>
    Public Structure PROGRAM_OPTION
        Public District As String
        Public Program As String
        Public Data As String

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return 68
        End Function

        Public Function FromString(s As String, serverDataType As String) As PROGRAM_OPTION
            Dim r As New PROGRAM_OPTION
            r.District = RecordText.GetKey(s, 1, 2)
            r.Program = RecordText.GetKey(s, 3, 6)
            r.Data = RecordText.GetTxt(s, 9, 60)
            Return r
        End Function

        Public Function AsString(serverDataType As String) As String
            Return RecordText.Key(District, 2) & If(Program, "").Trim().PadLeft(6).Substring(0, 6) & RecordText.Txt(Data, 60)
        End Function
    End Structure

    ''' <summary>Object-code ranges that skip account validation, 16 characters.</summary>
    Public Structure CSSF_OPTION
        Public GlBeg As String
        Public GlEnd As String
        Public BenBeg As String
        Public BenEnd As String

        Public Sub New(init As String)
            GlBeg = "0000" : GlEnd = "0000" : BenBeg = "0000" : BenEnd = "0000"
        End Sub

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return 16
        End Function

        Public Function FromString(s As String, serverDataType As String) As CSSF_OPTION
            Dim r As New CSSF_OPTION(Nothing)
            r.GlBeg = Num4(s, 1)
            r.GlEnd = Num4(s, 5)
            r.BenBeg = Num4(s, 9)
            r.BenEnd = Num4(s, 13)
            Return r
        End Function

        Public Function AsString(serverDataType As String) As String
            Return RecordText.Key(GlBeg, 4) & RecordText.Key(GlEnd, 4) & RecordText.Key(BenBeg, 4) & RecordText.Key(BenEnd, 4)
        End Function

        ''' <summary>A 4-digit range bound; blank reads as "0000".</summary>
        Private Shared Function Num4(s As String, start As Integer) As String
            Return RecordText.GetInt(s, start, 4).ToString("0000", CultureInfo.InvariantCulture)
        End Function
    End Structure

End Namespace
