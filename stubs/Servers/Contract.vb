' Stand-in (not the real product): the contract between the stand-in framework's socket proxy and
' XDS calls (stubs/Framework) and the stand-in servers (stubs/Servers), which run in the same process.
Namespace StandIn

    ''' <summary>One command as the stand-in socket proxy hands it to a stand-in server.</summary>
    Public Class ServerRequest
        Public Socket As String          ' "GL" (the client socket), "EMPSOCKET" (HR) or "RFSOCKET" (RF)
        Public App As String             ' TaskInfo.Task_App, e.g. "GLD", "GL01", "HRE", "QCC"
        Public ModuleName As String      ' TaskInfo.Task_Module
        Public Task As String            ' TaskInfo.Task_Task
        Public Cmd As String
        Public Opt As String
        Public SubOpt As String
        Public Flag As String
        Public Data As String
        Public FileName As String        ' constructor B only (update streams), else Nothing
        Public RecordName As String
        Public RecordSize As Integer
        Public RecordCount As Integer
        Public UserName As String        ' the session's user
    End Class

    ''' <summary>One reply message; the proxy raises it as MessageHeaderNET + strInfo.</summary>
    Public Class ServerReply
        Public Cmd As String
        Public Opt As String
        Public Status As String
        Public RecSize As Integer
        Public NumRecs As Integer
        Public Info As String

        Public Sub New(cmd As String, opt As String, status As String, info As String, Optional recSize As Integer = 0, Optional numRecs As Integer = 0)
            Me.Cmd = cmd : Me.Opt = opt : Me.Status = status : Me.Info = info
            Me.RecSize = recSize : Me.NumRecs = numRecs
        End Sub
    End Class

End Namespace
