' Stand-in (not the real product) for the callback classes of TELTANORSystem.TELTANORNetBase:
' MySocketCallBack, MyXDSCallBack, MyServerTimerCallBack and MyServerStatusCallBack.

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>Receives the replies of one socket.</summary>
    Public Class MySocketCallBack

        Public Enum CACHING_MODE
            NO_CACHING = 0
            CACHE_RECORDS = 1
        End Enum

        Public Event NotifyProcessCommand(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyReceiveComplete(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyServerTimeout(sender As Object)
        Public Event NotifyErrorInfo(sender As Object, ByRef lngErrorNum As Integer, strErrorInformation As String)

        Private ReadOnly _records As New List(Of String)

        Public Property Caching As CACHING_MODE = CACHING_MODE.NO_CACHING
        Public Property SuppressStatus As Boolean

        ''' <summary>The data collected in CACHE_RECORDS mode; element 0 is Nothing when none came.</summary>
        Public ReadOnly Property Records As String()
            Get
                If _records.Count = 0 Then Return New String() {Nothing}
                Return _records.ToArray()
            End Get
        End Property

        Public Sub ResetRecords()
            _records.Clear()
        End Sub

        Friend Sub AddRecord(info As String)
            _records.Add(info)
        End Sub

        Friend Sub RaiseProcessCommand(sender As Object, MH As TELTANORSocketProxy.MessageHeaderNET, info As String, status As TELTANORSocketProxy.ServerRequestStatus)
            RaiseEvent NotifyProcessCommand(sender, MH, info, status)
        End Sub

        Friend Sub RaiseReceiveComplete(sender As Object, MH As TELTANORSocketProxy.MessageHeaderNET, info As String, status As TELTANORSocketProxy.ServerRequestStatus)
            RaiseEvent NotifyReceiveComplete(sender, MH, info, status)
        End Sub

    End Class

    ''' <summary>Receives the answers of the XDS master-file and settings service.</summary>
    Public Class MyXDSCallBack

        Public Event DoneGettingMF(sender As Object)
        Public Event DoneGettingSettings(sender As Object, settingsEntry As QSSXDSProxy.SettingsEntryNET())

        Friend Sub RaiseDoneGettingMF(sender As Object)
            RaiseEvent DoneGettingMF(sender)
        End Sub

        Friend Sub RaiseDoneGettingSettings(sender As Object, entries As QSSXDSProxy.SettingsEntryNET())
            RaiseEvent DoneGettingSettings(sender, entries)
        End Sub

    End Class

    ''' <summary>The server timer's callback; the stand-in servers answer at once, so it never fires.</summary>
    Public Class MyServerTimerCallBack
    End Class

    ''' <summary>Progress notices of a server connection.</summary>
    Public Class MyServerStatusCallBack
        Public Event StartProgress(sender As Object)
        Public Event Progress(sender As Object, progress As Integer, MSG As String)
        Public Event CloseProgress(sender As Object)
    End Class

End Namespace
