' Represents one 100-character link record as a tree node and fetches the full set of such records
' from the server. FromString cuts a record into fixed-width fields, and each property setter
' right-pads its value to that field's width so stored values keep their record shape. RetrieveAll
' sends the request, then spins on the shared IsProcessing flag while ProcessLinkNodeRetrieval or
' HandleTimeout, raised through GLSCB, fill the shared searchResults array and clear the flag.
' Because the flag and the results are shared, one retrieval runs at a time and each call replaces
' the previous results.
Imports TELTANORSystem.TELTANORNetBase

<Serializable()> Public Class LinkNode
    Inherits TreeNode

#Region "Attributes"

    ''' <summary>
    ''' Filled by ProcessLinkNodeRetrieval and returned by RetrieveAll; stays Nothing when no
    ''' records arrive or the server times out.
    ''' </summary>
    Private Shared searchResults() As LinkNode
    ''' <summary>
    ''' Exact length of one record; FromString throws on any other length.
    ''' </summary>
    Friend Shared ReadOnly BUFFER_LENGTH As Integer = 100

#End Region

#Region "Properties"

    ''' <summary>
    ''' Each field holds its value padded to the width used by its setter. Padding never shortens,
    ''' so a longer value is stored whole, and setting a property to Nothing throws because PadRight
    ''' is called on the value.
    ''' </summary>
    Private holdRecordType As String
    Private holdMasterFileID As String
    Private holdDescription As String
    Private holdVersion As String
    Private holdCategory1 As String
    Private holdCategory2 As String
    Private holdCategory3 As String
    Private holdCategoryRFU As String
    Private holdModuleTaskFlag As String
    Private holdModuleTaskName As String
    Private holdAccessFlag As String
    Private holdTransferCode As String
    Private holdAdditionalRFU As String

    Public Property RecordType() As String
        Get
            Return holdRecordType
        End Get
        Set(ByVal value As String)
            holdRecordType = value.PadRight(1, CChar(" "))
        End Set
    End Property

    Public Property MasterFileID() As String
        Get
            Return holdMasterFileID
        End Get
        Set(ByVal value As String)
            holdMasterFileID = value.PadRight(4, CChar(" "))
        End Set
    End Property

    Public Property Description() As String
        Get
            Return holdDescription
        End Get
        Set(ByVal value As String)
            ' Besides padding to 50, this setter copies the trimmed text to the node's Text and
            ' Name, so the tree shows "Cash" rather than "Cash" followed by 46 spaces.
            holdDescription = value.PadRight(50, CChar(" "))
            Me.Text = holdDescription.Trim
            Me.Name = holdDescription.Trim
        End Set
    End Property

    Public Property Version() As String
        Get
            Return holdVersion
        End Get
        Set(ByVal value As String)
            holdVersion = value.PadRight(2, CChar(" "))
        End Set
    End Property

    Public Property Category1() As String
        Get
            Return holdCategory1
        End Get
        Set(ByVal value As String)
            holdCategory1 = value.PadRight(4, CChar(" "))
        End Set
    End Property

    Public Property Category2() As String
        Get
            Return holdCategory2
        End Get
        Set(ByVal value As String)
            holdCategory2 = value.PadRight(4, CChar(" "))
        End Set
    End Property

    Public Property Category3() As String
        Get
            Return holdCategory3
        End Get
        Set(ByVal value As String)
            holdCategory3 = value.PadRight(4, CChar(" "))
        End Set
    End Property

    Public Property CategoryRFU() As String
        Get
            Return holdCategoryRFU
        End Get
        Set(ByVal value As String)
            holdCategoryRFU = value.PadRight(4, CChar(" "))
        End Set
    End Property

    Public Property ModuleTaskFlag() As String
        Get
            Return holdModuleTaskFlag
        End Get
        Set(ByVal value As String)
            holdModuleTaskFlag = value.PadRight(1, CChar(" "))
        End Set
    End Property

    Public Property ModuleTaskName() As String
        Get
            Return holdModuleTaskName
        End Get
        Set(ByVal value As String)
            holdModuleTaskName = value.PadRight(10, CChar(" "))
        End Set
    End Property

    Public Property AccessFlag() As String
        Get
            Return holdAccessFlag
        End Get
        Set(ByVal value As String)
            holdAccessFlag = value.PadRight(1, CChar(" "))
        End Set
    End Property

    Public ReadOnly Property Omit() As Boolean
        Get
            ' True only for the exact flag "O"; the 1-wide padding leaves a stored "O" unchanged.
            If holdAccessFlag = "O" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Property TransferCode() As String
        Get
            Return holdTransferCode
        End Get
        Set(ByVal value As String)
            holdTransferCode = value.PadRight(4, CChar(" "))
        End Set
    End Property

    Public Property AdditionalRFU() As String
        Get
            Return holdAdditionalRFU
        End Get
        Set(ByVal value As String)
            holdAdditionalRFU = value.PadRight(7, CChar(" "))
        End Set
    End Property

#End Region

#Region "Shared Methods"

    ''' <summary>
    ''' Shows a node whose master file ID is non-empty and whose access flag is not "O"; a flag of
    ''' "X" set by FromString still passes this test.
    ''' </summary>
    Public Shared Function ShouldLinkNodeBeDisplayed(ByVal theLN As LinkNode) As Boolean
        If theLN.MasterFileID.Length > 0 AndAlso theLN.AccessFlag <> "O" Then
            Return (True)
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Parses one record by zero-based offsets: 0 record type (1), 1 master file ID (4), 5
    ''' description (50), 55 version (2), 57, 61 and 65 categories (4 each), 69 CategoryRFU (8), 77
    ''' module task flag (1), 78 module task name (10), 88 access flag (1), 89 transfer code (4), 93
    ''' AdditionalRFU (7), ending at 100.
    ''' </summary>
    Public Shared Function FromString(ByVal buffer As String) As LinkNode
        If buffer.Length <> BUFFER_LENGTH Then
            Throw New InvalidCastException(String.Format("The buffer length should be exactly {0}", BUFFER_LENGTH))
        End If
        Dim newEntry As New LinkNode
        With newEntry
            ' Most fields are written directly, bypassing the setters; Description and Version go
            ' through them, so Description also sets Text and Name.
            .holdRecordType = buffer.Substring(0, 1)
            .holdMasterFileID = buffer.Substring(1, 4)
            .Description = buffer.Substring(5, 50)
            .Version = buffer.Substring(55, 2)
            .holdCategory1 = buffer.Substring(57, 4)
            .holdCategory2 = buffer.Substring(61, 4)
            .holdCategory3 = buffer.Substring(65, 4)
            .holdCategoryRFU = buffer.Substring(69, 8)
            .holdModuleTaskFlag = buffer.Substring(77, 1)
            .holdModuleTaskName = buffer.Substring(78, 10)
            .holdAccessFlag = buffer.Substring(88, 1)
            ' For PG03 and PG04 the server's access flag is replaced by "X" when the matching user
            ' security setting is False; otherwise the flag from the record is kept.
            If .holdMasterFileID = "PG03" Then 'only allow access to transactions being done in single entry user sec
                If UserSecurityManager.USERSEC_PG02xx.SingleCanMergeTransactions = False Then
                    .holdAccessFlag = "X"
                End If
            End If
            If .holdMasterFileID = "PG04" Then 'only allow access to transactions being done in cross entry user sec
                If UserSecurityManager.USERSEC_PG02xx.CrossCanMergeTransactions = False Then
                    .holdAccessFlag = "X"
                End If
            End If
            .holdTransferCode = buffer.Substring(89, 4)
            .holdAdditionalRFU = buffer.Substring(93, 7)
        End With
        Return (newEntry)
    End Function

    ''' <summary>
    ''' Blocks the caller while keeping the UI responsive: it waits for any request already holding
    ''' IsProcessing, claims the flag, wires the handlers, sends command 02 option 01 and pumps
    ''' messages until a handler clears the flag. Returns the parsed nodes, or Nothing after a
    ''' timeout or an empty reply.
    ''' </summary>
    Protected Friend Shared Function RetrieveAll(ByRef SearchSocket As TELTANORSocketProxy) As LinkNode()
        Dim auxiliary As String = " "

        ' Another request owns the shared socket callback; wait until it finishes before changing
        ' its caching mode and handlers.
        While IsProcessing
            Application.DoEvents()
        End While

        IsProcessing = True

        With GLSCB
            ' Record caching lets the receive-complete handler read every returned record at once
            ' from GLSCB.Records.
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            AddHandler .NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With

        ' Cleared so a timeout or empty reply returns Nothing instead of the previous call's
        ' nodes.
        searchResults = Nothing

        SearchSocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GL01", "PAYXFR", "GENERAL")
        Try
            SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "02", "01", "00", "N", auxiliary))
        Catch
            RemoveHandler GLSCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
            IsProcessing = False
            Throw
        End Try

        While IsProcessing
            Application.DoEvents()
        End While

        ' Detached after every call so the handlers do not run again for later requests on GLSCB;
        ' on the timeout path they are already gone.
        Try
            RemoveHandler GLSCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
        Catch ex As Exception
            '   just in case...
        End Try

        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            '   just in case...
        End Try

        Return searchResults

    End Function

    ''' <summary>
    ''' Replies other than command 02 option 01 are ignored and leave IsProcessing set.
    ''' </summary>
    Private Shared Sub ProcessLinkNodeRetrieval(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "02" And MH.strOption = "01" Then

            Dim recs() As String = GLSCB.Records

            ' An empty first slot means the server sent no records, so searchResults stays
            ' Nothing.
            If recs(LBound(recs)) Is Nothing Then
                IsProcessing = False
                Exit Sub
            End If

            ' Each split record goes to FromString, so each must be exactly BUFFER_LENGTH
            ' characters or parsing throws.
            Dim splitRecs() As String = SplitRecords(recs, BUFFER_LENGTH)

            Application.DoEvents()

            ' Grown one slot per record, so three split records give indices 0 to 2.
            ReDim searchResults(0)

            For x As Integer = LBound(splitRecs) To UBound(splitRecs)
                ReDim Preserve searchResults(x)
                searchResults(x) = FromString(splitRecs(x))
            Next

            IsProcessing = False

        End If

    End Sub

    ''' <summary>
    ''' Detaches both handlers and releases the wait loop in RetrieveAll, which then returns
    ''' Nothing, and shows the timeout in the main form status.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler GLSCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
        Catch ex As Exception
            '   just in case...
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            '   just in case...
        End Try
        IsProcessing = False
        modGlobal.SetFormDisplayStatus(MainForm, "Server timed out")
    End Sub

#End Region

    ''' <summary>
    ''' Copies through the setters, which re-pad already padded values and so leave them unchanged.
    ''' </summary>
    Public Overrides Function Clone() As Object

        Dim newNode As LinkNode = CType(MyBase.Clone(), LinkNode)
        With newNode
            ' The Description setter below overwrites this Text with the trimmed description.
            .Text = Me.Text
            .RecordType = Me.RecordType
            .MasterFileID = Me.MasterFileID
            .Description = Me.Description
            .Version = Me.Version
            .Category1 = Me.Category1
            .Category2 = Me.Category2
            .Category3 = Me.Category3
            .CategoryRFU = Me.CategoryRFU
            .ModuleTaskFlag = Me.ModuleTaskFlag
            .ModuleTaskName = Me.ModuleTaskName
            .AccessFlag = Me.AccessFlag
            .TransferCode = Me.TransferCode
            .AdditionalRFU = Me.AdditionalRFU
            .ToolTipText = Me.ToolTipText
        End With
        Return (newNode)

    End Function

    ''' <summary>
    ''' Returns the padded description, 50 characters with trailing spaces for a short one, not the
    ''' trimmed Text.
    ''' </summary>
    Public Overrides Function ToString() As String

        Return (Me.Description)

    End Function

End Class
