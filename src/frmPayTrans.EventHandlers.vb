' Drives a payroll transfer editing form: it builds its status strips and grid on load, then
' fetches and shows one transfer record, and lets the user browse, reverse, add or delete detail
' rows, open notes and attachments, or delete the whole transfer. Moving between records goes
' through the parent uctlSingleFund grid, and the form then reloads its own data. Three flags
' coordinate the work. _IsDirty gates save prompts on closing or moving, _InitialLoad stops Mode
' changes from touching field states while data loads, and _ShowOffset turns account lookups off
' in the grid.
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmPayTrans
    Inherits System.Windows.Forms.Form

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            ' Because _InitialLoad starts False, the assignment in the constructor also reaches
            ' EnableDisableFields before the form has loaded.
            _Mode = value

            ' This setter first runs from the constructor, before frmPayTrans_Load creates _SSManager.
            ' The status strip call then fails, and that failure is swallowed here.
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.TELTANOR_STD, Mode)
            Catch ex As Exception
                'do nothing - there was a problem at startup
            End Try

            ' While a record is loading, field states are left alone; the loading callers run
            ' EnableDisableFields themselves once the data is in place.
            If _InitialLoad = False Then
                EnableDisableFields()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Set by edits such as reversing; checked by FormClosing and ConfirmLeaveRecord before unsaved
    ''' work could be lost.
    ''' </summary>
    Private _IsDirty As Boolean = False

    Friend ReadOnly Property FundMode() As FundModes
        Get
            Return _FundMode
        End Get
    End Property

    ''' <summary>
    ''' When True, clicks and Enter in the lookup column do not open the account lookup.
    ''' </summary>
    Private _ShowOffset As Boolean = False
    ''' <summary>
    ''' True only between GetData and LoadData in Load and the navigation handlers.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    Private _SavedClicked As Boolean = False
    Private _LookupCol As New DataGridViewButtonColumn
    Private _AcctCol As New TELTANORAccountClassColumn
    Private _DebitCol As New TELTANORMoneyTextBoxColumn
    Private _CreditCol As New TELTANORMoneyTextBoxColumn
    Private Shared internalAcctControl As New TELTANORAccountClass
    Private Shared internalMoneyControl As New TELTANORMoneyTextBoxControl
    ''' <summary>
    ''' Account cell value captured in grdMain_CellEnter when the account column is entered.
    ''' </summary>
    Private _holdAccount As String = ""

    ''' <summary>
    ''' A Shared constructor runs once for the class, so the account control keeps the district and
    ''' year the main form had when this form was first used. The money control shows two decimals
    ''' with commas, no dollar sign, allows negatives and stays blank rather than showing zero.
    ''' </summary>
    Shared Sub New()
        internalMoneyControl.DisplayZeroWhenEmpty = False
        internalMoneyControl.DisplayDollarSign = False
        internalMoneyControl.DisplayCommas = True
        internalMoneyControl.MoneyPrecision = 2
        internalMoneyControl.AllowNegativeNumbers = True
        SetUpAccountDataEntry(internalAcctControl, EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
    End Sub

    Public Sub New(ByVal mode As DATA_FORM_MODE, ByVal pLN As LinkNode, ByVal FundMode As FundModes, ByVal pParent As Control)
        InitializeComponent()
        Me.Mode = mode
        _LN = pLN
        _FundMode = FundMode
        _Parent = pParent
    End Sub
    Private Sub frmPayTrans_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub
    ''' <summary>
    ''' Despite its name, this handles MouseMove, so any mouse movement over the form clears the
    ''' status message.
    ''' </summary>
    Private Sub frmPayTrans_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub
    ''' <summary>
    ''' Order matters: the status strip manager is created here before its first successful setup
    ''' call, and the grid is formatted before data is loaded into it.
    ''' </summary>
    Private Sub frmPayTrans_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupIcons()
        LoadDropdowns()
        LoadSettings()

        setupFormCaption()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.TELTANOR_STD, Mode)

        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        FormatMainGrid()
        ' Clears anything the setup steps above may have flagged, so a freshly opened form does
        ' not prompt to save.
        _IsDirty = False

        _InitialLoad = True
        GetData()
        LoadData()
        _InitialLoad = False
    End Sub
    Private Sub frmPayTrans_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim DialogResult As System.Windows.Forms.DialogResult

        ' Yes saves first and keeps the form open if the save fails; No closes and discards the
        ' changes; Cancel keeps the form open.
        If _IsDirty Then
            DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If DialogResult = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf DialogResult = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        End If

        ' Runs on every close that goes ahead, whether or not there were changes.
        SaveSettings()

    End Sub
    Private Sub tsbAttachments_MouseEnter(sender As Object, e As EventArgs) Handles tsbAttachments.MouseEnter
        UpdateAttachmentCount()
    End Sub

    Private Sub tsbAttachments_Click(sender As System.Object, e As System.EventArgs) Handles tsbAttachments.Click, tsmAttachments.Click

        Dim TransferNum As String = String.Empty

        Try
            TransferNum = CType(txtTransNum, TextBox).Text
        Catch ex As Exception
            'do nothing - a NullReferenceException is trapped, it just means the
            'Transfer Number is not populated.  This is also tested below.
        End Try

        If String.IsNullOrWhiteSpace(TransferNum) Then

            SetFormDisplayStatus(Me, "The Transfer # could not be resolved.")

        Else

            ' The year comes from the main form and falls back to UserYear only when that is blank
            ' or whitespace.
            Dim District As String = UserDiNo
            Dim SessionYear As String = EntryPoint.MainForm.CurrentYear
            If String.IsNullOrWhiteSpace(SessionYear) Then SessionYear = UserYear
            Try

                UpdateAttachmentCount()

                ' The attachment document type follows the fund mode, so single fund and all funds
                ' transfers keep separate attachments under the same transfer number.
                If FundMode = FundModes.SingleFund Then
                    AttachmentsManager.LaunchAttachmentTool(TELTANORSystem.WCFServices.Wrappers.MarshallerObjects.AttachmentDocType.SingleFund_PayrollTransfer, District, SessionYear, TransferNum)
                Else
                    AttachmentsManager.LaunchAttachmentTool(TELTANORSystem.WCFServices.Wrappers.MarshallerObjects.AttachmentDocType.AllFunds_PayrollTransfer, District, SessionYear, TransferNum)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Payroll Transfer")
            End Try
        End If

    End Sub
    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click, tsmDelete.Click
        Try

            ' Deleting is two calls to DeleteTransfer with the same data: a Validating pass checks
            ' the delete is allowed before the user is asked, then an Updating pass performs it.
            Dim DeleteTransferEvent As New GlobalServerCalls.DeleteTransferData

            'Verification Step
            DeleteTransferEvent.District = CType(cboDistrict, System.Windows.Forms.ComboBox).SelectedValue.ToString
            DeleteTransferEvent.Year = EntryPoint.MainForm.CurrentYear
            DeleteTransferEvent.Type = CType(txtTransCode, System.Windows.Forms.TextBox).Text
            DeleteTransferEvent.RefNo = CType(txtTransNum, System.Windows.Forms.TextBox).Text
            DeleteTransferEvent.UpdateMode = GlobalServerCalls.DeleteTransferData.UpdateType.Validating
            If GlobalServerCalls.DeleteTransfer(DeleteTransferEvent) Then
                If MsgBox("Are you sure you want to delete this Payroll Transfer: " + DeleteTransferEvent.RefNo + "?", MsgBoxStyle.YesNo, "Payroll Transfer") = MsgBoxResult.Yes Then
                    DeleteTransferEvent.UpdateMode = GlobalServerCalls.DeleteTransferData.UpdateType.Updating
                    If GlobalServerCalls.DeleteTransfer(DeleteTransferEvent) Then
                        ' _Parent must be a uctlSingleFund. Any exception, including a failed
                        ' cast, is reported by the outer Catch.
                        CType(_Parent, uctlSingleFund).RemoveSelectedRow()
                        ' Cleared so that FormClosing does not offer to save a transfer that no
                        ' longer exists.
                        _IsDirty = False
                        Me.Close()
                    Else
                        MsgBox(DeleteTransferEvent.DBError, MsgBoxStyle.OkOnly, "Payroll Transfer")
                    End If
                End If
            Else
                MsgBox(DeleteTransferEvent.DBError, MsgBoxStyle.OkOnly, "Payroll Transfer")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Payroll Transfer")
        End Try
    End Sub
    Private Sub tsbQuickView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbQuickView.Click, mnuQuickView.Click
        CreateQuickView()
    End Sub

    Private Sub tsbNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNotes.Click
        Dim frmLocal As frmNotes
        Dim LocalNoteMode As DATA_FORM_MODE
        ' Single fund transfers follow the single-note security setting and others follow the
        ' cross-note one; any setting other than ViewOnly opens the notes for update.
        If Me.FundMode = FundModes.SingleFund Then
            If UserSecurityManager.USERSEC_GLNOTExx.SingleNoteMode = UserSecurityManager.USERSEC_GLNOTExx.Note_Mode.ViewOnly Then
                LocalNoteMode = DATA_FORM_MODE.ViewRecordMode
            Else
                LocalNoteMode = DATA_FORM_MODE.UpdateRecordMode
            End If
        Else
            If UserSecurityManager.USERSEC_GLNOTExx.CrossNoteMode = UserSecurityManager.USERSEC_GLNOTExx.Note_Mode.ViewOnly Then
                LocalNoteMode = DATA_FORM_MODE.ViewRecordMode
            Else
                LocalNoteMode = DATA_FORM_MODE.UpdateRecordMode
            End If
        End If
        frmLocal = New frmNotes(LocalNoteMode, _CurrentRec.ReferenceType, _CurrentRec.TransferNumber, EntryPoint.MainForm.CurrentYear, EntryPoint.MainForm.CurrentDistrict)
        AddHandler frmLocal.NoteAdded, New frmNotes.NoteAddedEventHandler(AddressOf HandleNoteAdded)
        ' Any exception from the notes dialog is ignored, so the handler is still removed and the
        ' dialog disposed.
        Try
            frmLocal.ShowDialog(Me)
        Catch ex As Exception

        End Try
        ' A new delegate for the same method on the same form compares equal, so this removes the
        ' handler added above.
        RemoveHandler frmLocal.NoteAdded, New frmNotes.NoteAddedEventHandler(AddressOf HandleNoteAdded)
        frmLocal.Dispose()

    End Sub
    Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, mnuFirst.Click
        ' The form is disabled while the parent moves its grid selection and this form reloads
        ' that record. Fields are then set explicitly, because Mode changes during the load skip
        ' that step.
        If Not ConfirmLeaveRecord() Then Exit Sub
        Me.Enabled = False
        CType(_Parent, uctlSingleFund).MoveToFirstInGrid()

        _InitialLoad = True

        GetData()
        LoadData()

        _InitialLoad = False

        EnableDisableFields()

        Me.Enabled = True
    End Sub
    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click, mnuPrevious.Click
        ' Same sequence as tsbFirst_Click, moving to the previous grid row.
        If Not ConfirmLeaveRecord() Then Exit Sub
        Me.Enabled = False
        CType(_Parent, uctlSingleFund).MoveToPreviousInGrid()

        _InitialLoad = True

        GetData()
        LoadData()

        _InitialLoad = False

        EnableDisableFields()

        Me.Enabled = True
    End Sub
    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNext.Click, mnuNext.Click
        ' Same sequence as tsbFirst_Click, moving to the next grid row.
        If Not ConfirmLeaveRecord() Then Exit Sub
        Me.Enabled = False
        CType(_Parent, uctlSingleFund).MoveToNextInGrid()

        _InitialLoad = True

        GetData()
        LoadData()

        _InitialLoad = False

        EnableDisableFields()

        Me.Enabled = True
    End Sub
    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click, mnuLast.Click
        ' Same sequence as tsbFirst_Click, moving to the last grid row.
        If Not ConfirmLeaveRecord() Then Exit Sub
        Me.Enabled = False
        CType(_Parent, uctlSingleFund).MoveToLastInGrid()

        _InitialLoad = True

        GetData()
        LoadData()

        _InitialLoad = False

        EnableDisableFields()


        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns True when there is nothing unsaved or the user chose No. No also clears _IsDirty, so
    ''' the discarded changes are not asked about again. Yes and Cancel both return False.
    ''' </summary>
    Private Function ConfirmLeaveRecord() As Boolean
        If _IsDirty Then
            Dim Answer As System.Windows.Forms.DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before moving to another item?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' A successful save closes the form, so the move goes ahead only on No.
            If Answer = Windows.Forms.DialogResult.Yes Then SaveData()
            If Answer <> Windows.Forms.DialogResult.No Then Return False
            _IsDirty = False
        End If
        Return True
    End Function
    Private Sub tsbReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReverse.Click, mnuReverse.Click
        Dim tmpDebit As Decimal = 0
        Dim tmpCredit As Decimal = 0

        ' Commits any cell still being edited, so a value just typed is swapped too.
        grdMain.EndEdit()

        DataSetForceChangedRowsToUpdate(_CurrentRec.AccountDataAsDataset)

        ' The "TRUE" filter with CurrentRows matches every row that is not deleted. Each row's
        ' debit and credit are exchanged: debit 100.00 and credit 0 become debit 0 and credit
        ' 100.00.
        For Each row As DataRow In _CurrentRec.AccountDataAsDataset.Tables("Table1").Select("TRUE", "", DataViewRowState.CurrentRows)

            tmpDebit = row("gDebit")
            tmpCredit = row("gCredit")

            row("gDebit") = tmpCredit
            row("gCredit") = tmpDebit
        Next
        ' Totals are recomputed from the swapped rows, and the record is then flagged dirty so it
        ' is saved or confirmed before the user leaves.
        ComputeTotals()

        _IsDirty = True
        EnableDisableFields()


    End Sub
    Private Sub mnuDeleteAcct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteAcct.Click, tsbDeleteAcct.Click
        ' Nothing happens on an empty grid. Otherwise the grid's current row is removed only after
        ' the user presses OK.
        If grdMain.RowCount >= 1 Then
            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel, "Payroll Transfer") = MsgBoxResult.Ok Then
                _CurrentRec.DeleteRowFromDetailRecords(grdMain.GetCurrentRow)
                ComputeTotals()

                EnableDisableFields()

            End If
        End If
    End Sub
    Private Sub mnuAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddAccount.Click, tsbAddAccount.Click
        Try
            ' The new row is given one more than the current row count; with 3 rows it receives 4.
            ' The grid then moves to the last row, which is zero-based at RowCount - 1.
            _CurrentRec.AddRowToDetailRecords(grdMain.RowCount + 1, _CurrentRec.District)
            grdMain.GoToRow(grdMain.RowCount - 1)
            ComputeTotals()

            EnableDisableFields()
        Catch ex As Exception
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Pressing Enter in the lookup column opens the account lookup, just as a click there does.
    ''' </summary>
    Private Sub grdMain_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grdMain.KeyDown
        If Not _ShowOffset Then
            If e.KeyValue = Keys.Enter Then
                ' The Case value is the lookup column's index at run time, compared with the
                ' grid's current column index.
                Select Case (grdMain.ColIndex)
                    Case grdMain.Columns(CAccountLookup).Index
                        Try
                            LaunchAccountLookup()
                        Catch ex As Exception
                            Exit Sub
                        End Try
                End Select
            End If
        End If

    End Sub
    ''' <summary>
    ''' Uses the grid's current column rather than the clicked point, so a click anywhere opens the
    ''' lookup while the lookup column is current. Errors from the lookup are ignored.
    ''' </summary>
    Private Sub grdMain_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grdMain.MouseClick
        If Not _ShowOffset Then
            Select Case (grdMain.ColIndex)
                Case grdMain.Columns(CAccountLookup).Index
                    Try
                        LaunchAccountLookup()
                    Catch ex As Exception
                        Exit Sub
                    End Try
            End Select
        End If
    End Sub
    Private Sub grdMain_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Try
            Dim ctrl As Control = e.Control
            ' The exact type of the editing control is tested. The control is then cast to
            ' TELTANORAccountClass, and the setup is skipped if that cast fails.
            If ctrl.GetType Is GetType(TELTANORAccountClassEditingControl) Then
                Dim ctrlAcct As TELTANORAccountClass = TryCast(ctrl, TELTANORAccountClass)
                If ctrlAcct Is Nothing Then
                    Exit Sub
                End If
                ' The account editing control is set up again each time it is shown, because a
                ' DataGridView can reuse one editing control for many cells.
                LoadGridAccountClass(ctrlAcct)
            End If
        Catch ex As Exception

        End Try
        Exit Sub

    End Sub
    ''' <summary>
    ''' Keeps the account column's value as it was when the cell was entered. If the value is null,
    ''' ToString throws, the exception is ignored and _holdAccount keeps its previous value.
    ''' </summary>
    Private Sub grdMain_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMain.CellEnter

        Try
            If e.ColumnIndex = CAccount Then
                _holdAccount = grdMain.GetCellValue(e.ColumnIndex, e.RowIndex).ToString()
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
