' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.QSSXDSProxy: the XDS
' master-file and security service, answered from the stand-in store.

Namespace TELTANORSystem.TELTANORNetBase

    Public Class QSSXDSProxy

        ''' <summary>One saved user setting.</summary>
        Public Structure SettingsEntryNET
            Public Section As String
            Public Key As String
            Public Value As String
        End Structure

        Private Shared ReadOnly _requestedMF As New List(Of String)
        Private Shared _securityApp As String = ""
        Private Shared _securityModule As String = ""

        ''' <summary>Queues a master file (e.g. "GLDSYS.DISTRICT") for the next GetRequestedMF.</summary>
        Public Shared Sub ADDMF(mfName As String, key As String)
            _requestedMF.Add(mfName)
        End Sub

        ''' <summary>Fetches the queued master files; DoneGettingMF follows from the message queue.
        ''' The data itself is read by ReturnMFAsDataTable.</summary>
        Public Shared Sub GetRequestedMF()
            TELTANORGlobal.AddStatus(1, "XDS master files requested: " & String.Join(", ", _requestedMF))
            _requestedMF.Clear()
            Dim cb As MyXDSCallBack = TELTANORGlobal.XDSCallBack
            If cb IsNot Nothing Then Delivery.Post(Sub() cb.RaiseDoneGettingMF(Nothing))
        End Sub

        Public Shared Sub SecurityRequestForModule(app As String, modl As String)
            _securityApp = app
            _securityModule = modl
        End Sub

        Public Shared Sub SecurityRetrieveForModule(app As String, modl As String, b1 As Boolean, b2 As Boolean)
            _securityApp = app
            _securityModule = modl
        End Sub

        ''' <summary>The user's access flag for (app, module), e.g. "U" or "R"; "" when none.</summary>
        Public Shared Function SecurityRetrieveAccessFlag(app As String, modl As String, task As String, b As Boolean) As String
            Return If(StandIn.Services.ModuleAccessFlag(TELTANORClass.UserName, app, modl), "")
        End Function

    End Class

End Namespace
