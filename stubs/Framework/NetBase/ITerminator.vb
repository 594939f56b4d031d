' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.ITerminator: what the framework
' calls to end the application.

Namespace TELTANORSystem.TELTANORNetBase

    Public Interface ITerminator
        Sub TerminateApplication(sender As Object, reason As String)
    End Interface

End Namespace
