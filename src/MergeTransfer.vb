' Sends one request built from its properties to the server and gathers the reply. The caller sets
' the Friend properties, picks an update mode and calls UpdateTransfer, which packs the properties
' into one fixed-width string through ParmsAsString, sends it as command 04 option 03, and pumps
' messages until ProcessUpdateTransfer or HandleTimeout clears the shared IsProcessing flag. In
' validate mode the reply rows become AcctClassInfo entries in Accounts; in update mode the reply
' text becomes TransactionNumber. After the call, its result, DBErrorMessage, TransactionNumber
' and Accounts describe that last request.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls

Public Class MergeTransfer
    Private _District As String = ""
    Private _UpdateDate As Date = TELTANORDateTimePicker2.ZERO_DATE
    Private _TransType As String = ""
    Private _RangeStart As String = ""
    Private _RangeEnd As String = ""
    Private _SummaryFlag As String = ""
    ''' <summary>
    ''' ValidateMode collects account rows from the reply; UpdateMode sends "Y" in the request and
    ''' takes the reply text as the transaction number.
    ''' </summary>
    Friend Enum UpdateModes
        ValidateMode = 1
        UpdateMode = 2
    End Enum
    Private _UpdateMode As UpdateModes = UpdateModes.ValidateMode
    Private _ManualTransNumber As String = ""
    Private _TransNumber() As String = Nothing
    Private _Description As String = ""

    Private _DBErrorMessage As String = ""
    Private _TransactionNumber As String = ""
    Private _DBErrorSuccess As Boolean = True
    ''' <summary>
    ''' Index of the last filled Accounts slot; starting at -1 makes the first received row index 0.
    ''' </summary>
    Private _NumOfRecsReturned As Integer = -1
    Friend ReadOnly Property TransactionNumber() As String
        Get
            Return (_TransactionNumber)
        End Get
    End Property
    Friend ReadOnly Property DBErrorMessage() As String
        Get
            Return (_DBErrorMessage)
        End Get
    End Property

    Private _MySocket As TELTANORSocketProxy


    ''' <summary>
    ''' One reply row, kept as raw text fields cut by FromString.
    ''' </summary>
    Public Class AcctClassInfo
        Private _AcctType As String
        Private _Dist As String
        Private _AcctClass As String
        Private _DebitAmt As String
        Private _CreditAmt As String
        Private _AcctDesc As String
        Private _TransDesc As String

        Public Property AccountType() As String
            Get
                Return (_AcctType)
            End Get
            Set(ByVal value As String)
                _AcctType = value
            End Set
        End Property
        Public Property District() As String
            Get
                Return (_Dist)
            End Get
            Set(ByVal value As String)
                _Dist = value
            End Set
        End Property
        Public Property AccountClass() As String
            Get
                Return (_AcctClass)
            End Get
            Set(ByVal value As String)
                _AcctClass = value
            End Set
        End Property
        Public Property DebitAmount() As String
            Get
                Return (_DebitAmt)
            End Get
            Set(ByVal value As String)
                _DebitAmt = value
            End Set
        End Property
        Public Property CreditAmount() As String
            Get
                Return (_CreditAmt)
            End Get
            Set(ByVal value As String)
                _CreditAmt = value
            End Set
        End Property
        Public Property AccountDescription() As String
            Get
                Return (_AcctDesc)
            End Get
            Set(ByVal value As String)
                _AcctDesc = value
            End Set
        End Property
        Public Property TransferDescription() As String
            Get
                Return (_TransDesc)
            End Get
            Set(ByVal value As String)
                _TransDesc = value
            End Set
        End Property

        ''' <summary>
        ''' Cuts a row by 1-based positions: type 1, district 2-4, account class 5-64, debit 65-79,
        ''' credit 80-94, account description 95-124, transfer description 125-154. Mid returns
        ''' short or empty text past the end of a short row, and characters 155 to 174 of the
        ''' 174-character slices passed by ProcessUpdateTransfer are not read.
        ''' </summary>
        Public Sub FromString(ByVal holdString As String)
            Try
                Me.AccountType = Mid(holdString, 1, 1)
                Me.District = Mid(holdString, 2, 3)
                Me.AccountClass = Mid(holdString, 5, 60)
                Me.DebitAmount = Mid(holdString, 65, 15)
                Me.CreditAmount = Mid(holdString, 80, 15)
                Me.AccountDescription = Mid(holdString, 95, 30)
                Me.TransferDescription = Mid(holdString, 125, 30)
            Catch ex As Exception
                '   just in case...
            End Try
        End Sub
    End Class


    Friend Property District() As String
        Get
            Return _District
        End Get
        Set(ByVal Value As String)
            _District = Value
        End Set
    End Property
    Friend Property UpdateDate() As Date
        Get
            Return _UpdateDate
        End Get
        Set(ByVal Value As Date)
            _UpdateDate = Value
        End Set
    End Property
    Friend Property TransType() As String
        Get
            Return _TransType
        End Get
        Set(ByVal Value As String)
            _TransType = Value
        End Set
    End Property
    Friend Property RangeStart() As String
        Get
            Return _RangeStart
        End Get
        Set(ByVal Value As String)
            _RangeStart = Value
        End Set
    End Property
    Friend Property RangeEnd() As String
        Get
            Return _RangeEnd
        End Get
        Set(ByVal Value As String)
            _RangeEnd = Value
        End Set
    End Property
    Friend Property SummaryFlag() As String
        Get
            Return _SummaryFlag
        End Get
        Set(ByVal Value As String)
            _SummaryFlag = Value
        End Set
    End Property
    Friend Property UpdateMode() As UpdateModes
        Get
            Return _UpdateMode
        End Get
        Set(ByVal Value As UpdateModes)
            _UpdateMode = Value
        End Set
    End Property
    Friend Property ManualTransNumber() As String
        Get
            Return _ManualTransNumber
        End Get
        Set(ByVal Value As String)
            _ManualTransNumber = Value
        End Set
    End Property
    Friend Property TransNumber() As String()
        Get
            Return _TransNumber
        End Get
        Set(ByVal Value As String())
            _TransNumber = Value
        End Set
    End Property
    Friend Property Description() As String
        Get
            Return (_Description)
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    Private _Accounts() As AcctClassInfo = Nothing
    Friend Property Accounts() As AcctClassInfo()
        Get
            Return (_Accounts)
        End Get
        Set(ByVal value As AcctClassInfo())
            _Accounts = value
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds the request: current district and District zero-padded on the left to 3 ("7" becomes
    ''' "007"), getFullYear of the current year, UpdateDate through getCCYYMMDDStringFromDate,
    ''' TransType 2, RangeStart 6, RangeEnd 6, SummaryFlag 1, "Y" in update mode else "N",
    ''' ManualTransNumber 6, a 180-character transaction number block, Description 30 and 20 blanks.
    ''' Padding never shortens, so a longer value shifts every later field, and a property set to
    ''' Nothing throws.
    ''' </summary>
    Private Function ParmsAsString() As String
        Dim msg As New StringBuilder
        msg.Append(MainForm.CurrentDistrict.PadLeft(3, CChar("0")))
        msg.Append(Me.District.PadLeft(3, CChar("0")))
        msg.Append(getFullYear(MainForm.CurrentYear))
        msg.Append(getCCYYMMDDStringFromDate(Me.UpdateDate))
        msg.Append(Me.TransType.PadRight(2, CChar(" ")))
        msg.Append(Me.RangeStart.PadRight(6, CChar(" ")))
        msg.Append(Me.RangeEnd.PadRight(6, CChar(" ")))
        msg.Append(Me.SummaryFlag.PadRight(1, CChar(" ")))
        If Me.UpdateMode = UpdateModes.UpdateMode Then msg.Append("Y") Else msg.Append("N")
        msg.Append(Me.ManualTransNumber.PadRight(6, CChar(" ")))
        Dim Data1 As String = ""
        Dim CopyStart As Integer = 1
        ' Thirty 6-character slots; each transaction number fills the next one.
        Data1 = Data1.PadRight(180, CChar(" "))
        If Not IsNothing(TransNumber) Then
            Try
                For I As Integer = 0 To UBound(TransNumber)
                    ' The Mid$ statement replaces only 6 characters, so a longer number
                    ' contributes just its first 6.
                    Mid$(Data1, CopyStart, 6) = TransNumber(I).PadRight(6, CChar(" "))
                    CopyStart += 6
                Next
            Catch ex As Exception
                '   just in case...
            End Try
        End If
        msg.Append(Data1)
        msg.Append(Me.Description.PadRight(30, CChar(" ")))
        Dim VoucherName As String = ""
        msg.Append(VoucherName.PadRight(20, CChar(" "))) 'voucher name goes here now
        Return (msg.ToString)
    End Function

    ''' <summary>
    ''' Returns False only when the server answers with a status other than 01, 02 or 03, with its
    ''' text in DBErrorMessage. A timeout ends the wait without touching the result, so it returns
    ''' True with empty outputs.
    ''' </summary>
    Friend Function UpdateTransfer() As Boolean

        _DBErrorMessage = ""
        _TransactionNumber = ""
        _DBErrorSuccess = True
        _NumOfRecsReturned = -1
        ' Validate mode rebuilds Accounts from this reply; in update mode rows from an earlier
        ' validation stay in place.
        If Me._UpdateMode = UpdateModes.ValidateMode Then _Accounts = Nothing

        ' Built before waiting for the shared flag, from the property values as they are now.
        Dim outgoingMessage As String = Me.ParmsAsString

        ' Waits for any other request on the shared callback to finish before rewiring it.
        While IsProcessing
            Application.DoEvents()
        End While

        IsProcessing = True

        With GLSCB
            ' Caching is off here; rows are taken from each message's strInfo in
            ' ProcessUpdateTransfer rather than from GLSCB.Records.
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
            .SuppressStatus = True
            ' These handlers are bound to this instance, so RemoveHandler must be given the same
            ' instance methods to detach them.
            AddHandler .NotifyProcessCommand, AddressOf Me.ProcessUpdateTransfer
            AddHandler .NotifyServerTimeout, AddressOf Me.HandleTimeout
        End With

        ' Uses the shared GL socket; task and command info are set on it before sending.
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "PAYXFR", "GENERAL")
        Dim ComInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_MySocket.TaskInfo, "04", "03", "00", "N", outgoingMessage)
        With _MySocket
            .CommandInfo = ComInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' Released by ProcessUpdateTransfer on status 03, 04 or any other final status, or by
        ' HandleTimeout.
        While IsProcessing
            Application.DoEvents()
        End While

        ' Handlers are detached after each call so they do not fire for later requests on the
        ' shared callback; removing one HandleTimeout already removed has no effect.
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf Me.ProcessUpdateTransfer
        Catch ex As Exception
            '   just in case...
        End Try

        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf Me.HandleTimeout
        Catch ex As Exception
            '   just in case...
        End Try

        Return _DBErrorSuccess

    End Function

    ''' <summary>
    ''' Reacts only to command 04 option 03 replies and routes on the header status.
    ''' </summary>
    Private Sub ProcessUpdateTransfer(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "04" And MH.strOption = "03" Then
            Dim RecSize As Integer = CInt(MH.strRec_Size)
            Dim NumRecs As Integer = CInt(MH.strNum_Recs)
            ' 01 and 02 keep the wait going, 03 ends it successfully, and 04 or any other status
            ' ends it with strInfo as the error message.
            Select Case MH.strStatus
                Case "01"
                    IsProcessing = True
                Case "02"
                    IsProcessing = True
                    If Me._UpdateMode = UpdateModes.ValidateMode Then
                        Try
                            Dim CopyStart As Integer = 1
                            ' strInfo carries NumRecs rows of 174 characters, appended after
                            ' earlier rows; two messages with 3 and 2 rows give Accounts indices 0
                            ' to 4. An exception drops only the remaining rows of that message.
                            For I As Integer = 1 To NumRecs
                                _NumOfRecsReturned += 1
                                ReDim Preserve _Accounts(_NumOfRecsReturned)
                                _Accounts(_NumOfRecsReturned) = New AcctClassInfo
                                Me._Accounts(_NumOfRecsReturned).FromString(Mid(strInfo, CopyStart, 174))
                                CopyStart += 174
                            Next
                        Catch ex As Exception
                            '   just in case...
                        End Try
                    Else
                        Try
                            ' In update mode the whole strInfo of a 02 message becomes the
                            ' transaction number; a later 02 message replaces it.
                            Me._TransactionNumber = strInfo
                        Catch ex As Exception
                            '   just in case...
                        End Try
                    End If
                Case "03"
                    IsProcessing = False
                Case "04"
                    Me._DBErrorSuccess = False
                    Me._DBErrorMessage = strInfo
                    IsProcessing = False

                Case Else
                    Me._DBErrorSuccess = False
                    Me._DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Detaches both handlers, releases the wait loop in UpdateTransfer and closes any progress
    ''' display, ignoring errors from each step.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf Me.ProcessUpdateTransfer
        Catch ex As Exception
            '   just in case...
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf Me.HandleTimeout
        Catch ex As Exception
            '   just in case...
        End Try
        IsProcessing = False
        Try
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
            '   just in case...
        End Try
    End Sub
End Class
