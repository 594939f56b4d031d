' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.GLLookupWrapper: the link to the
' separate GL account lookup program. Plain for now: the lookup program is not started, so no
' account comes back (AccountReturned stays Nothing).

Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class GLLookupWrapper

        Private Sub New()
        End Sub

        Public Shared DontReturnAcct As Boolean
        Public Shared SessionID As String
        Public Shared UserDI As String
        Public Shared UserYR As String
        Public Shared UserSite As String
        Public Shared DATAName As String
        ''' <summary>The account chosen in the lookup; Nothing until one is returned.</summary>
        Public Shared AccountReturned As String
        Private Shared _startAccount As String

        ''' <summary>0 when the lookup is free to use.</summary>
        Public Shared Function InitLookup() As Integer
            AccountReturned = Nothing
            Return 0
        End Function

        ''' <summary>Opens the lookup positioned at acct (Nothing = no account).</summary>
        Public Shared Sub ShowLookUp(acct As String)
            _startAccount = acct
            TELTANORGlobal.AddStatus(1, "Account lookup requested for district " & UserDI & ", year " & UserYR)
        End Sub

    End Class

End Namespace
