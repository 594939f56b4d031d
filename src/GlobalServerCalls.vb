' Runs the general-ledger program's request/response exchanges with the server over one shared
' socket proxy and callback object held by EntryPoint. Each public call waits until
' EntryPoint.IsProcessing is clear, sets it, configures caching on EntryPoint.GLSCB, attaches a
' reply handler plus HandleTimeout, sends a fixed command/option pair, then pumps the message loop
' until a handler or the timeout clears the flag. Handlers write into shared fields (holdDBError,
' hadDBError, numOfRecsReturned and per-call result fields), and the caller copies those into its
' request object after detaching the handlers. Because all calls share these fields and the one
' flag, only one request can be in flight at a time. The nested data classes serialize request
' parameters into the fixed-width or pipe-delimited strings that the calls send.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.GLDSYS

Public NotInheritable Class GlobalServerCalls

    ''' <summary>
    ''' Holds the proxy only between setting its task/command info and sending; each call sets it
    ''' back to Nothing right after SendCommand.
    ''' </summary>
    Private Shared mySocket As TELTANORSocketProxy
    ''' <summary>
    ''' Index of the last record stored by a handler; calls reset it to -1 so the first increment
    ''' puts the first record at index 0.
    ''' </summary>
    Private Shared numOfRecsReturned As Integer
    ''' <summary>
    ''' Server error text from the last failed reply; reset to empty at the start of each call
    ''' before any handler can run.
    ''' </summary>
    Private Shared holdDBError As String = ""
    ''' <summary>
    ''' Set True by a handler when a reply's status is not one of the success cases; most calls
    ''' return it directly, DeleteTransfer returns its negation.
    ''' </summary>
    Private Shared hadDBError As Boolean = False

#Region "Program Option Record"

    ''' <summary>
    ''' Fetches program option records for the district and program in holdData, fills
    ''' holdData.Records and DBError, and returns True when the server reported an error. Records
    ''' stay Nothing if no usable reply arrived or on timeout.
    ''' </summary>
    Friend Shared Function GetProgamOptionRecord(ByVal holdData As ProgamOptionData) As Boolean

        ' Results must be cleared before sending, because the handler only writes on success and a
        ' timeout leaves these values untouched.
        holdProgOptionRecs = Nothing
        holdDBError = ""
        hadDBError = False
        numOfRecsReturned = -1
        Dim pData As String
        pData = holdData.ToString()
        ' Waits for any other request to finish; DoEvents keeps the UI and socket callbacks
        ' running while it spins.
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        EntryPoint.IsProcessing = True
        ' Whole-reply mode: GLSCB collects the records and NotifyReceiveComplete fires once, so
        ' the handler reads GLSCB.Records instead of per-message data.
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint.GLSCB.ResetRecords()
        EntryPoint.GLSCB.SuppressStatus = True
        ' Handlers must be attached before SendCommand so a fast reply is not missed.
        AddHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetProgOptionRecord
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        mySocket = EntryPoint.GLSocketProxy
        mySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        mySocket.CommandInfo = New ServerCommandInfo(mySocket.TaskInfo, "09", "04", "00", "N", pData)
        mySocket.SendCommand(mySocket.TaskInfo, mySocket.CommandInfo)
        mySocket = Nothing
        ' Blocks here until ProcessGetProgOptionRecord or HandleTimeout clears IsProcessing.
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        ' Detached after every call so the next request's reply is not also handled by this
        ' handler; a timeout may already have removed it.
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetProgOptionRecord
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        Catch myException As Exception

        End Try
        ' Copies the shared results into the caller's object; holdProgOptionRecs is a shared
        ' field, so the array is replaced on the next call.
        holdData.Records = holdProgOptionRecs
        holdData.DBError = holdDBError
        Return hadDBError

    End Function

    ''' <summary>
    ''' Completion handler for command 09 option 04. On status 03 it turns each cached record into a
    ''' PROGRAM_OPTION; any other status stores strInfo as the error. Replies for other commands are
    ''' ignored and leave the busy flag set.
    ''' </summary>
    Private Shared Sub ProcessGetProgOptionRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "09" And MH.strOption = "04" Then
            Dim theRecords As String() = EntryPoint.GLSCB.Records
            ' An empty cache means nothing was received; the flag is cleared so the caller stops
            ' waiting, with the result left as Nothing.
            If theRecords(LBound(theRecords)) Is Nothing Then
                EntryPoint.IsProcessing = False
                Exit Sub
            End If
            ' SplitRecords, given the header's record size, supplies the individual records; the
            ' header's size is used rather than the structure size because a record may carry more
            ' than the structure.
            Dim records As String() = SplitRecords(theRecords, MH.strRec_Size)
            Try
                ' Statuses 04, 05 and any other value are handled the same way; only 03 is parsed.
                Select Case MH.strStatus
                    Case "03"
                        ' Only the first rsize characters of a record are parsed, so trailing data
                        ' beyond the structure is ignored.
                        Dim rsize As Integer = PROGRAM_OPTION.GetSize(EntryPoint.GLSocketProxy.ServerDataType)
                        ' Sized to match records, so indexes 0..UBound line up with
                        ' numOfRecsReturned after its increments from -1.
                        ReDim holdProgOptionRecs(UBound(records))
                        For i As Integer = 0 To UBound(records)
                            numOfRecsReturned += 1
                            Dim tempBlock As PROGRAM_OPTION = New PROGRAM_OPTION
                            ' FromString returns the filled structure, which replaces the blank
                            ' instance; the data type of the server connection decides the layout.
                            tempBlock = tempBlock.FromString(Mid(records(i), 1, rsize), EntryPoint.GLSocketProxy.ServerDataType)
                            holdProgOptionRecs(numOfRecsReturned) = tempBlock
                        Next
                    Case "04"
                        hadDBError = True
                        holdDBError = strInfo
                    Case "05"
                        hadDBError = True
                        holdDBError = strInfo
                    Case Else
                        hadDBError = True
                        holdDBError = strInfo
                End Select
            Catch ex As Exception
            End Try
            EntryPoint.IsProcessing = False
        End If

    End Sub

    ''' <summary>
    ''' Result buffer written by ProcessGetProgOptionRecord and read once by GetProgamOptionRecord.
    ''' </summary>
    Private Shared holdProgOptionRecs As PROGRAM_OPTION() = Nothing

#End Region

#Region "GL Header Record"

    ''' <summary>
    ''' Searches GL header records with the criteria in holdData's pipe-delimited string, filling
    ''' Records, WarrantNumbers and DBError; returns True on a server error. Records and
    ''' WarrantNumbers are parallel arrays with the same index per record.
    ''' </summary>
    Friend Shared Function GetGLHeaderRecords(ByRef holdData As GLHeaderRecordData) As Boolean

        ' Both result arrays are cleared so a failed or timed-out call does not return the
        ' previous search's rows.
        holdGLHeaderRecs = Nothing
        holdGLWarrs = Nothing
        holdDBError = ""
        hadDBError = False
        numOfRecsReturned = -1
        Dim pData As String
        pData = holdData.ToString()
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        EntryPoint.IsProcessing = True
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint.GLSCB.ResetRecords()
        EntryPoint.GLSCB.SuppressStatus = True
        AddHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetGLHeaderRecords
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        mySocket = EntryPoint.GLSocketProxy
        mySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        mySocket.CommandInfo = New ServerCommandInfo(mySocket.TaskInfo, "27", "06", "00", "N", pData)
        mySocket.SendCommand(mySocket.TaskInfo, mySocket.CommandInfo)
        mySocket = Nothing
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetGLHeaderRecords
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        Catch myException As Exception

        End Try
        ' These assignments replace the caller's arrays even when the search failed, leaving them
        ' Nothing.
        holdData.Records = holdGLHeaderRecs
        holdData.WarrantNumbers = holdGLWarrs
        holdData.DBError = holdDBError
        Return hadDBError

    End Function

    ''' <summary>
    ''' Completion handler for command 27 option 06. On status 03 it builds a D_GL_HEADER from each
    ''' record's leading bytes and keeps the record's last eight characters as its warrant number.
    ''' </summary>
    Private Shared Sub ProcessGetGLHeaderRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)


        If MH.strCmd = "27" And MH.strOption = "06" Then
            Dim theRecords As String() = EntryPoint.GLSCB.Records
            If theRecords(LBound(theRecords)) Is Nothing Then
                EntryPoint.IsProcessing = False
                Exit Sub
            End If
            Dim records As String() = SplitRecords(theRecords, MH.strRec_Size)
            Try
                Select Case MH.strStatus
                    Case "03"
                        Dim rsize As Integer = D_GL_HEADER.GetSize(EntryPoint.GLSocketProxy.ServerDataType)
                        ' Both arrays get the same bounds so warrant i always belongs to header i.
                        ReDim holdGLHeaderRecs(UBound(records))
                        ReDim holdGLWarrs(UBound(records))
                        For i As Integer = 0 To UBound(records)
                            numOfRecsReturned += 1
                            Dim tempBlock As D_GL_HEADER = New D_GL_HEADER
                            tempBlock = tempBlock.FromString(Mid(records(i), 1, rsize), EntryPoint.GLSocketProxy.ServerDataType)
                            holdGLHeaderRecs(numOfRecsReturned) = tempBlock
                            ' Takes the last 8 characters of the record: with a record size of
                            ' 200, Mid starts at 193 and reads positions 193 to 200.
                            holdGLWarrs(numOfRecsReturned) = Mid(records(i), CInt(MH.strRec_Size) - 7, 8)
                        Next

                    Case "04"
                        hadDBError = True
                        holdDBError = strInfo

                    Case "05"
                        hadDBError = True
                        holdDBError = strInfo

                    Case Else
                        hadDBError = True
                        holdDBError = strInfo

                End Select
            Catch ex As Exception
            End Try
            EntryPoint.IsProcessing = False
        End If

    End Sub

    ''' <summary>
    ''' Parallel result buffers for GetGLHeaderRecords, index-aligned by numOfRecsReturned.
    ''' </summary>
    Private Shared holdGLHeaderRecs As D_GL_HEADER() = Nothing
    Private Shared holdGLWarrs As String() = Nothing

#End Region

#Region "Notes"

    ''' <summary>
    ''' Asks whether any of three type/reference pairs have notes and stores one flag per pair in
    ''' holdData. Returns True if the server reported an error.
    ''' </summary>
    Friend Shared Function CheckForNotes(ByRef holdData As CheckForNotesData) As Boolean

        ' The handler only ever sets these flags True, so they must start False for each call.
        holdNotes1 = False
        holdNotes2 = False
        holdNotes3 = False
        holdDBError = ""
        hadDBError = False
        numOfRecsReturned = -1
        Dim pData As String
        pData = holdData.ToString()
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        EntryPoint.IsProcessing = True
        ' Per-message mode: NotifyProcessCommand fires for each message, so the handler tracks
        ' statuses 01, 02 and 03 itself.
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint.GLSCB.ResetRecords()
        EntryPoint.GLSCB.SuppressStatus = False
        ' This call uses NotifyProcessCommand, unlike the record fetches, so the matching
        ' RemoveHandler below must name the same event.
        AddHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessCheckForNotes
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        mySocket = EntryPoint.GLSocketProxy
        ' Task name differs from the record fetches; the reply still comes through the same GLSCB
        ' events.
        mySocket.TaskInfo = New ServerTaskInfo("GLD", "GLPXCM", "GENERAL")
        mySocket.CommandInfo = New ServerCommandInfo(mySocket.TaskInfo, "06", "01", "00", "N", pData)
        mySocket.SendCommand(mySocket.TaskInfo, mySocket.CommandInfo)
        mySocket = Nothing
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessCheckForNotes
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        Catch myException As Exception

        End Try
        ' No DBError is copied back here; the error text stays only in holdDBError.
        holdData.Type1HasNotes = holdNotes1
        holdData.Type2HasNotes = holdNotes2
        holdData.Type3HasNotes = holdNotes3
        Return hadDBError

    End Function

    ''' <summary>
    ''' Per-message handler for command 06 option 01. Status 01 keeps the call waiting, 02 carries
    ''' the flags, 03 ends it, and every other status ends it with an error.
    ''' </summary>
    Private Shared Sub ProcessCheckForNotes(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "06" And MH.strOption = "01" Then
            Try
                Select Case MH.strStatus
                    Case "01"
                        EntryPoint.IsProcessing = True
                    Case "02"
                        ' Characters 1 to 3 of strInfo map to pairs 1 to 3; "YNY" sets flags 1 and
                        ' 3. A short strInfo makes Mid return an empty string, so those flags stay
                        ' False.
                        If Mid(strInfo, 1, 1) = "Y" Then
                            holdNotes1 = True
                        End If
                        If Mid(strInfo, 2, 1) = "Y" Then
                            holdNotes2 = True
                        End If
                        If Mid(strInfo, 3, 1) = "Y" Then
                            holdNotes3 = True
                        End If
                    Case "03"
                        EntryPoint.IsProcessing = False
                    Case "04"
                        EntryPoint.IsProcessing = False
                        hadDBError = True
                        holdDBError = strInfo
                    Case "05"
                        EntryPoint.IsProcessing = False
                        hadDBError = True
                        holdDBError = strInfo
                    Case Else
                        EntryPoint.IsProcessing = False
                        hadDBError = True
                        holdDBError = strInfo
                End Select

            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Flags for pairs 1 to 3, written by ProcessCheckForNotes and copied out by CheckForNotes.
    ''' </summary>
    Private Shared holdNotes1 As Boolean = False
    Private Shared holdNotes2 As Boolean = False
    Private Shared holdNotes3 As Boolean = False


#End Region

#Region "Resolve Acct Class"

    ''' <summary>
    ''' Result of the last lookup; Nothing until a matching reply with status 00 and enough data
    ''' arrives.
    ''' </summary>
    Private Shared _getResolvedAcctClassFromPseudoCodeResult As String

    ''' <summary>
    ''' Resolves a pseudo code to an account class for a district and fiscal year and returns the
    ''' trimmed text, or Nothing when the server reply is missing, short or not status 00. Unlike
    ''' the other calls it reports no error flag.
    ''' </summary>
    Public Shared Function GetResolvedAcctClassFromPseudoCode(dist As String, Fullfy As String, pseudoCode As String) As String
        ' Request is the district in two characters, the last two digits of the four-digit year
        ' (so a CCYY year becomes YY), and the pseudo code in twelve characters.
        Dim localpData As String = CoreRoutines.GetFixedLengthString(dist, 2, "0"c, False) & getFullYear(Fullfy).Substring(2, 2) & CoreRoutines.GetFixedLengthString(pseudoCode, 12, " "c, True)
        While EntryPoint.IsProcessing
            Application.DoEvents()
        End While
        EntryPoint.IsProcessing = True
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint.GLSCB.ResetRecords()
        EntryPoint.GLSCB.SuppressStatus = False
        AddHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetResolvedAcctClassFromPseudoCode
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Cleared before sending so a timeout or failed reply returns Nothing rather than the
        ' previous lookup.
        _getResolvedAcctClassFromPseudoCodeResult = Nothing
        Dim taskInfo As New ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' Sends through EntryPoint.GLSocketProxy directly with local task info instead of the
        ' shared mySocket field.
        EntryPoint.GLSocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "18", "03", "00", "N", localpData))
        While EntryPoint.IsProcessing
            Application.DoEvents()
        End While
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetResolvedAcctClassFromPseudoCode
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _getResolvedAcctClassFromPseudoCodeResult
    End Function

    ''' <summary>
    ''' Completion handler for command 18 option 03; it clears the busy flag for every matching
    ''' reply, whatever its status.
    ''' </summary>
    Private Shared Sub ProcessGetResolvedAcctClassFromPseudoCode(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "18" And MH.strOption = "03" Then
            ' Requires at least 28 characters, so both Substring offsets below stay inside the
            ' string.
            If MH.strStatus = "00" AndAlso
             Not String.IsNullOrEmpty(strInfo) AndAlso
                strInfo.Length >= 28 Then
                ' The result's starting offset depends on the server data type: index 27 for
                ' "QDBI", 24 otherwise; the rest of the reply is trimmed and returned.
                If EntryPoint.GLSocketProxy.ServerDataType = "QDBI" Then
                    _getResolvedAcctClassFromPseudoCodeResult = Trim(strInfo.Substring(27))
                Else
                    _getResolvedAcctClassFromPseudoCodeResult = Trim(strInfo.Substring(24))
                End If
            End If
            EntryPoint.IsProcessing = False
        End If
    End Sub


#End Region

#Region "GetCSSFOptionRecord"

    ''' <summary>
    ''' Fetches the CSSF option record once and returns the same object on every later call. The
    ''' request goes through SearchSocket while the reply is still handled through
    ''' EntryPoint.GLSCB's events.
    ''' </summary>
    Public Shared Function GetCSSFOptionRecord(ByRef SearchSocket As TELTANORSocketProxy) As CSSFOptionRecord
        ' Static local survives across calls; it is set before the request, so later calls return
        ' whatever the first call stored, including Nothing if that call received no record.
        Static haveRecord As Boolean = False
        If haveRecord Then
            Return _getCSSFOptionRecordResult
        End If
        haveRecord = True
        Dim pData As String = ""

        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop

        EntryPoint.IsProcessing = True
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint.GLSCB.ResetRecords()
        EntryPoint.GLSCB.SuppressStatus = True
        AddHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetCSSFOptionRecord
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _getCSSFOptionRecordResult = Nothing
        Dim taskInfo As New ServerTaskInfo("GLD", "AP", "GENERAL")
        ' Sends an empty data string; the record depends only on the command and task.
        SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "10", "03", "00", "N", pData))

        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop

        ' Both handlers are removed in one Try; if the first RemoveHandler throws, the second is
        ' skipped.
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetCSSFOptionRecord
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch e As Exception

        End Try

        Return _getCSSFOptionRecordResult

    End Function

    ''' <summary>
    ''' Cached result shared by all calls of GetCSSFOptionRecord.
    ''' </summary>
    Private Shared _getCSSFOptionRecordResult As CSSFOptionRecord

    ''' <summary>
    ''' Completion handler for command 10 option 03. Only status 03 builds a record, from the first
    ''' split record; the Finally clears the busy flag on every path, including the early exits.
    ''' </summary>
    Private Shared Sub ProcessGetCSSFOptionRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "10" And MH.strOption = "03" Then
            Try
                Select Case MH.strStatus
                    Case "03"
                        Dim theRecords As String() = EntryPoint.GLSCB.Records
                        If theRecords(LBound(theRecords)) Is Nothing Then
                            EntryPoint.IsProcessing = False
                            Exit Sub
                        End If
                        ' Splits by the structure's own size rather than the header's record size.
                        Dim records As String() = modGlobal.SplitRecords(theRecords, CSSFOptionRecord.SIZE)

                        _getCSSFOptionRecordResult = New CSSFOptionRecord(records(0))

                        EntryPoint.IsProcessing = False
                    Case "04"
                        EntryPoint.IsProcessing = False

                        Return
                End Select
            Catch ex As Exception
                Return
            Finally
                ' Runs even after Exit Sub and Return inside the Try, so no matching reply can
                ' leave the caller waiting.
                EntryPoint.IsProcessing = False
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Wraps a CSSF_OPTION so it can be built straight from a server record string using the
    ''' current connection's data type.
    ''' </summary>
    Public Class CSSFOptionRecord
        Private _value As CSSF_OPTION

        Public Sub New()
            _value = New CSSF_OPTION(Nothing)
        End Sub

        Public Sub New(theString As String)
            Me.New()
            Me.FromString(theString)
        End Sub

        ''' <summary>
        ''' Record length in characters for the current server data type, used to split the cached
        ''' reply.
        ''' </summary>
        Public Shared ReadOnly Property SIZE As Integer
            Get
                Return CSSF_OPTION.GetSize(EntryPoint.GLSocketProxy.ServerDataType)
            End Get
        End Property

        ''' <summary>
        ''' FromString returns a new structure, which replaces the held value.
        ''' </summary>
        Public Sub FromString(theString As String)
            _value = _value.FromString(theString, EntryPoint.GLSocketProxy.ServerDataType)
        End Sub

        Public ReadOnly Property Value As CSSF_OPTION
            Get
                Return _value
            End Get
        End Property

    End Class
#End Region

#Region "Check for Warrant"

    ''' <summary>
    ''' Looks up warrants for the district, year, SSN and date range in holdData and adds one row
    ''' per warrant to holdData's dataset. Returns True if the server reported an error.
    ''' </summary>
    Friend Shared Function CheckForWarrants(ByRef holdData As WarrantLookupData) As Boolean

        ' Keeps a reference to the caller's object so the handler can add rows to it as messages
        ' arrive.
        holdWarrantData = holdData
        holdDBError = ""
        hadDBError = False
        numOfRecsReturned = -1
        Dim pData As String
        pData = holdData.ToString()
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        EntryPoint.IsProcessing = True
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint.GLSCB.ResetRecords()
        EntryPoint.GLSCB.SuppressStatus = False
        AddHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessCheckForWarrants
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        mySocket = EntryPoint.GLSocketProxy
        mySocket.TaskInfo = New ServerTaskInfo("GLD", "PAYXFR", "GENERAL")
        mySocket.CommandInfo = New ServerCommandInfo(mySocket.TaskInfo, "10", "02", "00", "N", pData)
        mySocket.SendCommand(mySocket.TaskInfo, mySocket.CommandInfo)
        mySocket = Nothing
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessCheckForWarrants
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        Catch myException As Exception

        End Try
        ' Rows have already been added to holdData, so nothing is copied back here.
        Return hadDBError

    End Function

    ''' <summary>
    ''' Per-message handler for command 10 option 02. Each status 02 message carries numRecs
    ''' fixed-width records of rsize characters back to back in strInfo.
    ''' </summary>
    Private Shared Sub ProcessCheckForWarrants(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "10" And MH.strOption = "02" Then
            ' Header fields are strings converted implicitly to Integer; a non-numeric value
            ' throws here, and this handler has no Try around it.
            Dim rsize As Integer = MH.strRec_Size
            Dim numRecs As Integer = MH.strNum_Recs
            Select Case MH.strStatus
                Case "01"
                    EntryPoint.IsProcessing = True
                Case "02"
                    EntryPoint.IsProcessing = True
                    Dim pos As Integer = 1
                    ' Record i starts at 1 + (i - 1) * rsize: with rsize 73 and numRecs 2, the
                    ' slices are positions 1 to 73 and 74 to 146.
                    For i As Integer = 1 To numRecs
                        holdWarrantData.AddWarrantToDataset(Mid(strInfo, pos, rsize))
                        ' Clears the error flag after each record, so a status 02 message resets
                        ' any earlier error in the same call.
                        hadDBError = False
                        pos = pos + rsize
                    Next
                Case "03"
                    EntryPoint.IsProcessing = False
                Case "04"
                    hadDBError = True
                    holdDBError = strInfo
                    EntryPoint.IsProcessing = False
                Case Else
                    hadDBError = True
                    holdDBError = strInfo
                    EntryPoint.IsProcessing = False
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Request object whose dataset receives rows from ProcessCheckForWarrants; it stays referenced
    ''' after the call ends.
    ''' </summary>
    Private Shared holdWarrantData As WarrantLookupData

#End Region

#Region "Delete Transfer From File"

    ''' <summary>
    ''' Sends a delete (or validation, by UpdateMode) for one transfer and copies any server error
    ''' text into holdData.DBError. Returns True on success, the opposite sense of the other calls.
    ''' </summary>
    Friend Shared Function DeleteTransfer(ByRef holdData As DeleteTransferData) As Boolean

        holdDBError = ""
        hadDBError = False

        Dim pData As String
        pData = holdData.ToString()
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        EntryPoint.IsProcessing = True
        EntryPoint.GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint.GLSCB.ResetRecords()
        EntryPoint.GLSCB.SuppressStatus = False
        AddHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessDeleteTransfer
        AddHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        mySocket = EntryPoint.GLSocketProxy
        mySocket.TaskInfo = New ServerTaskInfo("GLD", "PAYXFR", "GENERAL")
        mySocket.CommandInfo = New ServerCommandInfo(mySocket.TaskInfo, "04", "02", "00", "N", pData)
        mySocket.SendCommand(mySocket.TaskInfo, mySocket.CommandInfo)
        mySocket = Nothing
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessDeleteTransfer
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        Catch myException As Exception

        End Try
        holdData.DBError = holdDBError
        ' Negated: False means the server reported an error.
        Return Not hadDBError

    End Function

    ''' <summary>
    ''' Per-message handler for command 04 option 02. Statuses 01 and 02 keep the call waiting, 03
    ''' ends it as success, and every other status ends it with strInfo as the error.
    ''' </summary>
    Private Shared Sub ProcessDeleteTransfer(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "04" And MH.strOption = "02" Then
            Try
                Select Case MH.strStatus
                    Case "01"
                        EntryPoint.IsProcessing = True
                    Case "02"
                        EntryPoint.IsProcessing = True
                    Case "03"
                        EntryPoint.IsProcessing = False
                        hadDBError = False
                    Case "04"
                        EntryPoint.IsProcessing = False
                        hadDBError = True
                        holdDBError = strInfo
                    Case "05"
                        EntryPoint.IsProcessing = False
                        hadDBError = True
                        holdDBError = strInfo
                    Case Else
                        EntryPoint.IsProcessing = False
                        hadDBError = True
                        holdDBError = strInfo
                End Select

            Catch ex As Exception
            End Try
        End If

    End Sub

#End Region

#Region "Handle Timeout"

    ''' <summary>
    ''' Runs when the server does not answer. Removes every handler any call in this class may have
    ''' attached, since it cannot tell which request was pending, then clears the busy flag so the
    ''' waiting loop returns with the results as they were reset.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)

        ' Each removal has its own Try so one failure does not stop the others; removing a handler
        ' that is not attached does nothing.
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetGLHeaderRecords
        Catch myException As Exception

        End Try

        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetProgOptionRecord
        Catch myException As Exception

        End Try

        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetResolvedAcctClassFromPseudoCode
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint.GLSCB.NotifyReceiveComplete, AddressOf ProcessGetCSSFOptionRecord
        Catch e As Exception

        End Try

        Try
            RemoveHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessCheckForNotes
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessDeleteTransfer
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyProcessCommand, AddressOf ProcessCheckForWarrants
        Catch myException As Exception

        End Try
        Try
            RemoveHandler EntryPoint.GLSCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
        Catch myException As Exception

        End Try
        ' Releases the waiting loop in whichever call is pending.
        EntryPoint.IsProcessing = False
        Try
            ' A progress window may not be open, so a failure to close it is ignored.
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Program Classes"

    ''' <summary>
    ''' Parameters and results for GetProgamOptionRecord; ToString builds the request string.
    ''' </summary>
    Public Class ProgamOptionData

        Private returnRecords As PROGRAM_OPTION() = Nothing
        Private holdError As String = ""
        Private holdDist As String = ""
        Private holdProgram As String = ""

        Public Property District() As String
            Get
                Return holdDist
            End Get
            Set(ByVal value As String)
                holdDist = value
            End Set
        End Property

        Public Property Program() As String
            Get
                Return holdProgram
            End Get
            Set(ByVal value As String)
                holdProgram = value
            End Set
        End Property

        Public Property Records() As PROGRAM_OPTION()
            Get
                Return returnRecords
            End Get
            Set(ByVal value As PROGRAM_OPTION())
                returnRecords = value
            End Set
        End Property

        Public Property DBError() As String
            Get
                Return holdError
            End Get
            Set(ByVal value As String)
                holdError = value
            End Set
        End Property

        ''' <summary>
        ''' Builds an 8-character request when the inputs fit: district "5" and program "AB" give
        ''' "05" plus "    AB". Longer values are not cut, which shifts the program field.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sb As New System.Text.StringBuilder
            sb.Append(holdDist.PadLeft(2, "0"c))
            sb.Append(holdProgram.PadLeft(6, " "c))

            Return sb.ToString()

        End Function

    End Class

    ''' <summary>
    ''' Search criteria and results for GetGLHeaderRecords; ToString joins the criteria into fifteen
    ''' pipe-separated fields in a fixed order.
    ''' </summary>
    Public Class GLHeaderRecordData

        Private returnRecords As D_GL_HEADER() = Nothing
        Private returnWarrants As String() = Nothing
        Private holdError As String = ""

        Private holdDist As String = ""
        Private holdYear As String = ""
        Private holdSearch As SearchType
        Private holdTranFrom As DateTime = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Private holdTranTo As DateTime = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Private holdDesc As String = ""
        Private holdAuditID As String = ""
        Private holdApprovalStatus As ApprovalStatuses = ApprovalStatuses.Approved
        Private holdWarrLow As String = ""
        Private holdWarrHigh As String = ""
        Private holdTranLow As String = ""
        Private holdTranHigh As String = ""
        Private holdApprovFrom As DateTime = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Private holdApprovTo As DateTime = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE
        Private holdApprovID As String = ""
        Private holdSearchDetail As Boolean = False

        Public Property District() As String
            Get
                Return holdDist
            End Get
            Set(ByVal value As String)
                holdDist = value
            End Set
        End Property

        Public Property Year() As String
            Get
                Return holdYear
            End Get
            Set(ByVal value As String)
                holdYear = value
            End Set
        End Property

        Public Property TypeOfSearch() As SearchType
            Get
                Return holdSearch
            End Get
            Set(ByVal value As SearchType)
                holdSearch = value
            End Set
        End Property

        Public Property TransFromDate() As DateTime
            Get
                Return holdTranFrom
            End Get
            Set(ByVal value As DateTime)
                holdTranFrom = value
            End Set
        End Property

        Public Property TransToDate() As DateTime
            Get
                Return holdTranTo
            End Get
            Set(ByVal value As DateTime)
                holdTranTo = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return holdDesc
            End Get
            Set(ByVal value As String)
                holdDesc = value
            End Set
        End Property

        Public Property AuditID() As String
            Get
                Return holdAuditID
            End Get
            Set(ByVal value As String)
                holdAuditID = value
            End Set
        End Property

        Public Property ApprovalStatus() As ApprovalStatuses
            Get
                Return holdApprovalStatus
            End Get
            Set(ByVal value As ApprovalStatuses)
                holdApprovalStatus = value
            End Set
        End Property

        Public Property WarrantLow() As String
            Get
                Return holdWarrLow
            End Get
            Set(ByVal value As String)
                ' Blank input is stored empty so the field is sent empty; otherwise it is
                ' zero-filled to 8 characters, so "123" becomes "00000123".
                If value.Trim = "" Then
                    holdWarrLow = ""
                Else
                    holdWarrLow = value.PadLeft(8, "0"c)
                End If
            End Set
        End Property

        Public Property WarrantHigh() As String
            Get
                Return holdWarrHigh
            End Get
            Set(ByVal value As String)
                If value.Trim = "" Then
                    holdWarrHigh = ""
                Else
                    holdWarrHigh = value.PadLeft(8, "0"c)
                End If
            End Set
        End Property

        Public Property TransferLow() As String
            Get
                Return holdTranLow
            End Get
            Set(ByVal value As String)
                ' Transfer numbers use 6 digits: "45" is stored as "000045".
                If value.Trim = "" Then
                    holdTranLow = ""
                Else
                    holdTranLow = value.PadLeft(6, "0"c)
                End If
            End Set
        End Property

        Public Property TransferHigh() As String
            Get
                Return holdTranHigh
            End Get
            Set(ByVal value As String)
                If value.Trim = "" Then
                    holdTranHigh = ""
                Else
                    holdTranHigh = value.PadLeft(6, "0"c)
                End If
            End Set
        End Property

        Public Property ApprovalFromDate() As DateTime
            Get
                Return holdApprovFrom
            End Get
            Set(ByVal value As DateTime)
                holdApprovFrom = value
            End Set
        End Property

        Public Property ApprovalToDate() As DateTime
            Get
                Return holdApprovTo
            End Get
            Set(ByVal value As DateTime)
                holdApprovTo = value
            End Set
        End Property

        Public Property ApprovalID() As String
            Get
                Return holdApprovID
            End Get
            Set(ByVal value As String)
                holdApprovID = value
            End Set
        End Property

        Public Property SearchDetail() As Boolean
            Get
                Return holdSearchDetail
            End Get
            Set(ByVal value As Boolean)
                holdSearchDetail = value
            End Set
        End Property

        Public Property Records() As D_GL_HEADER()
            Get
                Return returnRecords
            End Get
            Set(ByVal value As D_GL_HEADER())
                returnRecords = value
            End Set
        End Property

        Public Property WarrantNumbers() As String()
            Get
                Return returnWarrants
            End Get
            Set(ByVal value As String())
                returnWarrants = value
            End Set
        End Property

        Public Property DBError() As String
            Get
                Return holdError
            End Get
            Set(ByVal value As String)
                holdError = value
            End Set
        End Property

        Public Enum SearchType
            SingleFund = 0
            MultiFund = 1
        End Enum

        Public Enum ApprovalStatuses
            Approved = 0
            Unapproved = 1
            Both = 2
        End Enum

        ''' <summary>
        ''' Field order: district, year, fund mode, transfer from/to, description, audit ID,
        ''' approval code, warrant low/high, transfer low/high, approval from/to, approver, detail
        ''' flag. Empty criteria still get their separators so positions stay fixed.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sb As New System.Text.StringBuilder
            sb.Append(holdDist.PadLeft(2, "0"c))
            sb.Append("|")
            sb.Append(holdYear)
            sb.Append("|")
            ' Fund mode is sent as the literal "20000" for SingleFund and "02000" for MultiFund.
            If Me.TypeOfSearch = SearchType.SingleFund Then
                sb.Append("20000")
            Else
                sb.Append("02000")
            End If
            sb.Append("|")
            ' A date that formats as all zeros leaves its field empty between the pipes.
            If Not getCCYYMMDDStringFromDate(holdTranFrom) = "00000000" Then
                sb.Append(getCCYYMMDDStringFromDate(holdTranFrom))
            End If
            sb.Append("|")
            If Not getCCYYMMDDStringFromDate(holdTranTo) = "00000000" Then
                sb.Append(getCCYYMMDDStringFromDate(holdTranTo))
            End If
            sb.Append("|")
            sb.Append(holdDesc.Trim)
            sb.Append("|")
            sb.Append(holdAuditID.Trim)
            sb.Append("|")
            ' Approval codes: Both sends 1, Approved 2, Unapproved 3; exactly one applies for each
            ' defined enum value.
            If Me.ApprovalStatus = ApprovalStatuses.Both Then
                sb.Append("1")
            End If
            If Me.ApprovalStatus = ApprovalStatuses.Approved Then
                sb.Append("2")
            End If
            If Me.ApprovalStatus = ApprovalStatuses.Unapproved Then
                sb.Append("3")
            End If
            sb.Append("|")
            sb.Append(holdWarrLow.Trim)
            sb.Append("|")
            sb.Append(holdWarrHigh.Trim)
            sb.Append("|")
            sb.Append(holdTranLow.Trim)
            sb.Append("|")
            sb.Append(holdTranHigh.Trim)
            sb.Append("|")
            If Not getCCYYMMDDStringFromDate(holdApprovFrom) = "00000000" Then
                sb.Append(getCCYYMMDDStringFromDate(holdApprovFrom))
            End If
            sb.Append("|")
            If Not getCCYYMMDDStringFromDate(holdApprovTo) = "00000000" Then
                sb.Append(getCCYYMMDDStringFromDate(holdApprovTo))
            End If
            sb.Append("|")
            sb.Append(holdApprovID.Trim)
            sb.Append("|")
            If Me.SearchDetail Then
                sb.Append("Y")
            Else
                sb.Append("N")
            End If

            Return sb.ToString()

        End Function

    End Class

    ''' <summary>
    ''' Input and results for CheckForNotes: three type/reference pairs and one notes flag for each.
    ''' </summary>
    Public Class CheckForNotesData

        Private holdDist As String = ""
        Private holdYear As String = ""
        Private holdType1 As String = ""
        Private holdRefNo1 As String = ""
        Private holdType2 As String = ""
        Private holdRefNo2 As String = ""
        Private holdType3 As String = ""
        Private holdRefNo3 As String = ""
        Private holdHasNotes1 As Boolean = False
        Private holdHasNotes2 As Boolean = False
        Private holdHasNotes3 As Boolean = False

        Public Property District() As String
            Get
                Return holdDist
            End Get
            Set(ByVal value As String)
                holdDist = value
            End Set
        End Property

        Public Property Year() As String
            Get
                Return holdYear
            End Get
            Set(ByVal value As String)
                holdYear = value
            End Set
        End Property

        Public Property Type1() As String
            Get
                Return holdType1
            End Get
            Set(ByVal value As String)
                holdType1 = value
            End Set
        End Property

        Public Property RefNo1() As String
            Get
                Return holdRefNo1
            End Get
            Set(ByVal value As String)
                holdRefNo1 = value
            End Set
        End Property

        Public Property Type2() As String
            Get
                Return holdType2
            End Get
            Set(ByVal value As String)
                holdType2 = value
            End Set
        End Property

        Public Property RefNo2() As String
            Get
                Return holdRefNo2
            End Get
            Set(ByVal value As String)
                holdRefNo2 = value
            End Set
        End Property

        Public Property Type3() As String
            Get
                Return holdType3
            End Get
            Set(ByVal value As String)
                holdType3 = value
            End Set
        End Property

        Public Property RefNo3() As String
            Get
                Return holdRefNo3
            End Get
            Set(ByVal value As String)
                holdRefNo3 = value
            End Set
        End Property

        Public Property Type1HasNotes() As Boolean
            Get
                Return holdHasNotes1
            End Get
            Set(ByVal value As Boolean)
                holdHasNotes1 = value
            End Set
        End Property

        Public Property Type2HasNotes() As Boolean
            Get
                Return holdHasNotes2
            End Get
            Set(ByVal value As Boolean)
                holdHasNotes2 = value
            End Set
        End Property

        Public Property Type3HasNotes() As Boolean
            Get
                Return holdHasNotes3
            End Get
            Set(ByVal value As Boolean)
                holdHasNotes3 = value
            End Set
        End Property

        ''' <summary>
        ''' Builds a 264-character fixed-width request: district 1-2, year 3-4, then for each pair a
        ''' 4-character type and a 20-character reference field at 5/9, 29/33 and 53/57.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim pData As String = ""
            Try
                ' Starts from all spaces so positions not written stay blank.
                pData = pData.PadRight(264, " "c)
                Mid(pData, 1, 2) = holdDist.PadLeft(2, "0"c)
                Mid(pData, 3, 2) = holdYear.PadLeft(2, "0"c)
                Mid(pData, 5, 4) = holdType1.PadRight(4, " "c)
                If holdRefNo1.Trim <> "" Then
                    ' The Mid statement writes only as many characters as the value has, so "123"
                    ' becomes "000123" in positions 9 to 14 and positions 15 to 28 stay blank.
                    Mid(pData, 9, 20) = holdRefNo1.PadLeft(6, "0"c)
                End If
                Mid(pData, 29, 4) = holdType2.PadRight(4, " "c)
                If holdRefNo2.Trim <> "" Then
                    Mid(pData, 33, 20) = holdRefNo2.PadLeft(6, "0"c)
                End If
                Mid(pData, 53, 4) = holdType3.PadRight(4, " "c)
                If holdRefNo3.Trim <> "" Then
                    Mid(pData, 57, 20) = holdRefNo3.PadLeft(6, "0"c)
                End If

            Catch ex As Exception

            End Try
            Return pData

        End Function

    End Class

    ''' <summary>
    ''' Lookup criteria for CheckForWarrants and the dataset that collects the returned warrants as
    ''' string columns.
    ''' </summary>
    Public Class WarrantLookupData
        Private holdDist As String = ""
        Private holdYear As String = ""
        Private holdSSN As String = ""
        Private holdFromDate As String = ""
        Private holdToDate As String = ""
        ''' <summary>
        ''' Replaced by SetupDataSetForWarrantRecords in the constructor with a set holding one
        ''' prepared table.
        ''' </summary>
        Private _Warrant_DataSet As New System.Data.DataSet

        Public Sub New()
            SetupDataSetForWarrantRecords()
        End Sub

        Public Property Warrant_DataSet() As DataSet
            Get
                Return _Warrant_DataSet
            End Get
            Set(ByVal value As DataSet)
                _Warrant_DataSet = value
            End Set
        End Property

        Public Property District() As String
            Get
                Return holdDist
            End Get
            Set(ByVal value As String)
                holdDist = value
            End Set
        End Property

        Public Property Year() As String
            Get
                Return holdYear
            End Get
            Set(ByVal value As String)
                holdYear = value
            End Set
        End Property

        Public Property SSN() As String
            Get
                Return holdSSN
            End Get
            Set(ByVal value As String)
                holdSSN = value
            End Set
        End Property

        Public Property FromDate() As String
            Get
                Return holdFromDate
            End Get
            Set(ByVal value As String)
                holdFromDate = value
            End Set
        End Property

        Public Property ToDate() As String
            Get
                Return holdToDate
            End Get
            Set(ByVal value As String)
                holdToDate = value
            End Set
        End Property

        ''' <summary>
        ''' Builds one unnamed table with seven string columns and adds it to a new dataset; the
        ''' dataset names it "Table1", which AddWarrantToDataset relies on.
        ''' </summary>
        Private Sub SetupDataSetForWarrantRecords()
            Dim tempTable As DataTable = New DataTable
            Try
                _Warrant_DataSet = New System.Data.DataSet
                Dim aColumn As DataColumn
                aColumn = New DataColumn()
                aColumn.ColumnName = "gWarrant"
                aColumn.DataType = Type.GetType("System.String")
                tempTable.Columns.Add(aColumn)

                aColumn = New DataColumn()
                aColumn.ColumnName = "gDatePaid"
                aColumn.DataType = Type.GetType("System.String")
                tempTable.Columns.Add(aColumn)

                aColumn = New DataColumn()
                aColumn.ColumnName = "gPeriodEnd"
                aColumn.DataType = Type.GetType("System.String")
                tempTable.Columns.Add(aColumn)

                aColumn = New DataColumn()
                aColumn.ColumnName = "gStatus"
                aColumn.DataType = Type.GetType("System.String")
                tempTable.Columns.Add(aColumn)

                aColumn = New DataColumn()
                aColumn.ColumnName = "gAmount"
                aColumn.DataType = Type.GetType("System.String")
                tempTable.Columns.Add(aColumn)

                aColumn = New DataColumn()
                aColumn.ColumnName = "gComment"
                aColumn.DataType = Type.GetType("System.String")
                tempTable.Columns.Add(aColumn)

                aColumn = New DataColumn()
                aColumn.ColumnName = "gDatePaidSort"
                aColumn.DataType = Type.GetType("System.String")
                tempTable.Columns.Add(aColumn)

                tempTable.AcceptChanges()

                _Warrant_DataSet.Tables.Add(tempTable)
            Catch e As Exception
                ' On failure the dataset is Nothing, and AddWarrantToDataset then adds nothing
                ' because its exception is swallowed.
                _Warrant_DataSet = Nothing
            End Try

        End Sub

        ''' <summary>
        ''' Parses one fixed-width warrant record: warrant 1-8, date paid 9-18, period end 19-28,
        ''' status 29, amount 30-43, comment 44-73, each trimmed.
        ''' </summary>
        Public Sub AddWarrantToDataset(ByVal pData As String)
            Try

                ' Looks the table up by name, so a dataset assigned through Warrant_DataSet must
                ' contain a table named "Table1" or rows are silently dropped.
                Dim aRow As DataRow = Me._Warrant_DataSet.Tables("Table1").NewRow()
                aRow("gWarrant") = Mid(pData, 1, 8).Trim
                aRow("gDatePaid") = Mid(pData, 9, 10).Trim
                aRow("gPeriodEnd") = Mid(pData, 19, 10).Trim
                aRow("gStatus") = Mid(pData, 29, 1).Trim
                aRow("gAmount") = Mid(pData, 30, 14).Trim
                aRow("gComment") = Mid(pData, 44, 30).Trim
                ' Reorders the date-paid field into a sortable key: a value laid out as MM/DD/YYYY
                ' gives YYYYMMDD from positions 15-18, 9-10 and 12-13.
                aRow("gDatePaidSort") = Mid(pData, 15, 4).Trim & Mid(pData, 9, 2).Trim & Mid(pData, 12, 2).Trim
                Me._Warrant_DataSet.Tables("Table1").Rows.Add(aRow)

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Builds a 66-character request: district 1-3 zero-filled, year 4-7, SSN 8-16, from date
        ''' 17-26, to date 27-36, remaining positions blank.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim pData As String = ""
            Try
                ' The Mid statement never writes past the length given, so a 4-character district
                ' keeps only its first 3 characters.
                pData = pData.PadRight(66, " "c)
                Mid(pData, 1, 3) = holdDist.PadLeft(3, "0"c)
                Mid(pData, 4, 4) = holdYear.PadRight(4, " "c)
                Mid(pData, 8, 9) = holdSSN.PadRight(9, " "c)
                If holdFromDate.Trim <> "" Then
                    Mid(pData, 17, 10) = holdFromDate.PadRight(10, " "c)
                End If
                If holdToDate.Trim <> "" Then
                    Mid(pData, 27, 10) = holdToDate.PadRight(10, " "c)
                End If

            Catch ex As Exception

            End Try
            Return pData

        End Function

    End Class

    ''' <summary>
    ''' Input and error result for DeleteTransfer; UpdateMode decides whether the server only
    ''' validates or performs the delete.
    ''' </summary>
    Public Class DeleteTransferData
        Private holdDist As String = ""
        Private holdYear As String = ""
        Private holdType As String = ""
        Private holdRefNo As String = ""
        Private holdUpdateType As UpdateType = UpdateType.Validating
        Private holdDBError As String

        Public Property District() As String
            Get
                Return holdDist
            End Get
            Set(ByVal value As String)
                holdDist = value
            End Set
        End Property

        Public Property Year() As String
            Get
                Return holdYear
            End Get
            Set(ByVal value As String)
                holdYear = value
            End Set
        End Property

        Public Property Type() As String
            Get
                Return holdType
            End Get
            Set(ByVal value As String)
                holdType = value
            End Set
        End Property

        Public Property RefNo() As String
            Get
                Return holdRefNo
            End Get
            Set(ByVal value As String)
                holdRefNo = value
            End Set
        End Property

        Public Property UpdateMode() As UpdateType
            Get
                Return holdUpdateType
            End Get
            Set(ByVal value As UpdateType)
                holdUpdateType = value
            End Set
        End Property

        Public Property DBError() As String
            Get
                Return holdDBError
            End Get
            Set(ByVal value As String)
                holdDBError = value
            End Set
        End Property

        Public Enum UpdateType
            Validating = 0
            Updating = 1
        End Enum

        ''' <summary>
        ''' Builds a 36-character request: district 1-3, four-digit year 4-7, type 8-9, reference
        ''' 10-15 zero-filled, update flag 16.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim pData As String = ""
            Try
                pData = pData.PadRight(36, " "c)
                Mid(pData, 1, 3) = holdDist.PadLeft(3, "0"c)
                ' getFullYear supplies the four-digit year; if it returns fewer characters, the
                ' rest of positions 4 to 7 stay blank.
                Mid(pData, 4, 4) = getFullYear(holdYear)
                Mid(pData, 8, 2) = holdType.PadRight(2, " "c)
                Mid(pData, 10, 6) = holdRefNo.PadLeft(6, "0"c)
                If Me.holdUpdateType = UpdateType.Updating Then
                    ' Position 16 is "Y" only for Updating; Validating leaves it blank.
                    Mid(pData, 16, 1) = "Y"
                End If
            Catch ex As Exception

            End Try
            Return pData

        End Function

    End Class


#End Region

    ''' <summary>
    ''' Instances have no state; every member used by the calls is Shared.
    ''' </summary>
    Public Sub New()

    End Sub

End Class
