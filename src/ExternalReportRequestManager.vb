''' <summary>
''' Handles a report request made by another program on the command line
''' (e.g. "input-file=TP0100, desc=Payroll transfers"): the report form runs instead of the main window.
''' </summary>
Public Class ExternalReportRequestManager

    ''' <summary>
    ''' True when the command line held a report request and its form was shown and closed; False
    ''' when there is no request (or no form for it), so the caller runs the main window.
    ''' </summary>
    Public Shared Function ProcessExternalReportRequest(cmdArgs() As String) As Boolean
        Dim RReq As ReportRequest = ReportRequest.Parse(cmdArgs)
        If RReq Is Nothing OrElse String.IsNullOrEmpty(RReq.RepName) Then Return False

        Select Case RReq.RepName
            Case "TP0100"
                Application.Run(New frmTP0100(Nothing, RReq))
                Return True
            Case Else
                Return False
        End Select
    End Function

End Class
