' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy: hands each
' command to the stand-in servers in this process and raises the replies on the socket's callback
' later, from the message queue, as a real socket connection would.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORSocketProxy

        ''' <summary>The header of one reply message.</summary>
        Public Structure MessageHeaderNET
            Public strCmd As String
            Public strOption As String
            Public strSubOption As String
            Public strStatus As String
            Public strRec_Size As String
            Public strNum_Recs As String
        End Structure

        Public Enum ServerRequestStatus
            REQUEST_COMPLETE = 0
            REQUEST_IN_PROGRESS = 1
            REQUEST_FAILED = 2
        End Enum

        Private ReadOnly _socketName As String
        Private ReadOnly _callBack As MySocketCallBack

        Public Property TaskInfo As ServerTaskInfo
        Public Property CommandInfo As ServerCommandInfo

        Public ReadOnly Property ServerDataType As String
            Get
                Return "STANDIN"
            End Get
        End Property

        Friend Sub New(socketName As String, taskInfo As ServerTaskInfo, callBack As MySocketCallBack)
            _socketName = socketName
            Me.TaskInfo = taskInfo
            _callBack = callBack
        End Sub

        ''' <summary>Connects an extra socket ("EMPSOCKET", "RFSOCKET") whose replies go to callBack.</summary>
        Public Shared Function GetAdditionalSocket(socketName As String, taskInfo As ServerTaskInfo, ipAddress As String, port As String, callBack As MySocketCallBack) As TELTANORSocketProxy
            TELTANORGlobal.AddStatus(1, "Connected " & socketName & " to " & ipAddress & ":" & port)
            Return New TELTANORSocketProxy(socketName, taskInfo, callBack)
        End Function

        Public Sub SendCommand(commandInfo As ServerCommandInfo)
            SendCommand(commandInfo.TaskInfo, commandInfo)
        End Sub

        Public Sub SendCommand(taskInfo As ServerTaskInfo, commandInfo As ServerCommandInfo)
            Dim req As New StandIn.ServerRequest With {
                .Socket = _socketName,
                .App = taskInfo.Task_App, .ModuleName = taskInfo.Task_Module, .Task = taskInfo.Task_Task,
                .Cmd = commandInfo.Cmd, .Opt = commandInfo.Opt, .SubOpt = commandInfo.SubOpt,
                .Flag = commandInfo.Flag, .Data = commandInfo.Data,
                .FileName = commandInfo.FileName, .RecordName = commandInfo.RecordName,
                .RecordSize = commandInfo.RecordSize, .RecordCount = commandInfo.RecordCount,
                .UserName = TELTANORClass.UserName}

            Dim quiet As Boolean = _callBack Is Nothing OrElse _callBack.SuppressStatus
            If Not quiet Then
                TELTANORGlobal.AddStatus(1, _socketName & " request " & req.Cmd & "/" & req.Opt & "/" & req.SubOpt &
                                         " (" & req.App & "/" & req.ModuleName & "/" & req.Task & ")")
            End If
            TELTANORClass.ServerDate = Now.ToString("yyyyMMdd")
            TELTANORClass.ServerTime = Now.ToString("HHmmss")

            Dim replies As List(Of StandIn.ServerReply)
            Try
                replies = StandIn.Servers.Handle(req)
            Catch ex As Exception
                TELTANORExceptionManager.LogException(ex, False)
                replies = New List(Of StandIn.ServerReply) From {
                    New StandIn.ServerReply(req.Cmd, req.Opt, "04", "Server error: " & ex.Message)}
            End Try
            If replies Is Nothing OrElse replies.Count = 0 OrElse _callBack Is Nothing Then Exit Sub

            Dim mode As MySocketCallBack.CACHING_MODE = _callBack.Caching
            For i As Integer = 0 To replies.Count - 1
                Dim reply As StandIn.ServerReply = replies(i)
                Dim isLast As Boolean = (i = replies.Count - 1)
                Delivery.Post(Sub() Deliver(reply, req.SubOpt, isLast, mode, quiet))
            Next
        End Sub

        Private Sub Deliver(reply As StandIn.ServerReply, subOption As String, isLast As Boolean, mode As MySocketCallBack.CACHING_MODE, quiet As Boolean)
            Dim MH As New MessageHeaderNET With {
                .strCmd = reply.Cmd, .strOption = reply.Opt, .strSubOption = subOption,
                .strStatus = reply.Status, .strRec_Size = reply.RecSize.ToString(), .strNum_Recs = reply.NumRecs.ToString()}
            Dim info As String = If(reply.Info, "")
            Dim status As ServerRequestStatus
            Select Case reply.Status
                Case "00", "03" : status = ServerRequestStatus.REQUEST_COMPLETE
                Case "01", "02" : status = ServerRequestStatus.REQUEST_IN_PROGRESS
                Case Else : status = ServerRequestStatus.REQUEST_FAILED
            End Select
            If Not quiet Then
                TELTANORGlobal.AddStatus(1, _socketName & " reply " & MH.strCmd & "/" & MH.strOption & " status " & MH.strStatus &
                                         " (" & MH.strNum_Recs & " x " & MH.strRec_Size & ")")
            End If

            If mode = MySocketCallBack.CACHING_MODE.NO_CACHING Then
                _callBack.RaiseProcessCommand(Me, MH, info, status)
            Else
                If reply.Status = "02" Then _callBack.AddRecord(info)
                If isLast Then _callBack.RaiseReceiveComplete(Me, MH, info, status)
            End If
        End Sub

    End Class

End Namespace
