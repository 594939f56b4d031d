' Searches transfer header records for one district and year, in either single-fund or cross-fund
' mode, lists them in an eight-column grid, and runs context-menu actions on the selected row:
' quick-view report, inspect, delete, notes, warrant history, add, and attachments. The Load
' handler clears the control, fills the district list, builds the grid and restores its saved
' layout, then clears _InitialLoad so EnableDisableFields can apply permission rules.
' PerformSearch gathers the filter fields into a server request and hands the result to LoadData,
' which fills the grid by column position. Every Selected* property, MyRowEnter and the action
' handlers read those same column indices. Attachment lists are cached per row in a TransferRecord
' stored in the row's Tag. Access flags sit in one Shared object that every instance of the
' control overwrites each time its context menu opens.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.WCFServices.Wrappers

Partial Public Class uctlSingleFund

#Region " Class Members "
    ''' <summary>
    ''' Raised on every grid selection change with Nothing as the EventArgs, so listeners must
    ''' re-read the Selected* properties to learn the new row.
    ''' </summary>
    Public Event RowChanged(ByVal Sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Set only by the constructor. It chooses the search type, the security flags, the saved grid
    ''' layout key and the attachment doc type.
    ''' </summary>
    Private _FundMode As FundModes
    ''' <summary>
    ''' Passed through to the frmAddTrans and frmPayTrans dialogs.
    ''' </summary>
    Private _LN As LinkNode
    ''' <summary>
    ''' True only while LoadData fills the grid, so MyRowEnter skips its server notes check during
    ''' that time.
    ''' </summary>
    Private _LoadingGrid As Boolean = False
    ''' <summary>
    ''' Stays True until Load has built the dropdowns and the grid. While it is True,
    ''' EnableDisableFields skips the permission-driven menu state and only sets the approval filter
    ''' fields.
    ''' </summary>
    Private _InitialLoad As Boolean = True

    ''' <summary>
    ''' Lists the two doc types this control maps transfers to, matching the TP/TQ choice in
    ''' TransferRecord.AttachmentDocType and the cases in GetDocTypeAccess.
    ''' </summary>
    Public Shared ReadOnly __supportedDocTypes As New List(Of MarshallerObjects.AttachmentDocType)({
        MarshallerObjects.AttachmentDocType.TP,
        MarshallerObjects.AttachmentDocType.TQ})

    ''' <summary>
    ''' Shared, so one object serves every instance of the control. ContextMenu1_Opening rewrites
    ''' its access flags each time a menu opens, and GetDocTypeAccess reads whatever the last
    ''' opening wrote.
    ''' </summary>
    Private Shared ReadOnly CurrentAttachmentInfo As New TransfersAttachmentInfo
#End Region

#Region " Class Properties "
    Public ReadOnly Property FundMode() As FundModes
        Get
            Return _FundMode
        End Get
    End Property
    Public Property CallingLinkNode() As LinkNode
        Get
            Return _LN
        End Get
        Set(ByVal Value As LinkNode)
            _LN = Value
        End Set
    End Property

    ''' <summary>
    ''' Column 0 holds the transfer code (TransCode in LoadData). Any failure, such as an empty grid
    ''' or no current row, returns "" instead of throwing.
    ''' </summary>
    Public ReadOnly Property SelectedTransferCode() As String
        Get
            Try
                Return grdMain.Item(0, grdMain.RowIndex).Value
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Column 1 holds the transfer number. Delete, quick view and the attachment record all key on
    ''' it.
    ''' </summary>
    Public ReadOnly Property SelectedTransferNumber() As String
        Get
            Try
                Return grdMain.Item(1, grdMain.RowIndex).Value
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' A row counts as approved when column 6 (App Date) is not blank. LoadData writes that cell
    ''' only for non-zero approval dates, so blank means unapproved. The inner Try turns a failed
    ''' cell read into "", so an empty grid yields False. EnableDisableFields uses the result to
    ''' block deleting approved rows.
    ''' </summary>
    Public ReadOnly Property SelectedRowApproved() As Boolean
        Get
            Try
                Dim value As String = ""

                Try
                    value = grdMain.Item(6, grdMain.RowIndex).Value
                Catch ex As Exception

                End Try


                ' A cell that was never written has a Nothing value, and calling Trim on it would
                ' throw.
                If IsNothing(value) Then
                    Return False
                End If

                If value.Trim() = "" Then
                    Return False
                Else
                    Return True
                End If

            Catch ex As Exception
            End Try

            ' Reached only when something inside the outer Try throws, because every other path
            ' returns earlier. In that case the row is treated as approved, which keeps delete
            ' disabled.
            Return True

        End Get
    End Property

    ''' <summary>
    ''' Column 2 holds the warrant number. cmnuShowHistory treats "" and "00000000" as having no
    ''' warrant.
    ''' </summary>
    Public ReadOnly Property SelectedWarrantNumber() As String
        Get
            Try
                Return grdMain.Item(2, grdMain.RowIndex).Value
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Any exception while reading RowCount reports False, the same as an empty grid.
    ''' </summary>
    Public ReadOnly Property GridHasEntry() As Boolean
        Get
            Try
                If grdMain.RowCount > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Holds per-module attachment access flags and counts. HasAttachmentsAccess is True when
    ''' either flag is set, and ContextMenu1_Opening uses it to enable the attachments menu item.
    ''' </summary>
    Public Class TransfersAttachmentInfo
        ' To start of with, we need to know whether each docs user has access to them
        Public Property HasTPAccess As Boolean
        Public Property HasTQAccess As Boolean

        Public Property TPAttachmentCount As Integer
        Public Property TQAttachmentCount As Integer

        Public ReadOnly Property HasAttachmentsAccess As Boolean
            Get
                Return HasTPAccess OrElse HasTQAccess
            End Get
        End Property

        Public ReadOnly Property TotalAttachmentCount As Integer
            Get
                ' Sum of both counts, for example 2 TP plus 3 TQ gives 5.
                Return TPAttachmentCount + TQAttachmentCount
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One entry in the attachments submenu. A boxed copy is stored in the menu item's Tag, so
    ''' ShowSelectedAttachment can pass the same key fields and the row position back to
    ''' AttachmentsManager.DisplayAttachment.
    ''' </summary>
    Public Structure AttachmentItemInfo
        Public Dist As String
        Public FY As String
        Public Id As String
        ''' <summary>
        ''' Zero-based position of the file in the lookup data set's first table, assigned in table
        ''' order by csmRefreshAttachmentsList_Click.
        ''' </summary>
        Public AttachmentIdx As Integer
        Public Docype As MarshallerObjects.AttachmentDocType
        Public MenuName As String
        Public MenuText As String

        Public Sub New(dist As String, fy As String, id As String, attachmentIdx As Integer, docType As MarshallerObjects.AttachmentDocType, menuName As String, menuText As String)
            Me.Dist = dist
            Me.FY = fy
            Me.Id = id
            Me.AttachmentIdx = attachmentIdx
            Me.Docype = docType
            Me.MenuName = menuName
            Me.MenuText = menuText
        End Sub
    End Structure

    ''' <summary>
    ''' Cached in a grid row's Tag. It keys a transfer by Dist, FY and TransferNo, and Attachments
    ''' holds the last list loaded from the server, so the dropdown can be rebuilt without another
    ''' call.
    ''' </summary>
    Public Class TransferRecord
        Public Property Dist As String
        Public Property FY As String
        Public Property TransferNo As String
        Public Property FundMode As FundModes

        Public ReadOnly Property AttachmentDocType() As MarshallerObjects.AttachmentDocType
            Get
                ' SingleFund maps to TP and every other mode, such as CrossFund, maps to TQ. IIf
                ' evaluates both branches and returns Object, which is converted back to the enum.
                Return IIf(Me.FundMode = FundModes.SingleFund, MarshallerObjects.AttachmentDocType.TP, MarshallerObjects.AttachmentDocType.TQ)
            End Get
        End Property

        Public Property Attachments As List(Of AttachmentItemInfo)

        ''' <summary>
        ''' Supplies user-level defaults. FY falls back to UserYear when the main form's CurrentYear
        ''' is blank or whitespace. The object initializers used in this file run after the
        ''' constructor and overwrite Dist and FY.
        ''' </summary>
        Public Sub New()
            Me.Dist = TELTANORClass.UserDiNo
            Me.FY = EntryPoint.MainForm.CurrentYear

            If String.IsNullOrWhiteSpace(Me.FY) Then Me.FY = TELTANORClass.UserYear
        End Sub
    End Class


#Region " Class Constructors "

    ''' <summary>
    ''' The fund mode can only be set here, because FundMode has no setter.
    ''' </summary>
    Public Sub New(ByVal pFundMode As FundModes)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _FundMode = pFundMode

    End Sub
#End Region

#Region " Form Load/unload "
    ''' <summary>
    ''' Order matters here. ClearControl runs before the dropdown and grid are built, and
    ''' _InitialLoad is cleared just before EnableDisableFields, so the first call applies the
    ''' permission rules.
    ''' </summary>
    Private Sub uctlSingleFund_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ClearControl(Me)

        LoadDropdowns()
        FormatMainGrid()
        _InitialLoad = False
        EnableDisableFields()
        ' Add attachments support
        On Error Resume Next
        ' The On Error Resume Next above covers only this icon load, the last statement. A missing
        ' icon leaves the menu item without an image instead of failing Load.
        csmAttachments.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFOLDER24").ToBitmap
    End Sub

    ''' <summary>
    ''' True only during the programmatic ShowDropDown in the refresh handler. While it is True,
    ''' DropDownOpening leaves the submenu alone and the refresh handler fills it itself.
    ''' </summary>
    Private dontUseAttachmentsCache As Boolean = False

    ''' <summary>
    ''' Rebuilds the submenu from the cached TransferRecord. "Refresh List" always comes first,
    ''' followed by a separator and one item per cached attachment. A row with no record or no
    ''' cached list shows only "Refresh List", so the user must refresh before any server query
    ''' happens. Errors, such as no current row, are swallowed.
    ''' </summary>
    Private Sub csmAttachments_DropDownOpening(sender As Object, e As EventArgs) Handles csmAttachments.DropDownOpening
        Try
            'Do NOT implicitly reload the attachments list if we are OPENING the context menu programmatically!!!
            If Me.dontUseAttachmentsCache = True Then Exit Sub

            Dim trRecord As TransferRecord = TryCast(Me.grdMain.CurrentRow.Tag, TransferRecord)

            ' Clearing first keeps repeated openings from duplicating items.
            Me.csmAttachments.DropDownItems.Clear()

            Dim mnuRefreshAttchList = Me.csmAttachments.DropDownItems.Add("Refresh List", Nothing, AddressOf csmRefreshAttachmentsList_Click)
            mnuRefreshAttchList.Name = "csmRefreshAttachmentsList"

            If trRecord Is Nothing Then
                Exit Sub
            End If

            If trRecord.Attachments Is Nothing Then Exit Sub

            Dim attachList As List(Of AttachmentItemInfo) = TryCast(trRecord.Attachments, List(Of AttachmentItemInfo))

            If attachList Is Nothing OrElse attachList.Count <= 0 Then
                Exit Sub
            End If

            ' The separator is added only once at least one attachment exists.
            Me.csmAttachments.DropDownItems.Add(New ToolStripSeparator)

            attachList.ForEach(Sub(ai As AttachmentItemInfo)
                                   ' MenuText is the visible caption, and MenuName comes from
                                   ' GetMenuName.
                                   Dim mnuAttach As ToolStripMenuItem = Me.csmAttachments.DropDownItems.Add(ai.MenuText, Nothing, AddressOf ShowSelectedAttachment)
                                   mnuAttach.Tag = ai
                                   mnuAttach.Name = ai.MenuName
                               End Sub)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the attachment tool for the current row, creating its TransferRecord on first use.
    ''' Under On Error Resume Next a failure moves on to the next line. If the Tag stays Nothing,
    ''' TryCast gives Nothing and the launch is skipped.
    ''' </summary>
    Private Sub csmAttachments_Click(sender As Object, e As EventArgs) Handles csmAttachments.Click
        On Error Resume Next

        ' The initializer replaces the constructor defaults with the district combo's value, the
        ' main form's year, the selected transfer number and this control's fund mode.
        If Me.grdMain.CurrentRow.Tag Is Nothing Then Me.grdMain.CurrentRow.Tag = New TransferRecord() With {.Dist = Me.cboDistrict.SelectedValue.ToString(), .FY = EntryPoint.MainForm.CurrentYear, .TransferNo = Me.SelectedTransferNumber, .FundMode = Me._FundMode}

        Dim trRecord As TransferRecord = TryCast(Me.grdMain.CurrentRow.Tag, TransferRecord)

        If trRecord IsNot Nothing Then
            AttachmentsManager.LaunchAttachmentTool(trRecord.AttachmentDocType, trRecord.Dist, trRecord.FY, trRecord.TransferNo)
        End If
    End Sub

    ''' <summary>
    ''' Fetches the current row's attachment list from the server, caches it on the TransferRecord
    ''' and reopens the context menu with the new submenu. The wait cursor also acts as a busy
    ''' guard: a click while it is showing returns at once, and Finally always restores the default
    ''' cursor.
    ''' </summary>
    Private Sub csmRefreshAttachmentsList_Click(sender As Object, e As EventArgs)

        Try
            If Me.Cursor = Cursors.WaitCursor Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            ' Same lazy record creation as csmAttachments_Click, so either entry point can run
            ' first.
            If Me.grdMain.CurrentRow.Tag Is Nothing Then Me.grdMain.CurrentRow.Tag = New TransferRecord() With {.Dist = Me.cboDistrict.SelectedValue.ToString(), .FY = EntryPoint.MainForm.CurrentYear, .TransferNo = Me.SelectedTransferNumber, .FundMode = Me._FundMode}

            'If attachments are not available, check them.
            Dim trRecord As TransferRecord = TryCast(Me.grdMain.CurrentRow.Tag, TransferRecord)

            If trRecord Is Nothing Then Exit Sub

            Dim dist As String = trRecord.Dist
            Dim transferNo As String = trRecord.TransferNo
            Dim FY As String = trRecord.FY
            Dim docType As MarshallerObjects.AttachmentDocType = trRecord.AttachmentDocType

            Dim row As Integer = Me.grdMain.CurrentRow.Index
            ' Running position that becomes each item's AttachmentIdx and menu-name suffix.
            Dim index As Integer = 0

            ' Each missing key shows an error and exits. Finally still resets the cursor.
            If String.IsNullOrWhiteSpace(dist) Then
                MessageBox.Show("The Dist # could not be resolved.", "Attachments", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If String.IsNullOrWhiteSpace(FY) Then
                MessageBox.Show("The FY could not be resolved.", "Attachments", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If String.IsNullOrWhiteSpace(transferNo) Then
                MessageBox.Show("The Transfer # could not be resolved.", "Attachments", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim attachItems As New List(Of AttachmentItemInfo)
            Dim attachLookuPdata As MarshallerObjects.AttachmentLookupdata = Nothing

            ' Reads the shared flags written in ContextMenu1_Opening. Without access, attachItems
            ' stays empty, that empty list is cached, and the menu shows only "Refresh List".
            If GetDocTypeAccess(docType) Then
                Dim id As String = transferNo

                If String.IsNullOrWhiteSpace(id) Then Exit Sub
                attachLookuPdata = AttachmentsManager.GetAttachmentsList(docType, dist, FY, id)

                ' A Nothing result or HasFiles False leaves the list empty.
                If attachLookuPdata IsNot Nothing AndAlso attachLookuPdata.HasFiles = True Then
                    index = 0

                    ' Rows are taken in table order, and the lambda updates the outer index
                    ' variable. For example, three rows get AttachmentIdx 0, 1 and 2 and names
                    ' ending in _0, _1 and _2.
                    attachLookuPdata.Attachment_DataSet.Tables(0).Rows.Cast(Of DataRow).ToList.ForEach(Sub(dr As DataRow)
                                                                                                           Dim menuName As String = GetMenuName(docType, index)
                                                                                                           Dim menuText As String = GetMenuText(dr)

                                                                                                           Dim attachInfo = New AttachmentItemInfo(dist, FY, id, index, docType, menuName, menuText)
                                                                                                           attachItems.Add(attachInfo)

                                                                                                           index += 1
                                                                                                       End Sub)
                End If
            End If

            Try
                ' The list is cached even when empty, so a later DropDownOpening shows no stale
                ' entries from an earlier load.
                trRecord.Attachments = attachItems

                Me.csmAttachments.DropDownItems.Clear()

                Dim mnuRefreshAttchList = Me.csmAttachments.DropDownItems.Add("Refresh List", Nothing, AddressOf csmRefreshAttachmentsList_Click)
                mnuRefreshAttchList.Name = "csmRefreshAttachmentsList"

                ' The flag makes DropDownOpening return at once instead of rebuilding from the
                ' cache. The attachment items are added below, after the dropdown is already open.
                Me.dontUseAttachmentsCache = True
                ' Showing ContextMenu1 raises its Opening event, which re-reads the access flags
                ' before the submenu opens.
                Me.ContextMenu1.Show()
                Me.csmAttachments.ShowDropDown()
                Me.dontUseAttachmentsCache = False

                If attachItems Is Nothing OrElse attachItems.Count <= 0 Then
                    Exit Sub
                End If

                Me.csmAttachments.DropDownItems.Add(New ToolStripSeparator)

                attachItems.ForEach(Sub(ai As AttachmentItemInfo)
                                        Dim mnuAttach As ToolStripMenuItem = Me.csmAttachments.DropDownItems.Add(ai.MenuText, Nothing, AddressOf ShowSelectedAttachment)
                                        mnuAttach.Tag = ai
                                        mnuAttach.Name = ai.MenuName
                                    End Sub)
            Catch ex As Exception
            End Try

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds "gDocType - gDescription"; for example, "INV" and "Invoice" give "INV - Invoice". The
    ''' types "*PO" and "*REQ" replace the whole caption. If a column is missing, the exception is
    ''' swallowed and whatever text was built so far is returned, which is empty if the first line
    ''' failed.
    ''' </summary>
    Private Shared Function GetMenuText(dr As DataRow) As String
        Dim menuText As String = String.Empty

        Try
            menuText = dr("gDocType").ToString() + " - " + dr("gDescription").ToString()
            If dr("gDocType").ToString() = "*PO" Then menuText = "PO - *Traditional*"
            If dr("gDocType").ToString() = "*REQ" Then menuText = "REQ - *Traditional*"
        Catch ex As Exception

        End Try

        Return menuText
    End Function

    ''' <summary>
    ''' For example, PO with index 2 gives "mnuLoaded2Attach_PO_2".
    ''' </summary>
    Private Shared Function GetMenuName(docType As MarshallerObjects.AttachmentDocType, index As Integer) As String
        Return "mnuLoaded2Attach_" & GetDocTypeName(docType) & "_" & index.ToString
    End Function

    ''' <summary>
    ''' Only PO, PM and REQ have their own names. TP, TQ and any other type fall to Case Else, so
    ''' names built for this control's doc types end in "_PO_n".
    ''' </summary>
    Private Shared Function GetDocTypeName(docType As MarshallerObjects.AttachmentDocType) As String
        Select Case docType
            Case MarshallerObjects.AttachmentDocType.PO : Return "PO"
            Case MarshallerObjects.AttachmentDocType.PM : Return "PM"
            Case MarshallerObjects.AttachmentDocType.REQ : Return "REQ"
            Case Else : Return "PO"
        End Select
    End Function

    ''' <summary>
    ''' Only TP and TQ can grant access. Any other doc type returns False, so no server lookup is
    ''' made for it.
    ''' </summary>
    Private Shared Function GetDocTypeAccess(docType As MarshallerObjects.AttachmentDocType) As Boolean
        Select Case docType
            Case MarshallerObjects.AttachmentDocType.TP : Return CurrentAttachmentInfo.HasTPAccess
            Case MarshallerObjects.AttachmentDocType.TQ : Return CurrentAttachmentInfo.HasTQAccess
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' The sender is the clicked submenu item, whose Tag holds the AttachmentItemInfo set when the
    ''' submenu was built. Any failure is swallowed silently.
    ''' </summary>
    Private Sub ShowSelectedAttachment(sender As Object, e As EventArgs)
        Try
            ' Just do a Try with no logging (actions)!

            Dim currentItem As AttachmentItemInfo = CType(CType(sender, ToolStripMenuItem).Tag, AttachmentItemInfo)
            AttachmentsManager.DisplayAttachment(currentItem.Docype, currentItem.Dist, currentItem.FY, currentItem.Id, currentItem.AttachmentIdx)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-queries attachment access for both modules on every opening, writes it to the shared
    ''' CurrentAttachmentInfo, and enables the attachments item when either module grants access. If
    ''' a query throws, Enabled keeps its previous value.
    ''' </summary>
    Private Sub ContextMenu1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenu1.Opening
        Try
            With CurrentAttachmentInfo
                .HasTPAccess = AttachmentsManager.GetAttachmentAccessForModule("TP").HasAccess
                .HasTQAccess = AttachmentsManager.GetAttachmentAccessForModule("TQ").HasAccess
            End With

            csmAttachments.Enabled = CurrentAttachmentInfo.HasAttachmentsAccess
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " DG Events "
    Public Delegate Sub SetCorrectRow(ByVal hti As DataGridView.HitTestInfo)
    ''' <summary>
    ''' On a single right-click, moves the current row to the row under the pointer so the context
    ''' menu acts on it. HitTest runs now with the click coordinates, and BeginInvoke defers the row
    ''' change until the grid has finished its own mouse handling.
    ''' </summary>
    Private Sub grdMain_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdMain.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.Clicks = 1 Then
                Try
                    Dim newSetCorrectRow As New SetCorrectRow(AddressOf SetCorrectRow_grdMain)
                    Me.grdMain.BeginInvoke(newSetCorrectRow, New Object() {Me.grdMain.HitTest(e.X, e.Y)})

                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Context menu click events "
    ''' <summary>
    ''' Returns early when there is no real warrant number. It first validates the warrant with all
    ''' three option flags set to "N". Only if that passes does it load the warrant's add records
    ''' into the same PayTransfer object and show them in frmWarrHistory. All errors are swallowed.
    ''' </summary>
    Private Sub cmnuShowHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuShowHistory.Click
        Try
            If SelectedWarrantNumber.Trim = "" Then
                Exit Sub
            End If
            If SelectedWarrantNumber = "00000000" Then
                Exit Sub
            End If

            Dim ValidateAdd As New PayTransfer.ValidateAddBuffer
            ValidateAdd.District = EntryPoint.MainForm.CurrentDistrict
            ' FiscalYear goes through getFullYear, while TransYear below passes CurrentYear
            ' unchanged.
            ValidateAdd.FiscalYear = getFullYear(EntryPoint.MainForm.CurrentYear)
            ValidateAdd.ValidationType = PayTransfer.ValidateAddBuffer.ValType.Warrant
            ValidateAdd.WarrantNo = SelectedWarrantNumber
            ValidateAdd.ProcessBen = "N"
            ValidateAdd.GenBenCredits = "N"
            ValidateAdd.ForceRemap = "N"
            ValidateAdd.TransCode = SelectedTransferCode
            ValidateAdd.TransYear = EntryPoint.MainForm.CurrentYear

            Dim wrTrans As New PayTransfer

            If wrTrans.ValidateAdd(ValidateAdd) = True Then
                With wrTrans
                    Dim mbWarrantData As New PayTransfer.GetWarrantAddBuffer
                    mbWarrantData.District = EntryPoint.MainForm.CurrentDistrict
                    mbWarrantData.FiscalYear = getFullYear(EntryPoint.MainForm.CurrentYear)
                    mbWarrantData.WarrantNo = SelectedWarrantNumber

                    If .GetWarrantAddRecords(mbWarrantData) = True Then
                        ' The dialog reads the records that GetWarrantAddRecords loaded into
                        ' wrTrans.
                        Dim oForm As New frmWarrHistory(wrTrans)
                        Try
                            oForm.ShowDialog(Me)
                        Catch ex As Exception

                        End Try
                        ' A form shown with ShowDialog is not disposed when it closes, so Dispose
                        ' is called here, outside the Try so it runs even when the dialog throws.
                        oForm.Dispose()
                    End If
                End With
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both branches open frmAddTrans in ADD_MODE with the selected warrant. They differ only in
    ''' the FundModes value passed.
    ''' </summary>
    Private Sub cmnuAddWarrant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuAddWarrant.Click
        If _FundMode = FundModes.SingleFund Then
            Dim oChild As New frmAddTrans(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE, CallingLinkNode, FundModes.SingleFund, SelectedWarrantNumber)
            Try
                oChild.ShowDialog(Me)
            Catch ex As Exception

            End Try
            oChild.Dispose()
        Else
            Dim oChild As New frmAddTrans(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE, CallingLinkNode, FundModes.CrossFund, SelectedWarrantNumber)
            Try
                oChild.ShowDialog(Me)
            Catch ex As Exception

            End Try
            oChild.Dispose()
        End If
    End Sub

    Private Sub cmnuQuickView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuQuickView.Click
        CreateQuickView()
    End Sub
    Private Sub cmnuInspect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuInspect.Click
        InspectPayTrans()
    End Sub
    Private Sub cmnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuDelete.Click
        DeletePayTrans()
    End Sub
    ''' <summary>
    ''' Picks the single-fund or cross-fund code and note mode: ViewOnly opens the notes form in
    ''' VIEW_MODE and any other mode opens it in ADD_MODE. The transfer number comes unpadded from
    ''' column 1, unlike the zero-padded value MyRowEnter sends.
    ''' </summary>
    Private Sub cmnuNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuNotes.Click
        Dim strSFCross As String = ""
        Dim enumMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        If _FundMode = FundModes.SingleFund Then
            strSFCross = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
            If UserSecurityManager.USERSEC_GLNOTExx.SingleNoteMode = UserSecurityManager.USERSEC_GLNOTExx.Note_Mode.ViewOnly Then
                enumMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEW_MODE
            Else
                enumMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE
            End If
        Else
            strSFCross = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
            If UserSecurityManager.USERSEC_GLNOTExx.CrossNoteMode = UserSecurityManager.USERSEC_GLNOTExx.Note_Mode.ViewOnly Then
                enumMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEW_MODE
            Else
                enumMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE
            End If
        End If

        Dim oChild As New frmNotes(enumMode, strSFCross, CStr(grdMain.Item(1, grdMain.RowIndex).Value), EntryPoint.MainForm.CurrentYear, EntryPoint.MainForm.CurrentDistrict)
        ' Lets a note saved in the dialog bold the Notes item right away, without a new server
        ' check.
        AddHandler oChild.NoteAdded, AddressOf HandleNoteAdded
        Try
            oChild.ShowDialog(Me)
        Catch ex As Exception

        End Try
        ' Detaching before Dispose drops the dialog's reference back to this control.
        RemoveHandler oChild.NoteAdded, AddressOf HandleNoteAdded
        oChild.Dispose()
    End Sub
    ''' <summary>
    ''' One handler serves all three approval radio buttons. Choosing Unapproved clears the approval
    ''' user and date filters, which EnableDisableFields then disables. Switching buttons raises
    ''' CheckedChanged for both the old and new button, so this can run twice per switch.
    ''' </summary>
    Private Sub rbtnApproved_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnUnapproved.CheckedChanged, rbtnBoth.CheckedChanged, rbtnApproved.CheckedChanged
        If rbtnUnapproved.Checked = True Then
            txtApprovalUser.Text = ""
            dtpApproveBegin.ClearDate()
            dtpApproveEnd.ClearDate()
        End If

        EnableDisableFields()
    End Sub

    Public Delegate Sub GetNotes(ByVal i As Integer)
    ''' <summary>
    ''' Defers the notes check with BeginInvoke so it runs after the grid finishes changing rows.
    ''' The row index is captured now.
    ''' </summary>
    Private Sub grdMain_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMain.RowEnter

        Try
            Dim newGetNotes As New GetNotes(AddressOf MyRowEnter)
            Me.grdMain.BeginInvoke(newGetNotes, New Object() {e.RowIndex})

        Catch ex As Exception

        End Try

    End Sub

    Private Sub grdMain_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMain.SelectionChanged
        Try
            RaiseEvent RowChanged(Me, Nothing)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " DG Events Helper functions "
    ''' <summary>
    ''' Clears the selection only when a cell was hit. Outside any row, RowIndex is -1. If GoToRow
    ''' throws, EnableDisableFields is skipped because it sits in the same Try.
    ''' </summary>
    Private Sub SetCorrectRow_grdMain(ByVal hti As DataGridView.HitTestInfo)
        If hti.Type = DataGridViewHitTestType.Cell Then
            Me.grdMain.ClearSelection()
        End If

        Try
            grdMain.GoToRow(hti.RowIndex)
            EnableDisableFields()

        Catch ex As Exception
        End Try

    End Sub
    Private Sub MyRowEnter(ByVal RowIndex As Integer)
        ' Static, so it keeps its value across calls. A call that arrives while a check is in
        ' progress is dropped, not queued. The reset below sits after the Try, so an exception
        ' cannot leave it stuck at True.
        Static oldVal As Boolean = False
        If oldVal = False Then
            oldVal = True
            Try
                If _LoadingGrid = False Then
                    Dim locArgs As New GlobalServerCalls.CheckForNotesData
                    locArgs.District = cboDistrict.SelectedValue.ToString
                    locArgs.Year = EntryPoint.MainForm.CurrentYear
                    locArgs.Type1 = CStr(grdMain.Item(0, RowIndex).Value)
                    ' Type and number come from columns 0 and 1 of the entered row. The number is
                    ' zero-padded to six characters; for example, "123" becomes "000123".
                    locArgs.RefNo1 = CStr(grdMain.Item(1, RowIndex).Value).PadLeft(6, "0")

                    GlobalServerCalls.CheckForNotes(locArgs)

                    ' Bold signals that notes exist. A new Font is assigned each time, because
                    ' Font styles cannot be changed in place.
                    If locArgs.Type1HasNotes = True Then
                        cmnuNotes.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    Else
                        cmnuNotes.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    End If
                End If


            Catch ex As Exception
            End Try
            oldVal = False
        End If
    End Sub
    Private Sub HandleNoteAdded(ByVal sender As Object, ByVal e As System.EventArgs)
        cmnuNotes.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    End Sub
#End Region

#Region " General Class functions "
    ''' <summary>
    ''' Applies security rules only after Load has finished. In single-fund mode, Notes is disabled
    ''' when notes are view-only, Add depends on SingleCanTrans, and Delete needs delete permission
    ''' and an unapproved selected row. Cross-fund mode applies the same Notes and Delete rules and
    ''' leaves cmnuAddWarrant unchanged. The approval filter fields are updated on every call.
    ''' </summary>
    Private Sub EnableDisableFields()
        Try

            If Me._InitialLoad = False Then
                If _FundMode = FundModes.SingleFund Then
                    If UserSecurityManager.USERSEC_GLNOTExx.SingleNoteMode = UserSecurityManager.USERSEC_GLNOTExx.Note_Mode.ViewOnly Then
                        cmnuNotes.Enabled = False
                    Else
                        cmnuNotes.Enabled = True
                    End If

                    If UserSecurityManager.USERSEC_PG02xx.SingleCanTrans = True Then
                        cmnuAddWarrant.Enabled = True
                    Else
                        cmnuAddWarrant.Enabled = False
                    End If

                    If UserSecurityManager.USERSEC_PG02xx.SingleCanDeleteTrans = True Then
                        ' With no rows, SelectedRowApproved returns False, so Delete follows the
                        ' permission alone.
                        If SelectedRowApproved = True Then
                            cmnuDelete.Enabled = False
                        Else
                            cmnuDelete.Enabled = True
                        End If
                    Else
                        cmnuDelete.Enabled = False
                    End If
                End If

                If _FundMode = FundModes.CrossFund Then
                    If UserSecurityManager.USERSEC_GLNOTExx.CrossNoteMode = UserSecurityManager.USERSEC_GLNOTExx.Note_Mode.ViewOnly Then
                        cmnuNotes.Enabled = False
                    Else
                        cmnuNotes.Enabled = True
                    End If

                    If UserSecurityManager.USERSEC_PG02xx.CrossCanDeleteTrans = True Then
                        If SelectedRowApproved = True Then
                            cmnuDelete.Enabled = False
                        Else
                            cmnuDelete.Enabled = True
                        End If
                    Else
                        cmnuDelete.Enabled = False
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

        ' Outside the Try, so this part also runs during the initial load.
        If rbtnUnapproved.Checked = True Then
            txtApprovalUser.Enabled = False
            dtpApproveBegin.Enabled = False
            dtpApproveEnd.Enabled = False
        Else
            txtApprovalUser.Enabled = True
            dtpApproveBegin.Enabled = True
            dtpApproveEnd.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' DataSource is set before the member names, and SelectedValue last, so CurrentDistrict is
    ''' matched against the "No" values.
    ''' </summary>
    Private Sub LoadDropdowns()
        cboDistrict.DataSource = EntryPoint.DistrictRecord.DistrictDropdown(EntryPoint.MainForm.CurrentYear, False, True)
        cboDistrict.DisplayMember = "Display"
        cboDistrict.ValueMember = "No"
        cboDistrict.SelectedValue = EntryPoint.MainForm.CurrentDistrict
    End Sub
    ''' <summary>
    ''' Adds eight columns in a fixed order. Their indices 0 to 7 are used by position in LoadData,
    ''' MyRowEnter and the Selected* properties, so inserting or reordering columns here would shift
    ''' every reader. Users may drag columns, which changes only their display order.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdMain
            .FileSaveLocation = TELTANORPathDataQCCUser & "\temp\"
            .GridFont = New System.Drawing.Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New System.Drawing.Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .AllowUserToOrderColumns = True

            .Columns.Add("Type", "Type")
            .Columns.Item("Type").HeaderText = "Type"
            .Columns.Item("Type").Width = 50
            .Columns.Item("Type").ReadOnly = True
            .Columns.Item("Type").Visible = True
            .Columns.Item("Type").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item("Type").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("TranNo", "TranNo")
            .Columns.Item("TranNo").HeaderText = "Tran No"
            .Columns.Item("TranNo").Width = 65
            .Columns.Item("TranNo").ReadOnly = True
            .Columns.Item("TranNo").Visible = True
            .Columns.Item("TranNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("TranNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("WarrNo", "WarrNo")
            .Columns.Item("WarrNo").HeaderText = "Warr No"
            .Columns.Item("WarrNo").Width = 75
            .Columns.Item("WarrNo").ReadOnly = True
            .Columns.Item("WarrNo").Visible = True
            .Columns.Item("WarrNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("WarrNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("Desc", "Desc")
            .Columns.Item("Desc").HeaderText = "Description"
            .Columns.Item("Desc").Width = 216
            .Columns.Item("Desc").ReadOnly = True
            .Columns.Item("Desc").Visible = True
            .Columns.Item("Desc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Desc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("Date", "Date")
            .Columns.Item("Date").HeaderText = "Date"
            .Columns.Item("Date").Width = 80
            .Columns.Item("Date").ReadOnly = True
            .Columns.Item("Date").Visible = True
            .Columns.Item("Date").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("Date").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("AuditID", "AuditID")
            .Columns.Item("AuditID").HeaderText = "Audit ID"
            .Columns.Item("AuditID").Width = 50
            .Columns.Item("AuditID").ReadOnly = True
            .Columns.Item("AuditID").Visible = True
            .Columns.Item("AuditID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("AuditID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("AppDate", "AppDate")
            .Columns.Item("AppDate").HeaderText = "App Date"
            .Columns.Item("AppDate").Width = 80
            .Columns.Item("AppDate").ReadOnly = True
            .Columns.Item("AppDate").Visible = True
            .Columns.Item("AppDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("AppDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("AppID", "AppID")
            .Columns.Item("AppID").HeaderText = "App ID"
            .Columns.Item("AppID").Width = 50
            .Columns.Item("AppID").ReadOnly = True
            .Columns.Item("AppID").Visible = True
            .Columns.Item("AppID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("AppID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With
        ' The saved layout is applied after the columns exist. It is keyed by mode so the
        ' single-fund and cross-fund layouts stay separate, and SaveGridSettings writes under the
        ' same keys.
        If _FundMode = FundModes.SingleFund Then
            SaveCustomSettings.LoadGridSettings(Me.grdMain, True, True, False, "SingleFundGrid")
        Else
            SaveCustomSettings.LoadGridSettings(Me.grdMain, True, True, False, "CrossFundGrid")
        End If
    End Sub
    ''' <summary>
    ''' Loads the full transfer through GetRecords and builds a fixed-width text report in inpMain:
    ''' title, two header lines, numbered account lines with debit and credit totals, then an
    ''' optional offsets section with its own totals. Any error outside the inner Try blocks shows
    ''' its message in a box.
    ''' </summary>
    Private Sub CreateQuickView()
        Try
            Dim oData As PayTransfer = Nothing
            oData = New PayTransfer
            With oData
                .District = EntryPoint.MainForm.CurrentDistrict
                .Year = EntryPoint.MainForm.CurrentYear
                .ReferenceType = SelectedTransferCode
                .TransferNumber = SelectedTransferNumber
                .GetRecords()

                Dim strLine As String
                ' A default save path is set only when none exists, so an existing location is
                ' kept.
                If inpMain.FileSaveLocation Is Nothing OrElse inpMain.FileSaveLocation.Trim = "" Then
                    inpMain.FileSaveLocation = TELTANORPathDataQCCUser & "\temp\"
                End If
                inpMain.SetDefaultFontSize = New System.Drawing.Font("Courier New", 10)
                inpMain.SetFormWidth = 900
                inpMain.ClearText()
                inpMain.AddLine("                        Payroll Transfer Quick View", 0)
                inpMain.AddLine("", 0)
                strLine = ""
                With .HeaderRecord
                    strLine = strLine & "Year: " & getFullYear(.Year)
                    strLine = strLine & "  District: " & .Dist
                    strLine = strLine & "  Code: " & .Code
                    strLine = strLine & "  Transfer Number: " & .No
                    strLine = strLine & "  Date: " & CStr(.DateStamp)
                End With
                inpMain.AddLine(strLine, 0)
                strLine = ""
                With .HeaderRecord
                    strLine = strLine & "    Desc: " & .Desc
                    strLine = strLine & "  Approval Date: " & CStr(.AppDate)
                End With
                inpMain.AddLine(strLine, 0)
                inpMain.AddLine("", 0)
                strLine = "Ln  "
                strLine = strLine & EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear).AcctTitle
                strLine = strLine & "          Debit         Credit"
                inpMain.AddLine(strLine, 0)
                Dim curMoney As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl()
                With curMoney
                    .DisplayZeroWhenEmpty = False
                    .DisplayDollarSign = False
                    .DisplayCommas = True
                    .MoneyPrecision = 2
                    .GridReturnUnformatted = False
                    .UnformattedLength = 15
                    .AllowNegativeNumbers = False
                End With
                Dim i As Integer = 0
                Dim debitTotal As Decimal = 0
                Dim creditTotal As Decimal = 0
                ' Each data row prints two lines. The first has a two-digit line number, the
                ' account, and debit and credit each padded to 14 characters. The second has Dist
                ' padded to two digits (for example, "5" becomes "05") and the description. A
                ' value that fails to parse as Decimal is still displayed but left out of the
                ' total.
                For Each dr As DataRow In .AccountDataAsDataset.Tables("Table1").Rows
                    strLine = ""
                    i += 1
                    strLine = strLine & i.ToString.PadLeft(2, "0")
                    strLine = strLine & "  " & dr.Item("gAccount").ToString
                    curMoney.ClipText = dr.Item("gDebit").ToString
                    Try
                        debitTotal += CType(dr.Item("gDebit").ToString(), Decimal)
                    Catch ex As Exception
                    End Try
                    strLine = strLine & "  " & curMoney.Text.PadLeft(14, " ")
                    curMoney.ClipText = dr.Item("gCredit").ToString
                    Try
                        creditTotal += CType(dr.Item("gCredit").ToString(), Decimal)
                    Catch ex As Exception
                    End Try
                    strLine = strLine & " " & curMoney.Text.PadLeft(14, " ")
                    inpMain.AddLine(strLine, 0)
                    strLine = "    Dist: " & CStr(dr.Item("gDist").ToString.PadLeft(2, "0"))
                    strLine = strLine & " Desc: " & dr.Item("gDesc").ToString
                    inpMain.AddLine(strLine, 0)
                Next
                ' The running totals go through the same formatter, so they line up with the debit
                ' and credit columns.
                strLine = "                        Transfer Total  $ "
                curMoney.ClipText = debitTotal.ToString
                strLine = strLine & "  " & curMoney.Text.PadLeft(14, " ")
                curMoney.ClipText = creditTotal.ToString
                strLine = strLine & " " & curMoney.Text.PadLeft(14, " ")
                inpMain.AddLine(strLine, 0)
                ' If the offsets table is missing or throws, this section is skipped silently and
                ' the main report is still shown.
                Try
                    If .OffSetData_DataSet.Tables("Table1").Rows.Count > 0 Then
                        inpMain.AddLine("", 0)
                        inpMain.AddLine("", 0)
                        inpMain.AddLine("Payroll Transfer Offsets", 0)
                        inpMain.AddLine("", 0)
                        strLine = "Ln  "
                        strLine = strLine & EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear).AcctTitle
                        strLine = strLine & "          Debit         Credit"
                        inpMain.AddLine(strLine, 0)
                        ' Counters and totals restart so the offsets are numbered from 01 and
                        ' totaled on their own.
                        i = 0
                        debitTotal = 0
                        creditTotal = 0
                        For Each dr As DataRow In .OffSetData_DataSet.Tables("Table1").Rows
                            strLine = ""
                            i += 1
                            strLine = strLine & i.ToString.PadLeft(2, "0")
                            strLine = strLine & "  " & dr.Item("gAccount").ToString
                            curMoney.ClipText = dr.Item("gDebit").ToString
                            Try
                                debitTotal += CType(dr.Item("gDebit").ToString(), Decimal)
                            Catch ex As Exception
                            End Try
                            strLine = strLine & "  " & curMoney.Text.PadLeft(14, " ")
                            curMoney.ClipText = dr.Item("gCredit").ToString
                            Try
                                creditTotal += CType(dr.Item("gCredit").ToString(), Decimal)
                            Catch ex As Exception
                            End Try
                            strLine = strLine & " " & curMoney.Text.PadLeft(14, " ")
                            inpMain.AddLine(strLine, 0)
                            strLine = "    Dist: " & CStr(dr.Item("gDist").ToString.PadLeft(2, "0"))
                            strLine = strLine & " Desc: " & dr.Item("gDesc").ToString
                            inpMain.AddLine(strLine, 0)
                        Next
                        strLine = "                        Transfer Total  $ "
                        curMoney.ClipText = debitTotal.ToString
                        strLine = strLine & "  " & curMoney.Text.PadLeft(14, " ")
                        curMoney.ClipText = creditTotal.ToString
                        strLine = strLine & " " & curMoney.Text.PadLeft(14, " ")
                        inpMain.AddLine(strLine, 0)
                    End If
                Catch ex As Exception
                End Try
                inpMain.ShowInstaPrint(False)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Payroll Transfer")
        End Try
    End Sub
    Public Sub RemoveSelectedRow()
        grdMain.RemoveRow(grdMain.RowIndex)
    End Sub
    ''' <summary>
    ''' Opens frmPayTrans in VIEW_MODE with the link node, the fund mode and this control as
    ''' arguments, and disposes it after the modal dialog closes.
    ''' </summary>
    Public Sub InspectPayTrans()
        Dim strSFCross As String = ""
        If _FundMode = FundModes.SingleFund Then
            strSFCross = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
        Else
            strSFCross = UserSecurityManager.USERSEC_PG02xx.CrossFundCode
        End If
        Dim oChild As New frmPayTrans(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEW_MODE, _LN, _FundMode, Me)
        Try
            oChild.ShowDialog(Me)
        Catch ex As Exception

        End Try
        oChild.Dispose()

    End Sub
    ''' <summary>
    ''' Deletes in two phases with the same argument object. A Validating call must succeed before
    ''' the user is asked to confirm. An Updating call then performs the delete, and the grid row is
    ''' removed only if it succeeds. Either failed call shows the server's DBError.
    ''' </summary>
    Public Sub DeletePayTrans()
        Try
            Dim dtArgs As New GlobalServerCalls.DeleteTransferData
            dtArgs.District = cboDistrict.SelectedValue.ToString()
            dtArgs.Year = EntryPoint.MainForm.CurrentYear
            dtArgs.Type = SelectedTransferCode
            dtArgs.RefNo = SelectedTransferNumber
            dtArgs.UpdateMode = GlobalServerCalls.DeleteTransferData.UpdateType.Validating
            If GlobalServerCalls.DeleteTransfer(dtArgs) = True Then
                If MsgBox("Are you sure you want to delete this Payroll Transfer: " & dtArgs.RefNo & "?", MsgBoxStyle.YesNo, "Payroll Transfer") = MsgBoxResult.Yes Then
                    dtArgs.UpdateMode = GlobalServerCalls.DeleteTransferData.UpdateType.Updating
                    If GlobalServerCalls.DeleteTransfer(dtArgs) = True Then
                        ' No row change can occur during the modal confirmation, so RowIndex still
                        ' points at the row that was deleted.
                        grdMain.RemoveRow(grdMain.RowIndex)
                    Else
                        MsgBox(dtArgs.DBError, MsgBoxStyle.OkOnly, "Payroll Transfer")
                    End If
                End If
            Else
                MsgBox(dtArgs.DBError, MsgBoxStyle.OkOnly, "Payroll Transfer")
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Payroll Transfer")
        End Try
    End Sub
#End Region

#Region "Move To buttons for Transfer code search grid "
    ''' <summary>
    ''' Requires more than one row and a current row other than the first; for example, with 5 rows
    ''' the result is False at row 0 and True at row 3. And evaluates both sides, so GetCurrentRow
    ''' is always called.
    ''' </summary>
    Public Function FirstButtonEnabled() As Boolean
        Dim retval As Boolean = False
        If grdMain.RowCount > 1 And grdMain.GetCurrentRow <> 0 Then
            retval = True
        End If
        Return retval
    End Function
    ''' <summary>
    ''' Requires more than one row and a current row other than the last; with 5 rows at row 4, 4 +
    ''' 1 equals RowCount, so the result is False.
    ''' </summary>
    Public Function NextButtonEnabled() As Boolean
        Dim retval As Boolean = False
        If grdMain.RowCount > 1 And (grdMain.GetCurrentRow + 1) <> grdMain.RowCount Then
            retval = True
        End If
        Return retval
    End Function
    ''' <summary>
    ''' Same test as FirstButtonEnabled, since both moves need a row above the current one.
    ''' </summary>
    Public Function PreviousButtonEnabled() As Boolean
        Dim retval As Boolean = False
        If grdMain.RowCount > 1 And grdMain.GetCurrentRow <> 0 Then
            retval = True
        End If
        Return retval
    End Function
    ''' <summary>
    ''' Same test as NextButtonEnabled, since both moves need a row below the current one.
    ''' </summary>
    Public Function LastButtonEnabled() As Boolean
        Dim retval As Boolean = False
        If grdMain.RowCount > 1 And (grdMain.GetCurrentRow + 1) <> grdMain.RowCount Then
            retval = True
        End If
        Return retval
    End Function
    ''' <summary>
    ''' Each Move method refreshes the permission state afterward, because Delete depends on the
    ''' approval status of the new row.
    ''' </summary>
    Public Sub MoveToFirstInGrid()
        Try
            grdMain.GoToRow(0)
        Catch ex As Exception

        End Try
        EnableDisableFields()
    End Sub
    ''' <summary>
    ''' At row 0 this asks for row -1. Any failure is swallowed, and PreviousButtonEnabled already
    ''' reports False at row 0.
    ''' </summary>
    Public Sub MoveToPreviousInGrid()
        Dim currRow As Integer = 0
        Try
            currRow = grdMain.RowIndex
            grdMain.GoToRow(currRow - 1)
        Catch ex As Exception

        End Try
        EnableDisableFields()
    End Sub
    Public Sub MoveToNextInGrid()
        Dim currRow As Integer = 0
        Try
            currRow = grdMain.RowIndex
            grdMain.GoToRow(currRow + 1)
        Catch ex As Exception

        End Try
        EnableDisableFields()
    End Sub
    ''' <summary>
    ''' The last index is RowCount - 1, which is -1 for an empty grid.
    ''' </summary>
    Public Sub MoveToLastInGrid()
        Dim currRow As Integer = 0
        Try
            currRow = grdMain.RowCount
            grdMain.GoToRow(currRow - 1)
        Catch ex As Exception

        End Try
        EnableDisableFields()
    End Sub
#End Region

    ''' <summary>
    ''' Writes the layout under the same mode-specific key that FormatMainGrid loads from.
    ''' </summary>
    Friend Sub SaveGridSettings()
        If _FundMode = FundModes.SingleFund Then
            SaveCustomSettings.SaveGridSettings(Me.grdMain, True, True, True, "SingleFundGrid")
        Else
            SaveCustomSettings.SaveGridSettings(Me.grdMain, True, True, True, "CrossFundGrid")
        End If
    End Sub

    ''' <summary>
    ''' Restores the defaults after clearing: the main form's district, the Approved filter and an
    ''' empty grid. It then recomputes menu state for the empty selection.
    ''' </summary>
    Friend Sub ClearScreen()
        Try
            ClearControl(Me)
            cboDistrict.SelectedValue = EntryPoint.MainForm.CurrentDistrict
            rbtnApproved.Checked = True
            grdMain.ClearGrid()
            EnableDisableFields()
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub GridOutput()
        grdMain.OutputGrid()
    End Sub
    ''' <summary>
    ''' Builds the search request from every filter control and maps the fund mode to SingleFund or
    ''' MultiFund. When the server call returns True, its DBError text is shown in the main form's
    ''' status. LoadData then runs whatever the call returned, and the function always returns "".
    ''' </summary>
    Friend Function PerformSearch() As String
        Dim args As New GlobalServerCalls.GLHeaderRecordData
        args.District = cboDistrict.SelectedValue.ToString()
        args.Year = EntryPoint.MainForm.CurrentYear
        If FundMode = FundModes.SingleFund Then
            args.TypeOfSearch = GlobalServerCalls.GLHeaderRecordData.SearchType.SingleFund
        Else
            args.TypeOfSearch = GlobalServerCalls.GLHeaderRecordData.SearchType.MultiFund
        End If
        args.TransFromDate = StringToDate(dtpDateStart.ValueOnScreen)
        args.TransToDate = StringToDate(dtpDateEnd.ValueOnScreen)
        args.Description = CStr(txtDescription.Text)
        args.AuditID = txtAuditID.Text
        ' The three radio buttons share a group, so normally only one of these assignments runs.
        If rbtnApproved.Checked = True Then
            args.ApprovalStatus = GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses.Approved
        End If
        If rbtnUnapproved.Checked = True Then
            args.ApprovalStatus = GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses.Unapproved
        End If
        If rbtnBoth.Checked = True Then
            args.ApprovalStatus = GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses.Both
        End If
        args.WarrantLow = CStr(txtWarrLow.Text)
        args.WarrantHigh = CStr(txtWarrHigh.Text)
        args.TransferLow = CStr(txtTranLow.Text)
        args.TransferHigh = CStr(txtTranHigh.Text)
        args.ApprovalFromDate = StringToDate(dtpApproveBegin.ValueOnScreen)
        args.ApprovalToDate = StringToDate(dtpApproveEnd.ValueOnScreen)
        args.ApprovalID = txtApprovalUser.Text
        If ckbSearchDetail.Checked Then
            args.SearchDetail = True
        Else
            args.SearchDetail = False
        End If

        If GlobalServerCalls.GetGLHeaderRecords(args) = True Then
            SetFormDisplayStatus(EntryPoint.MainForm, args.DBError)
        End If
        LoadData(args.Records, args.WarrantNumbers)

        Return ""
    End Function

    ''' <summary>
    ''' Fills the grid row by row with _LoadingGrid set. Warrants is indexed in parallel with
    ''' Records, so Warrants(i) belongs to Records(i). Zero dates leave their cells blank, and
    ''' SelectedRowApproved depends on that for column 6.
    ''' </summary>
    Private Sub LoadData(ByVal Records() As TELTANORSystem.Databases.GLDSYS.D_GL_HEADER, ByVal Warrants() As String)

        _LoadingGrid = True
        Dim i As Integer

        Try
            grdMain.ClearGrid()

            If Not IsNothing(Records) Then
                ' The grid was cleared first, so the row added in each pass has index i; for
                ' example, three records fill rows 0 to 2. An exception stops the fill and keeps
                ' the rows already added.
                For i = 0 To UBound(Records)
                    grdMain.AddRow()
                    grdMain.SetCellValue(0, i, Records(i).TransCode)
                    grdMain.SetCellValue(1, i, Records(i).No)
                    grdMain.SetCellValue(2, i, Warrants(i))
                    grdMain.SetCellValue(3, i, Records(i).Desc)
                    If Not isZeroDate(Records(i).DateStamp) Then
                        grdMain.SetCellValue(4, i, Records(i).DateStamp.ToString("MM/dd/yyyy"))
                    End If
                    grdMain.SetCellValue(5, i, Records(i).AuditId)
                    If Not isZeroDate(Records(i).AppDate) Then
                        grdMain.SetCellValue(6, i, Records(i).AppDate.ToString("MM/dd/yyyy"))
                    End If
                    grdMain.SetCellValue(7, i, Records(i).AppOprId)
                Next
            End If
        Catch ex As Exception

        End Try
        ' Kept in its own Try so the sort on column 1 and the move to the first row still run
        ' after a failed fill.
        Try
            grdMain.SortByColumn(1, SortOrder.None)
            grdMain.GoToRow(0)
        Catch ex As Exception

        End Try
        ' Placed after both Try blocks so the flag is always cleared.
        _LoadingGrid = False
    End Sub

End Class
