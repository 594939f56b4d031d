' Stand-in (not the real product) for the Module TELTANORSystem.TELTANORNetBase.TELTANORClass: the
' session values (user, district, year, site, session, server, server date and time) and the
' user's security (USERSEC) records.

Namespace TELTANORSystem.TELTANORNetBase

    Public Module TELTANORClass

        Public UserDiNo As String = ""
        Public UserYear As String = ""
        Public UserSite As String = ""
        Public UserName As String = ""
        Public SessionID As String = ""
        Public Server As String = ""
        ''' <summary>yyyyMMdd</summary>
        Public ServerDate As String = ""
        ''' <summary>HHmmss</summary>
        Public ServerTime As String = ""

        Private _mainForm As Form

        ''' <summary>length characters from start (1-based) of the user's USERSEC record id, space padded.</summary>
        Public Function ProcessRequestForUSERSEC(id As String, start As Integer, length As Integer) As String
            Dim record As String = If(StandIn.Services.UserSecurity(UserName, id), "")
            Return Mid(record.PadRight(start + length - 1), start, length)
        End Function

        Public Sub RegisterMainForm(frm As Form)
            _mainForm = frm
        End Sub

        ''' <summary>Nothing to disconnect from: the control center is not part of the stand-in.</summary>
        Public Sub TELTANORCloseQCC()
            TELTANORGlobal.AddStatus(1, "Session closed for " & UserName)
        End Sub

    End Module

End Namespace
