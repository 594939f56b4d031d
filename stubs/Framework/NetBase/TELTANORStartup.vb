' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.TELTANORStartup: fills the
' session from the command line and the stand-in store, connects the accounting (GL) socket and
' loads the user's settings.
Imports System.Text.RegularExpressions
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORStartup

        Private Shared _clientSocket As TELTANORSocketProxy

        ''' <summary>The GL socket made by SetupComms.</summary>
        Public Shared ReadOnly Property ClientSocket As TELTANORSocketProxy
            Get
                Return _clientSocket
            End Get
        End Property

        ''' <summary>Session values: USER, DIST, YEAR, SITE, SERVER and SID from the command line
        ''' (KEY=VALUE, any case), the rest from the user's row in the store.</summary>
        Public Shared Sub TELTANORStartUp(b As Boolean, i1 As Integer, i2 As Integer)
            Dim pairs As Dictionary(Of String, String) = TELTANORCommandLineParser.ProcessPairs()

            Dim user As String = Pair(pairs, "USER")
            If user = "" Then user = Environment.UserName
            TELTANORClass.UserName = user.ToUpperInvariant()

            Dim row As DataRow = StandIn.Services.UserRow(TELTANORClass.UserName)
            TELTANORClass.UserDiNo = TwoDigits(FirstOf(Pair(pairs, "DIST"), RowValue(row, "DiNo"), "01"))
            TELTANORClass.UserYear = TwoDigits(FirstOf(Pair(pairs, "YEAR"), RowValue(row, "YrNo"), CurrentFiscalYear()))
            TELTANORClass.UserSite = FirstOf(Pair(pairs, "SITE"), RowValue(row, "Site"), "")
            TELTANORClass.SessionID = FirstOf(Pair(pairs, "SID"), Process.GetCurrentProcess().Id.ToString(), "1")
            TELTANORClass.Server = FirstOf(Pair(pairs, "SERVER"), "localhost", "")
            TELTANORClass.ServerDate = Now.ToString("yyyyMMdd")
            TELTANORClass.ServerTime = Now.ToString("HHmmss")
            TELTANORGlobal.AddStatus(1, "Session started for " & TELTANORClass.UserName & ", district " &
                                     TELTANORClass.UserDiNo & ", year " & TELTANORClass.UserYear)
        End Sub

        ''' <summary>Nothing to connect to here: the control center is not part of the stand-in.</summary>
        Public Shared Sub SetupQCC()
        End Sub

        ''' <summary>Connects the GL socket; its replies go to the first registered socket callback.</summary>
        Public Sub SetupComms(taskInfo As ServerTaskInfo, app As String, modl As String)
            _clientSocket = New TELTANORSocketProxy("GL", taskInfo, TELTANORGlobal.FirstSocketCallBack)
            TELTANORGlobal.AddStatus(1, "Connected GL socket for " & app & "/" & modl & " on " & TELTANORClass.Server)
        End Sub

        ''' <summary>Loads the user's settings for (app, program); DoneGettingSettings follows from
        ''' the message queue.</summary>
        Public Shared Sub GetSettings(userName As String, app As String, program As String, task As String, x As Object, b1 As Boolean, b2 As Boolean)
            TELTANORGlobal.LoadUserSettings(userName, app, program)
            Dim entries As New List(Of QSSXDSProxy.SettingsEntryNET)
            For Each kv As KeyValuePair(Of String, String) In TELTANORGlobal.CurrentSettings
                Dim cut As Integer = kv.Key.IndexOf("|"c)
                entries.Add(New QSSXDSProxy.SettingsEntryNET With {
                    .Section = If(cut < 0, "", kv.Key.Substring(0, cut)),
                    .Key = If(cut < 0, kv.Key, kv.Key.Substring(cut + 1)),
                    .Value = kv.Value})
            Next
            Dim list As QSSXDSProxy.SettingsEntryNET() = entries.ToArray()
            Dim cb As MyXDSCallBack = TELTANORGlobal.XDSCallBack
            If cb IsNot Nothing Then Delivery.Post(Sub() cb.RaiseDoneGettingSettings(Nothing, list))
        End Sub

        Private Shared Function Pair(pairs As Dictionary(Of String, String), key As String) As String
            Dim value As String = Nothing
            If pairs.TryGetValue(key, value) AndAlso value IsNot Nothing Then Return value.Trim()
            Return ""
        End Function

        Private Shared Function RowValue(row As DataRow, column As String) As String
            If row Is Nothing OrElse Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)) Then Return ""
            Return CStr(row(column)).Trim()
        End Function

        Private Shared Function FirstOf(ParamArray values As String()) As String
            For Each v As String In values
                If Not String.IsNullOrEmpty(v) Then Return v
            Next
            Return ""
        End Function

        Private Shared Function TwoDigits(value As String) As String
            If value <> "" AndAlso value.All(AddressOf Char.IsDigit) Then Return value.PadLeft(2, "0"c)
            Return value
        End Function

        ''' <summary>The two-digit fiscal year (July to June, named after the year it ends in).</summary>
        Private Shared Function CurrentFiscalYear() As String
            Dim fy As Integer = If(Now.Month >= 7, Now.Year + 1, Now.Year)
            Return (fy Mod 100).ToString("00")
        End Function

    End Class

    ''' <summary>Gives the KEY=VALUE pairs of the last string parsed by TELTANORGlobal.ParseCmdLineString.</summary>
    Public Class TELTANORCommandLineParser

        Friend Shared LastPairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Shared Function GetCmdLineKeyPairs() As Dictionary(Of String, String)
            Dim pairs As New Dictionary(Of String, String)(LastPairs, StringComparer.OrdinalIgnoreCase)
            ' The server's port and session come from the command line, else from the string resources.
            For Each key As String In {"PORT", "SID"}
                If Not pairs.ContainsKey(key) Then pairs(key) = TELTANORGlobal.GetTELTANORStringRes(key)
            Next
            Return pairs
        End Function

        ''' <summary>Splits "KEY=VALUE" pairs separated by spaces or commas; a value runs up to the
        ''' next key, so "desc=Payroll transfers, user=X" keeps the space in the value.</summary>
        Friend Shared Function Parse(text As String) As Dictionary(Of String, String)
            Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If String.IsNullOrEmpty(text) Then Return result
            Dim keys As MatchCollection = Regex.Matches(text, "(?:^|[\s,])([^\s,=]+)=")
            For i As Integer = 0 To keys.Count - 1
                Dim start As Integer = keys(i).Index + keys(i).Length
                Dim finish As Integer = If(i + 1 < keys.Count, keys(i + 1).Index, text.Length)
                result(keys(i).Groups(1).Value) = text.Substring(start, finish - start).Trim().Trim(","c).Trim()
            Next
            Return result
        End Function

        ''' <summary>The pairs of this process's command line; CmdLineDictionary fills keys it lacks.</summary>
        Friend Shared Function ProcessPairs() As Dictionary(Of String, String)
            Dim args As String() = Environment.GetCommandLineArgs()
            Dim pairs As Dictionary(Of String, String) = Parse(String.Join(" ", args.Skip(1)))
            If TELTANORGlobal.CmdLineDictionary IsNot Nothing Then
                For Each kv As KeyValuePair(Of String, String) In TELTANORGlobal.CmdLineDictionary
                    If Not pairs.ContainsKey(kv.Key) Then pairs(kv.Key) = kv.Value
                Next
            End If
            Return pairs
        End Function

    End Class

End Namespace
