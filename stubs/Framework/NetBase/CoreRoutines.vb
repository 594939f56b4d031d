' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.CoreRoutines: fixed-length text,
' form captions, the development-mode check and year-month-day dates.
Imports System.Globalization
Imports TELTANORSystem.GUI.Controls

Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class CoreRoutines

        Private Sub New()
        End Sub

        ''' <summary>value cut or padded to length: padRight True left-justifies (pads on the right),
        ''' False right-justifies (pads on the left).</summary>
        Public Shared Function GetFixedLengthString(value As String, length As Integer, padChar As Char, padRight As Boolean) As String
            If value Is Nothing Then value = ""
            If length <= 0 Then Return ""
            If value.Length >= length Then Return value.Substring(0, length)
            Return If(padRight, value.PadRight(length, padChar), value.PadLeft(length, padChar))
        End Function

        ''' <summary>Sets the form's caption: "caption - district   suffix".</summary>
        Public Shared Sub SetupFormCaption(frm As Form, caption As String, district As String, Optional suffix As String = "")
            Dim text As String = If(caption, "").Trim()
            If Not String.IsNullOrWhiteSpace(district) Then text &= " - " & district.Trim()
            If Not String.IsNullOrWhiteSpace(suffix) Then text &= "   " & suffix.Trim()
            frm.Text = text
        End Sub

        Public Shared Function IsDevMode() As Boolean
            Return Debugger.IsAttached
        End Function

        ''' <summary>A "yyyyMMdd" (or "yyMMdd") date; ZERO_DATE when blank, zero or not a date.</summary>
        Public Shared Function DateFromYrMoDyStr(s As String) As Date
            Dim result As Date
            Dim text As String = If(s, "").Trim()
            If Date.TryParseExact(text, New String() {"yyyyMMdd", "yyMMdd"}, CultureInfo.InvariantCulture, DateTimeStyles.None, result) Then Return result
            Return TELTANORDateTimePicker2.ZERO_DATE
        End Function

    End Class

End Namespace
