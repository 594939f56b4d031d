' Sends a report-launch command to the server and keeps the UI thread pumping messages until a
' callback or a timeout clears the shared EntryPoint.IsProcessing flag. ProcessRequestReport fills
' the shared holdRequestReportResult and cuts each reply payload into records in holdJobScript.
' RequestReport then joins those records into the response it returns. Because the result and the
' script buffer are Shared fields, the first busy-wait on IsProcessing holds a new call until the
' previous request has cleared the flag. LaunchReport and GetReportForm map a ReportRequest to its
' form and keep one open form per equal request in CurrLaunchedReportsDictionary, removing the
' entry when the form closes.
#Region " Imports "
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

#End Region

Public Class ReportLauncher

#Region " Private Shared Members "

    ''' <summary>
    ''' Shared across calls; it is replaced at the start of each RequestReport and written by
    ''' ProcessRequestReport, so the returned object is the one the callbacks filled for that
    ''' request.
    ''' </summary>
    Private Shared holdRequestReportResult As ReportRequestResponse

#Region " RequestReport "

    Public Shared Function RequestReport(ByRef SearchSocket As TELTANORSocketProxy,
                                         Spec As IReportRequestParms) As ReportRequestResponse

        ' A new response starts with IsOK False and ErrMsg Nothing, so if a timeout ends the wait
        ' before any reply, the caller gets this default and its ToString reads as an unexpected
        ' error.
        holdRequestReportResult = New ReportRequestResponse
        ' The script buffer restarts with two empty slots and a fill count of zero, which drops
        ' script records from any earlier request.
        ReDim holdJobScript(1) : intJobScriptEntries = 0

        Dim strSpec As String = Spec.ToString

        ' Waits for an earlier request to finish; Application.DoEvents keeps messages flowing so
        ' that request's callbacks can still run and clear the flag.
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop

        ' The busy flag is claimed before the handlers are attached, so a second caller spins in
        ' the loop above, and the callback object's caching and records are reset before the
        ' command goes out.
        EntryPoint.IsProcessing = True
        EntryPoint.RFSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint.RFSCB.ResetRecords()

        ' Both handlers are attached before SendCommand so that a fast reply or a timeout is not
        ' missed; they are detached again after the wait.
        AddHandler EntryPoint.RFSCB.NotifyProcessCommand, AddressOf ProcessRequestReport
        AddHandler EntryPoint.RFSCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim taskInfo As New ServerTaskInfo("QCC", "QJS", "GENERAL")
        ' The caller's spec, turned into text by ToString, travels as the command payload through
        ' EntryPoint.RFSocketProxy.
        EntryPoint.RFSocketProxy.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "03", "01", "00", "Y", strSpec))

        ' This wait ends only when ProcessRequestReport (a final reply or an exception) or
        ' HandleTimeout sets IsProcessing to False.
        Do While EntryPoint.IsProcessing
            Application.DoEvents()
        Loop

        Try
            ' HandleTimeout may already have detached these handlers; any exception here is
            ' ignored.
            RemoveHandler EntryPoint.RFSCB.NotifyProcessCommand, AddressOf ProcessRequestReport
            RemoveHandler EntryPoint.RFSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        Try
            ' Joins the records in index order into a new StringBuilder; slots never filled are
            ' Nothing and add no text, so the result is the concatenation of the lines made by
            ' getJobScriptLine.
            If Not IsNothing(holdJobScript) Then
                holdRequestReportResult.JobScriptInfo = New System.Text.StringBuilder
                For i As Integer = 0 To UBound(holdJobScript, 1)
                    holdRequestReportResult.JobScriptInfo.Append(holdJobScript(i))
                Next
            End If
        Catch ex As Exception

        End Try

        Return holdRequestReportResult

    End Function

#End Region

#Region " ProcessRequestReport "

#Region " local variables "
    ''' <summary>
    ''' Per-message counters and flags, reset to their starting values before each reply's payload
    ''' is chunked.
    ''' </summary>
    Private Shared flagC As Integer = 0
    Private Shared c As Integer
    ''' <summary>
    ''' Number of script slots already filled; each reply writes its records starting at this index,
    ''' and RequestReport resets it to zero.
    ''' </summary>
    Private Shared intJobScriptEntries As Integer
    Private Shared checkE As Integer = 0

    Private Shared bucketPreStart As Boolean = False
    Private Shared bucketStart As Boolean = False
    Private Shared flagB As Integer = 0

    ''' <summary>
    ''' Script buffer shared with RequestReport; ReDim Preserve grows it on each reply and keeps the
    ''' earlier records.
    ''' </summary>
    Public Shared holdJobScript(1) As String
#End Region


    ''' <summary>
    ''' Callback for NotifyProcessCommand that dispatches on the header's command, option and status
    ''' codes: 01/01 with status 02 or 03 records the server error text and returns, while 03/00
    ''' carries the job number. Every message that does not return early, the job-number reply
    ''' included, then has its payload chunked into holdJobScript.
    ''' </summary>
    Private Shared Sub ProcessRequestReport(sender As Object,
                                            ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                            strInfo As String,
                                            ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)


        If EntryPoint.RFSocketProxy.ServerDataType = "QDBI" Then

        End If

        Try
            Dim tmpString As String
            Select Case MH.strCmd
                Case "01"
                    Select Case MH.strOption
                        Case "01"
                            Select Case MH.strStatus
                                Case "00", "01"
                                    '   Do nothing

                                Case "02", "03"
                                    '   An error occured on server....publish and exit
                                    With holdRequestReportResult
                                        .IsOK = False
                                        .ErrMsg = strInfo
                                    End With
                                    ' Ending the wait makes RequestReport return this failure.
                                    EntryPoint.IsProcessing = False
                                    Exit Sub
                            End Select
                    End Select

                Case "03"
                    Select Case MH.strOption
                        Case "00"
                            ' A reply whose first four characters are blank counts as a failed
                            ' launch; otherwise the whole trimmed payload becomes JobNumber, e.g.
                            ' "  1234 " gives "1234".
                            If (Mid(strInfo, 1, 4).Trim = "") Then

                                With holdRequestReportResult
                                    .IsOK = False
                                    .ErrMsg = "Error launching Job!"
                                End With

                                '   Exit this procedure
                                EntryPoint.IsProcessing = False
                            Else

                                '   Found a good value (JobName)
                                With holdRequestReportResult
                                    .IsOK = True
                                    .JobNumber = Trim(strInfo)
                                    .ErrMsg = Nothing
                                End With

                                '   Exit this procedure
                                EntryPoint.IsProcessing = False
                            End If
                    End Select

            End Select
            flagC = 0
            c = 0
            checkE = 0
            bucketPreStart = False
            bucketStart = False
            flagB = 0
            ' The sender's ServerDataType sets the record width: MPE payloads are cut into
            ' 72-character records and all others into 128-character records.
            If (CType(sender, TELTANORSocketProxy).ServerDataType = "MPE") Then
                Dim dblCounter, myLength, myDouble As Double
                ' Example: a 144-character payload gives 144 / 72 = 2, so the array grows to upper
                ' bound 2 + intJobScriptEntries and records start at positions 1 and 73.
                myLength = strInfo.Length / 72
                myDouble = myLength
                ReDim Preserve holdJobScript(CInt(myDouble) + intJobScriptEntries)
                For dblCounter = 1 To myLength
                    tmpString = getJobScriptLine(Mid(strInfo, 1 + ((CInt(dblCounter) - 1) * 72), 72))
                    ' Record n lands at index n - 1 + intJobScriptEntries, so each new reply
                    ' appends after the records of earlier replies.
                    holdJobScript(CInt(dblCounter - 1) + intJobScriptEntries) = tmpString
                Next
                ' The fill count advances by the record count; the top slot added by ReDim stays
                ' empty until the next reply overwrites it.
                intJobScriptEntries += CInt(myDouble)
            Else
                Dim dblCounter, myLength, myDouble As Double
                ' Example: 300 characters gives 300 / 128 = 2.34375, plus 1 for the partial record
                ' = 3.34375. CInt makes that 3 slots, and the loop runs 1 to 3, taking records at
                ' 1, 129 and 257, the last only 44 characters long.
                myLength = strInfo.Length / 128
                If strInfo.Length Mod 128 <> 0 Then myLength += 1
                myDouble = myLength
                ReDim Preserve holdJobScript(CInt(myDouble) + intJobScriptEntries)
                For dblCounter = 1 To myLength
                    tmpString = getJobScriptLine(Mid(strInfo, 1 + ((CInt(dblCounter) - 1) * 128), 128))
                    holdJobScript(CInt(dblCounter - 1) + intJobScriptEntries) = tmpString
                Next
                intJobScriptEntries += CInt(myDouble)
            End If

        Catch ex As Exception
            ' Any exception ends the wait, so RequestReport returns the response as it stood at
            ' that point.
            EntryPoint.IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' The exact value "PACT" becomes " !PACT" with no line break, so the next record continues on
    ''' the same line. Anything else is trimmed, given a leading space and ended with a newline. The
    ''' comparison is made before trimming, so a space-padded "PACT" does not match.
    ''' </summary>
    Private Shared Function getJobScriptLine(ByVal s1 As String) As String
        Dim sret As String = ""
        If s1 = "PACT" Then
            sret += " " & "!" & s1.Trim
        Else
            sret += " " & s1.Trim & Environment.NewLine
        End If
        getJobScriptLine = sret
    End Function
#End Region

    ''' <summary>
    ''' Opens the report form for the request, or brings forward the one already launched for it.
    ''' </summary>
    Public Shared Sub LaunchReport(sender As Object, refNode As LinkNode, RReq As ReportRequest)
        Dim frm As VirtualReportForm = Nothing
        ' Keys are scanned with Equals rather than looked up, so any earlier request with the same
        ' RepName counts as already launched.
        Dim launched As ReportRequest = CurrLaunchedReportsDictionary.Keys.FirstOrDefault(Function(k) k.Equals(RReq))
        ' A live form is brought forward; a disposed one falls through and is replaced by a new
        ' form.
        If launched IsNot Nothing AndAlso CurrLaunchedReportsDictionary.TryGetValue(launched, frm) AndAlso Not frm.IsDisposed Then
            frm.Activate()
            Exit Sub
        End If
        frm = GetReportForm(sender, refNode, RReq)
        ' Report names with no mapped form produce nothing, and nothing is shown or recorded.
        If frm Is Nothing Then Exit Sub
        ' Recorded under this request object, and the DataFormClosed handler below removes the
        ' same key when the form closes.
        CurrLaunchedReportsDictionary(RReq) = frm
        AddHandler frm.DataFormClosed, Sub(s As Object, e As EventArgs) CurrLaunchedReportsDictionary.Remove(RReq)
        frm.ShowForm(sender, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.BROWSE_MODE)
    End Sub

    Public Shared Function GetReportForm(sender As Object,
                                          refNode As LinkNode,
                                          RReq As ReportRequest) As VirtualReportForm

        ' A Nothing request or name yields Nothing. Names are matched case-insensitively through
        ' ToUpper, and only TP0100 maps to a form, so a parsed request whose RepName stayed
        ' Nothing never opens one.
        If RReq Is Nothing OrElse RReq.RepName Is Nothing Then
            Return Nothing
        End If

        Select Case RReq.RepName.ToUpper

            Case "TP0100"
                Return New frmTP0100(sender, refNode, RReq)

            Case Else
                Return Nothing

        End Select

    End Function

    ''' <summary>
    ''' Timeout callback. Clearing IsProcessing releases the wait in RequestReport, which then
    ''' returns the response as last filled. Detaching both handlers stops further callbacks into
    ''' the shared fields until the next RequestReport attaches them again.
    ''' </summary>
    Private Shared Sub HandleTimeout(sender As Object)
        EntryPoint.IsProcessing = False

        Try
            RemoveHandler EntryPoint.RFSCB.NotifyProcessCommand, AddressOf ProcessRequestReport
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint.RFSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " Private Members "

    ''' <summary>
    ''' Backing store for CurrLaunchedReportsDictionary, mapping each launched request to its open
    ''' form.
    ''' </summary>
    Private Shared holdLaunchedReportsDictionary As New Dictionary(Of ReportRequest, VirtualReportForm)

    ''' <summary>
    ''' Fixed command, option and status codes, exposed read-only through CurrCmd, CurrOpt and
    ''' CurrStatus.
    ''' </summary>
    Private Shared holdCurrCmd As String = "02"
    Private Shared holdCurrOpt As String = "01"
    Private Shared holdCurrStatus As String = "00"

#End Region

#Region " Public Shared Properties "

    Public Shared Property CurrLaunchedReportsDictionary As Dictionary(Of ReportRequest, VirtualReportForm)
        Get
            Return holdLaunchedReportsDictionary
        End Get
        Private Set(value As Dictionary(Of ReportRequest, VirtualReportForm))
            holdLaunchedReportsDictionary = value
        End Set
    End Property

    Public Shared Property CurrCmd As String
        Get
            Return holdCurrCmd
        End Get
        Private Set(value As String)
            holdCurrCmd = value
        End Set
    End Property

    Public Shared Property CurrOpt As String
        Get
            Return holdCurrOpt
        End Get
        Private Set(value As String)
            holdCurrOpt = value
        End Set
    End Property

    Public Shared Property CurrStatus As String
        Get
            Return holdCurrStatus
        End Get
        Private Set(value As String)
            holdCurrStatus = value
        End Set
    End Property

#End Region

#Region " ReportRequestResponse "
    ''' <summary>
    ''' Result of one RequestReport call: a success flag, the job number or error text, and the
    ''' joined job script.
    ''' </summary>
    Public Class ReportRequestResponse

#Region " Private Members "

        Private holdIsOK As Boolean = False
        Private holdJobNumber As String = Nothing
        Private holdPickListNumber As String = Nothing
        Private holdJobScriptLines As New System.Text.StringBuilder
        Private holdErrMsg As String = Nothing

#End Region

#Region " Constructors "

        Sub New()

            Me.New(False, Nothing)

        End Sub

        Sub New(ok As Boolean, jobNo As String)

            Me.New(ok, jobNo, Nothing)

        End Sub

        ''' <summary>
        ''' The shorter constructors chain here, so the parameterless one yields a failed response
        ''' with no job number and no message.
        ''' </summary>
        Sub New(ok As Boolean, jobNo As String, errMsg As String)

            Me.IsOK = ok

            Try
                Me.JobNumber = jobNo
            Catch ex As Exception

            End Try

            Me.ErrMsg = errMsg

        End Sub

#End Region

#Region " Public Properties "

        Public Property ErrMsg As String
            Get
                Return holdErrMsg
            End Get
            Set(value As String)
                holdErrMsg = value
            End Set
        End Property

        Public Property IsOK As Boolean
            Get
                Return holdIsOK
            End Get
            Set(value As Boolean)
                holdIsOK = value
            End Set
        End Property

        Public Property JobNumber As String
            Get
                Return holdJobNumber
            End Get
            Set(value As String)
                holdJobNumber = value
            End Set
        End Property

        Public Property JobScriptInfo As System.Text.StringBuilder
            Get
                Return holdJobScriptLines
            End Get
            Set(value As System.Text.StringBuilder)
                holdJobScriptLines = value
            End Set
        End Property


        Public Property PickListNumber As String
            Get
                Return holdPickListNumber
            End Get
            Set(value As String)
                holdPickListNumber = value
            End Set
        End Property

        ''' <summary>
        ''' Success shows the job number. Failure shows ErrMsg in parentheses, or a generic message
        ''' when ErrMsg is Nothing or empty, e.g. IsOK False with ErrMsg "Timeout" gives "Report
        ''' request failed. (Timeout)".
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sRet As String = Nothing

            If (Me.IsOK) Then
                sRet = "Report request processed successfully. Job No: " & Me.JobNumber
            Else
                If String.IsNullOrEmpty(Me.ErrMsg) Then
                    sRet = "Unexpected error in processing report request"
                Else
                    sRet = "Report request failed. (" & Me.ErrMsg & ")"
                End If
            End If

            Return sRet

        End Function

        ''' <summary>
        ''' Makes the same three-way choice as ToString, worded for picklist requests and adding
        ''' PickListNumber on success.
        ''' </summary>
        Public Function ToPickListStatusString() As String

            Dim sRet As String = Nothing

            If (Me.IsOK) Then
                sRet = "Picklist generation request processed successfully. Job No: " & Me.JobNumber & " Picklist No: " & Me.PickListNumber
            Else
                If String.IsNullOrEmpty(Me.ErrMsg) Then
                    sRet = "Unexpected error in processing request"
                Else
                    sRet = "Picklist generation request failed. (" & Me.ErrMsg & ")"
                End If
            End If

            Return sRet

        End Function

#End Region

    End Class
#End Region

End Class
