' Stand-in (not the real product) for the message delivery of TELTANORSystem.TELTANORNetBase: replies
' and XDS answers reach the client the way a socket's do, later, from the thread's message queue.
Imports System.Threading

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>Posts work to the message queue of the calling thread (through a hidden control
    ''' created on that thread), so it runs from the message loop or from Application.DoEvents.</summary>
    Friend NotInheritable Class Delivery

        <ThreadStatic> Private Shared _target As Control

        Private Sub New()
        End Sub

        Friend Shared Sub Post(work As Action)
            If _target Is Nothing OrElse _target.IsDisposed Then
                _target = New Control()
                Dim handle As IntPtr = _target.Handle ' creates the window on this thread
            End If
            _target.BeginInvoke(New Action(Sub() Run(work)))
        End Sub

        Private Shared Sub Run(work As Action)
            Try
                work()
            Catch ex As Exception
                TELTANORExceptionManager.LogException(ex, False)
                TELTANORGlobal.AddStatus(9, "Error while delivering a reply: " & ex.Message)
            End Try
        End Sub

    End Class

End Namespace
