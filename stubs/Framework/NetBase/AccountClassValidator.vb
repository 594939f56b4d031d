' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.AccountClassValidator: checks an
' account class against the stand-in store's chart of accounts.
Imports TELTANORSystem.Databases.GLDSYS

Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class AccountClassValidator

        Private Sub New()
        End Sub

        ''' <summary>The result of one check; ToString is the message for the user.</summary>
        Public Class AcctClassValidationInfo
            Private ReadOnly _message As String

            Friend Sub New(message As String)
                _message = If(message, "")
            End Sub

            Public ReadOnly Property IsValidAccount As Boolean
                Get
                    Return _message = ""
                End Get
            End Property

            Public Overrides Function ToString() As String
                Return _message
            End Function
        End Class

        ''' <summary>Checks acctClass (stored form) for the district's year.</summary>
        Public Shared Function GetAccountClassValidationInfo(socket As TELTANORSocketProxy, district As DISTRICT, year As String, acctClass As String, b As Boolean) As AcctClassValidationInfo
            Return New AcctClassValidationInfo(StandIn.Services.ValidateAccount(district.No, year, acctClass))
        End Function

    End Class

End Namespace
