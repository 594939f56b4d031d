' Stand-in (not the real product): the personnel (HR) server on the "EMPSOCKET" connection. It
' answers the employee search (HR 02/01) from the store's
' EMPLOYEE table: EMPLOYEE_SEARCH_SPEC in, 297-character EMP_DATA records out.
Namespace StandIn

    Public Module Personnel

        Private Const EmpRecordSize As Integer = 297

        ''' <summary>Answers one command of the personnel socket.</summary>
        Friend Sub Handle(req As ServerRequest, out As List(Of ServerReply))
            If req.Cmd & "/" & req.Opt = "02/01" Then
                EmployeeSearch(req, out)
            Else
                Reply(req, out, "04", "Command " & req.Cmd & "/" & req.Opt & " is not supported by the stand-in personnel server.")
            End If
        End Sub

        ''' <summary>02/01: the district's employees matching the SSN pattern ("?" = any digit),
        ''' the external reference, or the start of the (or the former) last name; terminated ones
        ''' only with term flag "I" (both) or "O" (terminated only).</summary>
        Private Sub EmployeeSearch(req As ServerRequest, out As List(Of ServerReply))
            Dim p As String = Payload(req, 49)
            Dim district As String = Dist2(Mid(p, 2, 2)), category As String = UCase(Mid(p, 4, 2))
            Dim value As String = Mid(p, 6, 40).Trim(), termFlag As String = UCase(Mid(p, 46, 1))
            Dim recs As New List(Of String)
            For Each e As DataRow In TableRows("EMPLOYEE").Where(Function(r) Col(r, "District") = district)
                Dim terminated As Boolean = SameText(Col(e, "TermFlag"), "Y")
                If terminated AndAlso termFlag <> "I" AndAlso termFlag <> "O" Then Continue For
                If Not terminated AndAlso termFlag = "O" Then Continue For
                If Not Matches(e, category, value) Then Continue For
                recs.Add(EmployeeRecord(e))
            Next
            RecordsThenDone(req, out, recs, EmpRecordSize, Integer.MaxValue)
        End Sub

        Private Function Matches(e As DataRow, category As String, value As String) As Boolean
            Select Case category
                Case "SS"
                    Dim ssn As String = Num(Col(e, "Ssn"), 9), pattern As String = value.PadRight(9, "?"c)
                    Return Enumerable.Range(0, 9).All(Function(i) pattern(i) = "?"c OrElse pattern(i) = ssn(i))
                Case "ER"
                    Return value <> "" AndAlso Num(Col(e, "ExtRef"), 6) = Num(value, 6)
                Case "FN"
                    Return value <> "" AndAlso Col(e, "FirstName").StartsWith(value, StringComparison.OrdinalIgnoreCase)
                Case Else
                    Return value <> "" AndAlso (Col(e, "LastName").StartsWith(value, StringComparison.OrdinalIgnoreCase) OrElse
                                                Col(e, "HistLastName").StartsWith(value, StringComparison.OrdinalIgnoreCase))
            End Select
        End Function

        ''' <summary>EMP_DATA, 297 characters.</summary>
        Private Function EmployeeRecord(e As DataRow) As String
            Return Num(Col(e, "District"), 2) & " " & Num(Col(e, "Ssn"), 9) & Txt(Col(e, "ExtRef"), 6) &
                Txt(Col(e, "LastName"), 30) & Txt(Col(e, "FirstName"), 30) & Txt(Col(e, "MiddleName"), 30) & Txt(Col(e, "PreferredName"), 30) &
                Txt(Col(e, "HistLastName"), 30) & Txt(Col(e, "HistFirstName"), 30) & Txt(Col(e, "HistMiddleName"), 30) &
                Txt(Col(e, "EmpType"), 2) & Txt(Col(e, "TermFlag"), 1) & Dt8(Col(e, "TermDate")) & Txt(Col(e, "TermReason"), 2) &
                Txt(Col(e, "Gender"), 1) & Txt(Col(e, "WorkLocation"), 4) & Txt(Col(e, "WorkArea"), 3) & Txt(Col(e, "WorkNumber"), 7) &
                Txt(Col(e, "WorkExt"), 10) & Txt(Col(e, "BargainingUnit"), 2) & Txt(Col(e, "ReportCode"), 2) & Txt(Col(e, "LeaveGroup"), 2) &
                Txt(Col(e, "SeidFlag"), 1) & Txt(Col(e, "Seid"), 10) & Txt(Col(e, "OkRehire"), 1) & Txt(Col(e, "OkPay"), 1) & Txt("", 12)
        End Function

    End Module

End Namespace
