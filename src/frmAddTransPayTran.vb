' Adds a payroll transfer. The form takes a PayTransfer record, either seeded from a warrant add
' buffer or copied from an existing transfer, and shows its account lines in a grid where the user
' edits account, debit and credit. Accounts are validated as they are entered, debit and credit
' totals and their difference are kept current, and a toggle swaps the grid to a read-only view of
' the generated offset accounts. The constructor stores the inputs, then Load builds the grid and
' calls GetData and then LoadData with _InitialLoad raised. Saving validates the lines, obtains an
' automatic or manual transfer number and writes the record. The account lookup runs in a separate
' screen, and a BackgroundWorker polls for its answer and marshals it back to the UI thread.
Imports TELTANORSystem

Public Class frmAddTransPayTran 'TEMPLATE v510

    ''' <summary>
    ''' Raised right after Me.Close on exit and after each successful save.
    ''' </summary>
    Public Event CloseAllForms() 'TEMPLATE MODIFY

    'Form vars
    Private _Mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' The record being added. It owns the add buffer, the header, the account dataset bound to the
    ''' grid in normal view and the offset dataset shown in offset view.
    ''' </summary>
    Private _CurrentRec As PayTransfer
    ''' <summary>
    ''' Set by grid edits to the account, debit or credit columns and by Reverse, and cleared after
    ''' a save. It drives the save prompt in FormClosing and decides whether offsets are
    ''' recalculated when the offset view is turned on.
    ''' </summary>
    Private _IsDirty As Boolean = False
    ''' <summary>
    ''' Only its Text is read, as part of the form caption.
    ''' </summary>
    Private _LN As LinkNode
    ''' <summary>
    ''' Chooses between single fund and cross fund rules for balancing, fund matching and permission
    ''' checks, and is passed to the save.
    ''' </summary>
    Private _FundMode As FundModes
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' True while the grid shows offset accounts. In that state the grid is read-only, the lookup
    ''' does not launch, and add, delete and reverse are disabled.
    ''' </summary>
    Private _ShowOffset As Boolean = False
    ''' <summary>
    ''' True only while Load runs GetData and LoadData, so CellValidating returns at once and the
    ''' Mode setter skips EnableDisableFields.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Guards tsbSave_Click against starting a second save while SaveData is still running, for
    ''' example from a menu item and a toolbar button.
    ''' </summary>
    Private _SavedClicked As Boolean = False

    'grid vars
    Private _LookupCol As New DataGridViewButtonColumn
    Private _AcctCol As New TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn
    Private _DebitCol As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxColumn
    Private _CreditCol As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxColumn

    ''' <summary>
    ''' Shared across every instance of this form. The account control works as a scratch parser
    ''' that turns an entered account into ClipText for fund and object extraction and validation,
    ''' and the money control formats the totals boxes.
    ''' </summary>
    Private Shared internalAcctControl As New TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Private Shared internalMoneyControl As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    ''' <summary>
    ''' Account text captured when the account cell is entered, so validation runs only when the
    ''' value actually changed.
    ''' </summary>
    Private _holdAccount As String = ""

    'MainGrids Columns
    Private Const CLineNum As Integer = 0
    Private Const CAccountLookup As Integer = 1
    Private Const CAccount As Integer = 2
    Private Const CDebit As Integer = 3
    Private Const CCredit As Integer = 4

    Private Const CDist As Integer = 4
    Private Const CDesc As Integer = 4

    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            _Mode = value
            ' _SSManager is created only in frmAddTransPayTran_Load. When the constructor sets Mode, this call
            ' throws and the empty Catch absorbs it.
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.qSizeOnly, Mode)
            Catch ex As Exception
            End Try
            ' The constructor sets Mode before _InitialLoad is ever raised, so this runs once
            ' against the empty grid. With RowCount 0 that disables reverse and delete and enables
            ' add.
            If Not _InitialLoad Then
                EnableDisableFields()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set only by the constructor; read by validation and by the save.
    ''' </summary>
    Friend ReadOnly Property FundMode() As FundModes
        Get
            Return _FundMode
        End Get
    End Property

    ''' <summary>
    ''' Runs once for the type, before the first form is created. The shared money control shows two
    ''' decimals with commas and allows negatives, so a negative difference would still format. The
    ''' shared account control is set up for the district and year current at that moment and is not
    ''' set up again later.
    ''' </summary>
    Shared Sub New()
        'set properties of internal controls for grid

        'money control
        internalMoneyControl.DisplayZeroWhenEmpty = False
        internalMoneyControl.DisplayDollarSign = False
        internalMoneyControl.DisplayCommas = True
        internalMoneyControl.MoneyPrecision = 2
        internalMoneyControl.AllowNegativeNumbers = True

        'acctclass control
        SetUpAccountDataEntry(internalAcctControl, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
    End Sub

    ''' <summary>
    ''' InitializeComponent has to come first because the Mode setter touches toolbar and grid
    ''' controls. _CurrentRec is assigned after Mode, and the setter's EnableDisableFields call does
    ''' not read it.
    ''' </summary>
    Public Sub New(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE, ByVal pLN As LinkNode, ByVal FundMode As FundModes, ByVal pPayTransfer As PayTransfer)

        'initialize objects
        InitializeComponent()

        Me.Mode = mode
        _LN = pLN
        _FundMode = FundMode
        _CurrentRec = pPayTransfer

    End Sub

    ''' <summary>
    ''' Any key press on the form clears the status message left by validation or lookup.
    ''' </summary>
    Private Sub frmAddTransPayTran_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Wired to MouseMove, so any mouse movement over the form clears the status message.
    ''' </summary>
    Private Sub frmAddTransPayTran_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmAddTransPayTran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set up icons
        SetupIcons()

        'populate dropdowns
        LoadDropdowns()

        'load left over settings
        LoadSettings()

        ' Set proper form text.
        setupFormCaption()

        'set up status strips for proper toolbar access and to set access level
        _SSManager = New TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.qSizeOnly, Mode)

        'set up grid
        grdMain.FileSaveLocation = TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        FormatMainGrid()

        'set up form for OnClick Events
        _IsDirty = False
        ' Suppresses CellValidating and the Mode setter's refresh while the record is fetched and
        ' bound to the grid.
        _InitialLoad = True

        'first call getdata to fill records
        GetData()
        'then call loaddata to display populated records in grid on form
        LoadData()

        _InitialLoad = False
    End Sub

    ''' <summary>
    ''' Yes saves and keeps the form open if SaveData returns False; No closes without saving;
    ''' Cancel keeps the form open. A successful SaveData clears _IsDirty before calling Close
    ''' itself, so that nested close does not prompt again.
    ''' </summary>
    Private Sub frmAddTransPayTran_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' If we are dirty then ask if we should save.
        If _IsDirty Then
            Select Case MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
                Case Windows.Forms.DialogResult.Yes
                    If SaveData() = False Then
                        e.Cancel = True
                        Exit Sub
                    End If
            End Select
        End If

        ' Save all settings
        SaveSettings()

    End Sub

    ''' <summary>
    ''' Swaps debit and credit on every current row of the account table, so a line with debit
    ''' 150.00 and credit 0 becomes debit 0 and credit 150.00. Totals are then recomputed, which
    ''' moves the difference to the opposite side.
    ''' </summary>
    Private Sub tsbReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReverse.Click, tsbReverse.Click

        'move values to new column on table
        grdMain.EndEdit()         'commit any edit
        DataSetForceChangedRowsToUpdate(_CurrentRec.AccountDataAsDataset)
        Dim debitsCopy As Decimal = 0
        Dim creditsCopy As Decimal = 0
        Dim AccountDataTable As DataTable = _CurrentRec.AccountDataAsDataset.Tables("Table1")
        ' The filter "TRUE" matches every row, and CurrentRows leaves out rows already deleted
        ' from the table.
        For Each row As DataRow In AccountDataTable.Select("TRUE", "", DataViewRowState.CurrentRows)
            debitsCopy = CDec(row("gDebit"))
            creditsCopy = CDec(row("gCredit"))
            row("gDebit") = creditsCopy
            row("gCredit") = debitsCopy
        Next

        ComputeTotals() 'update totals

        _IsDirty = True
        EnableDisableFields() 'update fields

    End Sub

    Private Sub mnuDeleteAcct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteAcct.Click, tsbDeleteAcct.Click

        ' EnableDisableFields enables the delete buttons only at two or more rows, so the last
        ' remaining line cannot be removed from the toolbar.
        If grdMain.RowCount >= 1 Then

            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel, "Add Payroll Transfer") = MsgBoxResult.Ok Then

                ' The record removes the line by the grid's current row index, so the grid and the
                ' table row order must correspond.
                _CurrentRec.DeleteRowFromDetailRecords(grdMain.GetCurrentRow)

                ComputeTotals()

                EnableDisableFields() 'update fields

            End If

        End If

    End Sub

    Private Sub mnuAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddAccount.Click, tsbAddAccount.Click
        Try

            ' The new line number is one past the current grid row count, and the current district
            ' is converted to an integer for the detail row.
            _CurrentRec.AddRowToDetailRecords(grdMain.RowCount + 1, CInt(EntryPoint.MainForm.CurrentDistrict))

            'navigate down to the row just added
            grdMain.GoToRow(grdMain.RowCount - 1)

            ComputeTotals()

            EnableDisableFields() 'update fields

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' When the account column starts editing, its editing control is configured through
    ''' LoadGridAccountClass. The exact type check limits this to that column, and TryCast returns
    ''' Nothing if the editing control cannot be used as an account control.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Try

            Dim EditCntl As Control
            EditCntl = e.Control

            If EditCntl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl) Then
                Dim Temp2 As TELTANORSystem.GUI.Controls.TELTANORAccountClass = TryCast(EditCntl, TELTANORSystem.GUI.Controls.TELTANORAccountClass)
                If Temp2 Is Nothing Then Exit Sub
                LoadGridAccountClass(Temp2)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Enter on the lookup button column opens the account lookup, but only in normal view, where
    ''' the grid is editable.
    ''' </summary>
    Private Sub grdMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdMain.KeyDown
        If _ShowOffset = False Then
            If e.KeyValue = Keys.Enter Then
                If grdMain.ColIndex = grdMain.Columns(CAccountLookup).Index Then
                    Try
                        LaunchAccountLookup()
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click on the grid opens the lookup only when the current column is the lookup button
    ''' column and the offset view is off.
    ''' </summary>
    Private Sub grdMain_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMain.MouseClick
        If _ShowOffset = False Then
            If grdMain.ColIndex = grdMain.Columns(CAccountLookup).Index Then
                Try
                    LaunchAccountLookup()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub grdMain_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMain.CellEnter
        Try
            If e.ColumnIndex = CAccount Then
                ' Saves the account value as it was when the cell was entered; CellValidating
                ' compares the edited text against it.
                _holdAccount = grdMain.GetCellValue(e.ColumnIndex, e.RowIndex).ToString
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Validates an edited cell before it is committed. Setting e.Cancel keeps focus in the cell,
    ''' and the row's ErrorText marks the problem. Account cells are resolved or checked with the
    ''' server; debit and credit cells are checked for being one-sided and within the amount limit.
    ''' Totals are refreshed only when the edit is accepted.
    ''' </summary>
    Private Sub grdMain_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdMain.CellValidating

        Dim AcctEditControl As TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl

        If _InitialLoad Then Exit Sub

        ' Clears any earlier error on the row, so it shows only when this pass fails.
        grdMain.Rows(e.RowIndex).ErrorText = ""

        'skip validation checks if the user is trying to delete the row (and leave the cell blank)
        If (grdMain.Rows(e.RowIndex).IsNewRow) Then Exit Sub

        If e.ColumnIndex = CAccount Then
            ' An empty account and an unchanged account skip validation; ValidData still rejects
            ' blank accounts at save time.
            If e.FormattedValue.ToString.Length > 0 Then
                If _holdAccount <> e.FormattedValue.ToString Then
                    AcctEditControl = DirectCast(DirectCast(sender, TELTANORSystem.GUI.Controls.TELTANORGridNET).EditingControl, TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl)
                    Dim AcctClass As String

                    ' In pseudo mode the typed text is a pseudo-code that the server resolves to a
                    ' real account. On success the control leaves pseudo mode, takes the resolved
                    ' account and writes its display text back into the cell.
                    If AcctEditControl.PseudoMode Then
                        Dim pseudo As String
                        pseudo = AcctEditControl.Text.Trim
                        If pseudo <> Nothing Then
                            If pseudo.Trim <> "" Then
                                ' An empty or Nothing result means the pseudo-code is unknown, and
                                ' the edit is cancelled.
                                AcctClass = GlobalServerCalls.GetResolvedAcctClassFromPseudoCode(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear, pseudo)
                                If String.IsNullOrEmpty(AcctClass) Then
                                    grdMain.Rows(e.RowIndex).ErrorText = "That pseudo-code could not be resolved."
                                    MsgBox("That pseudo-code could not be resolved.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                                    e.Cancel = True
                                Else
                                    AcctEditControl.ToggleAccountMode()
                                    AcctEditControl.ClipText = AcctClass
                                    grdMain.SetCellValue(CAccount, e.RowIndex, AcctEditControl.Text)
                                    AddAccountToGlobalAccountList(AcctClass, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
                                End If
                            End If
                        End If
                    Else
                        Dim enteredAcct As String
                        enteredAcct = e.FormattedValue.ToString
                        If enteredAcct <> Nothing Then
                            If enteredAcct.ToString <> "" Then
                                'load up validator control and give it to validator
                                internalAcctControl.Text = enteredAcct

                                'check if object is a single fund object and if the user is also a single fund user!
                                Dim SingleFundValAccepted As Boolean = False
                                ' Which permission allows the object-range shortcut depends on the
                                ' fund mode: SingleValidate for single fund transfers,
                                ' CrossValidate otherwise.
                                If Me.FundMode = FundModes.SingleFund Then
                                    If UserSecurityManager.USERSEC_PG02xx.SingleValidate Then
                                        SingleFundValAccepted = True
                                    End If
                                Else
                                    If UserSecurityManager.USERSEC_PG02xx.CrossValidate Then
                                        SingleFundValAccepted = True
                                    End If
                                End If
                                Dim SingleFundObjOK As Boolean = False
                                If SingleFundValAccepted Then
                                    Dim acctObject As String = GetObjectPartOfAccountClass(internalAcctControl.ClipText, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
                                    Dim cssfOption As GlobalServerCalls.CSSFOptionRecord = GlobalServerCalls.GetCSSFOptionRecord(GLSocketProxy)
                                    Try
                                        ' The account's object passes without server validation if
                                        ' it lies in the GlBeg..GlEnd range or the BenBeg..BenEnd
                                        ' range of the option record. For example, with GlBeg 5000
                                        ' and GlEnd 5999, an object of 5120 passes. If any CInt
                                        ' here throws, the Catch leaves SingleFundObjOK False and
                                        ' the account goes to full validation.
                                        If CInt(acctObject) >= CInt(cssfOption.Value.GlBeg) AndAlso CInt(acctObject) <= CInt(cssfOption.Value.GlEnd) Then
                                            SingleFundObjOK = True
                                        End If
                                        If CInt(acctObject) >= CInt(cssfOption.Value.BenBeg) AndAlso CInt(acctObject) <= CInt(cssfOption.Value.BenEnd) Then
                                            SingleFundObjOK = True
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If

                                'if it is a single fund user and the object is within always valid range, then dont validate account class
                                If Not SingleFundObjOK Then

                                    SetFormDisplayStatus(Me, "validating account ...")
                                    'validate the account class
                                    Dim val As TELTANORNetBase.AccountClassValidator.AcctClassValidationInfo = TELTANORNetBase.AccountClassValidator.GetAccountClassValidationInfo(GLSocketProxy, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear), EntryPoint.MainForm.CurrentYear, internalAcctControl.ClipText, False)
                                    If val.IsValidAccount = False Then
                                        SetFormDisplayStatus(Me, val.ToString)
                                        grdMain.Rows(e.RowIndex).ErrorText = val.ToString
                                        MsgBox(val.ToString, MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                                        e.Cancel = True

                                    Else
                                        SetFormDisplayStatus(Me, "")
                                        ' An accepted account is added to the shared account list
                                        ' for this district and year; accounts that pass the range
                                        ' check are added the same way.
                                        AddAccountToGlobalAccountList(enteredAcct, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
                                    End If
                                Else
                                    AddAccountToGlobalAccountList(enteredAcct, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        'validate debit & credit fields
        If e.ColumnIndex = CDebit Then
            If e.FormattedValue.ToString.Length > 0 Then
                Try
                    'check that user is not trying to enter into both credit and debit fields at the same time
                    Dim enteredAmount As String = e.FormattedValue.ToString
                    Dim otherAmount As String = Convert.ToString(grdMain.Rows(e.RowIndex).Cells.Item(grdMain.Columns(CCredit).Index).Value)
                    If otherAmount.Trim = "" Then otherAmount = "0"
                    ' Rejects a row that would hold both sides. With credit 10.00, entering a
                    ' debit of 25.00 is cancelled, but entering 0 is allowed.
                    If enteredAmount <> 0 And otherAmount <> 0 Then
                        grdMain.Rows(e.RowIndex).ErrorText = "You cannot enter both a debit and a credit."
                        MessageBox.Show("You cannot enter both a debit and a credit.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        e.Cancel = True
                        ' Leaves the Try so the amount limit is not checked once the two-sided
                        ' error has been raised.
                        Exit Try
                    Else
                        ' Upper bound for a single amount; 1,000,000,000 or more is rejected.
                        If enteredAmount > 999999999 Then
                            grdMain.Rows(e.RowIndex).ErrorText = "The amount cannot be greater than 999,999,999.00."
                            MessageBox.Show("The amount cannot be greater than 999,999,999.00.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            e.Cancel = True
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        ' Same checks as the debit column, with the roles of the two cells swapped.
        If e.ColumnIndex = CCredit Then
            If e.FormattedValue.ToString.Length > 0 Then
                Try
                    'check that user is not trying to enter into both credit and debit fields at the same time
                    Dim enteredAmount As String = e.FormattedValue.ToString
                    Dim otherAmount As String = Convert.ToString(grdMain.Rows(e.RowIndex).Cells.Item(grdMain.Columns(CDebit).Index).Value)
                    If otherAmount.Trim = "" Then otherAmount = "0"
                    If enteredAmount <> 0 And otherAmount <> 0 Then
                        grdMain.Rows(e.RowIndex).ErrorText = "You cannot enter both a debit and a credit."
                        MessageBox.Show("You cannot enter both a debit and a credit.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        e.Cancel = True
                        Exit Try
                    Else
                        If enteredAmount > 999999999 Then
                            grdMain.Rows(e.RowIndex).ErrorText = "The amount cannot be greater than 999,999,999.00."
                            MessageBox.Show("The amount cannot be greater than 999,999,999.00.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            e.Cancel = True
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        ' Runs for every accepted cell, including description and lookup cells, so the totals
        ' boxes always reflect the committed data.
        If Not e.Cancel Then ComputeTotals() 'update totals

    End Sub

    ''' <summary>
    ''' Only account, debit and credit edits mark the form dirty; description edits alone do not
    ''' trigger the save prompt.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try
            Select Case grdMain.GetCurrentColumn()
                Case Is = CAccount
                    _IsDirty = True
                Case Is = CDebit
                    _IsDirty = True
                Case Is = CCredit
                    _IsDirty = True
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles between the transfer lines and the generated offset lines, and keeps the toolbar and
    ''' menu check states in sync.
    ''' </summary>
    Private Sub tsbShowOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowOffset.Click, mnuShowOffset.Click

        _ShowOffset = Not (_ShowOffset)
        tsbShowOffset.Checked = _ShowOffset
        mnuShowOffset.Checked = _ShowOffset

        ' Only set the offset values if the form is not in view mode.
        If _ShowOffset Then
            ' Offsets are recalculated only when switching to the offset view, the lines changed
            ' since loading or saving, and the form is not in view mode. Otherwise the offset data
            ' already on the record is shown unchanged.
            If _IsDirty Then
                If Me.Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.qView Then
                    ' Commits the pending cell so the offset calculation sees it.
                    grdMain.EndEdit()
                    _CurrentRec.GetNewOffsetValues()
                End If
            End If
        End If

        ' Rebinds the grid to whichever dataset the new state selects, and updates titles, totals
        ' and button states.
        LoadData()

    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, mnuSave.Click
        ' The flag is cleared after SaveData returns, whether or not the save succeeded.
        If _SavedClicked = False Then
            _SavedClicked = True
            SaveData()
            _SavedClicked = False
        End If
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click, tsbExit.Click
        ' CloseAllForms is raised after Close returns, whether or not FormClosing cancelled the
        ' close.
        Me.Close()
        RaiseEvent CloseAllForms() 'TEMPLATE MODIFY
    End Sub

    Private Sub mnuGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        grdMain.OutputGrid()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, tsbPrintScreen.Click
        TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Sums debit and credit over the current rows of the account table, skipping null cells, and
    ''' shows the totals formatted by the shared money control. The difference appears on whichever
    ''' side is larger: debits 500 and credits 320 put 180 in the debit difference box and leave the
    ''' credit box empty. Balanced data leaves both boxes empty, which ValidData uses as its balance
    ''' test. The sums always come from the account dataset, so the offset view still shows the
    ''' transfer totals.
    ''' </summary>
    Private Sub ComputeTotals()

        Dim AccountDataTable As DataTable
        Dim debit As Decimal
        Dim credit As Decimal
        Dim diff As Decimal

        Try
            ' Commits the cell being edited so the sums include it.
            grdMain.EndEdit()        'commit any edit

            debit = 0
            credit = 0
            AccountDataTable = _CurrentRec.AccountDataAsDataset.Tables("Table1")
            For Each row As DataRow In AccountDataTable.Select("TRUE", "", DataViewRowState.CurrentRows)
                If Not row.IsNull("gDebit") Then debit += CType(row("gDebit"), Decimal)
                If Not row.IsNull("gCredit") Then credit += CType(row("gCredit"), Decimal)
            Next

            internalMoneyControl.Text = debit.ToString
            txtTotalDebits.Text = internalMoneyControl.FormattedValue

            internalMoneyControl.Text = credit.ToString
            txtTotalCredits.Text = internalMoneyControl.FormattedValue

            diff = debit - credit
            If diff = 0 Then
                txtDiffDebits.Text = ""
                txtDiffCredits.Text = ""
            ElseIf diff > 0 Then
                internalMoneyControl.Text = diff.ToString
                txtDiffDebits.Text = internalMoneyControl.FormattedValue
                ' An empty Text with DisplayZeroWhenEmpty False formats to an empty box, so only
                ' one side of the difference shows a value.
                internalMoneyControl.Text = ""
                txtDiffCredits.Text = internalMoneyControl.FormattedValue
            Else
                internalMoneyControl.Text = ""
                txtDiffDebits.Text = internalMoneyControl.FormattedValue
                internalMoneyControl.Text = (diff * -1).ToString
                txtDiffCredits.Text = internalMoneyControl.FormattedValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the static lookup wrapper with the session, user district, year and site, then
    ''' starts the external account lookup. If InitLookup returns 0, the lookup opens, prefilled
    ''' with the current row's account if it has one, and a background poll waits for the chosen
    ''' account. If InitLookup throws, or returns 12321, only a cancelled status is shown. Any other
    ''' nonzero result reports that the lookup screen is already in use.
    ''' </summary>
    Private Sub LaunchAccountLookup()

        Dim PseudoAcctClassControl As TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Dim i As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        SetFormDisplayStatus(Me, "Loading account lookup")
        ' Lets the wait cursor and status message appear before the blocking lookup calls.
        Application.DoEvents()

        ' Launches the QSSGLAccountLookup screen.
        TELTANORNetBase.GLLookupWrapper.DontReturnAcct = False
        TELTANORNetBase.GLLookupWrapper.SessionID = TELTANORNetBase.TELTANORClass.SessionID
        TELTANORNetBase.GLLookupWrapper.UserDI = TELTANORNetBase.TELTANORClass.UserDiNo
        TELTANORNetBase.GLLookupWrapper.UserYR = TELTANORNetBase.TELTANORClass.UserYear
        TELTANORNetBase.GLLookupWrapper.UserSite = TELTANORNetBase.TELTANORClass.UserSite
        ' The data name is built from the user's district number and year.
        TELTANORNetBase.GLLookupWrapper.DATAName = "AccountEntryList" & TELTANORNetBase.TELTANORClass.UserDiNo & TELTANORNetBase.TELTANORClass.UserYear
        Try
            i = TELTANORNetBase.GLLookupWrapper.InitLookup()
        Catch EX As Exception
            i = 12321
        End Try

        ' CHECK LOOK-UP RESULTS
        If i = 12321 Then
            SetFormDisplayStatus(Me, "Account Lookup cancelled")
        ElseIf i <> 0 Then
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")
        Else
            'fill a temp account class control with what is on the grid
            PseudoAcctClassControl = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
            ' A fresh account control set up for the current district, so the grid's text can be
            ' converted to the formatted form the lookup expects.
            SetUpAccountDataEntry(PseudoAcctClassControl, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))

            'pass the temp account class control to the lookup handler
            Try
                PseudoAcctClassControl.Text = grdMain.GetCellValue(CAccount, grdMain.GetCurrentRow).ToString
            Catch ex As Exception
                ' grid might not ready to set values so just ignore exception
                PseudoAcctClassControl.Text = ""
            End Try

            'read values into background from the lookup screen
            If PseudoAcctClassControl.ClipText.Trim = "" Then
                TELTANORNetBase.GLLookupWrapper.ShowLookUp(Nothing)
            Else
                TELTANORNetBase.GLLookupWrapper.ShowLookUp(PseudoAcctClassControl.FormattedText)
            End If

            'start the background worker
            If BackgroundWorker1.IsBusy <> True Then
                BackgroundWorker1.RunWorkerAsync()
            End If

            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If

        SetFormDisplayStatus(Me, "")
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and checks the wrapper every 100 ms until it returns a nonblank
    ''' account. It has no other exit, so the worker stays busy until an account comes back. The
    ''' result goes to the grid only through UpdateAccountClass, because grid controls must be
    ''' touched on the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try
            'wait until a value has been returned
            Dim acct As String = ""
            While acct.Trim.Length <= 0
                acct = TELTANORNetBase.GLLookupWrapper.AccountReturned
                Threading.Thread.Sleep(100) 'to enable the container to update without shifting to another control 
            End While

            'update the account class with the new acct clip text
            UpdateAccountClass(acct)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Signature used to marshal the returned account onto the UI thread.
    ''' </summary>
    Private Delegate Sub UpdateAcctClassClipText(ByVal clipText As String)

    Private Sub UpdateAccountClass(ByVal clipText As String)
        ' BeginInvoke queues UpdateClipText on the form's UI thread and returns without waiting
        ' for it to run.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), New Object() {clipText})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The wrapper's AccountReturned is loaded as ClipText into the shared
    ''' control, and its formatted text goes into the account cell of the current row. The account
    ''' is then added to the shared account list. Because the cell is set directly, CellValidating
    ''' does not check this value.
    ''' </summary>
    Private Sub UpdateClipText(ByVal clipText As String)
        internalAcctControl.ClipText = TELTANORNetBase.GLLookupWrapper.AccountReturned
        grdMain.SetCellValue(CAccount, grdMain.GetCurrentRow, internalAcctControl.FormattedText)
        AddAccountToGlobalAccountList(TELTANORNetBase.GLLookupWrapper.AccountReturned, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
    End Sub

    Private Sub LoadDropdowns()
        ' Districts for the current year. The list displays the Display field, its value is the No
        ' field, and the current district is preselected.
        cboDistrict.DataSource = DistrictRecord.DistrictDropdown(EntryPoint.MainForm.CurrentYear, False, True)
        cboDistrict.DisplayMember = "Display"
        cboDistrict.ValueMember = "No"
        cboDistrict.SelectedValue = EntryPoint.MainForm.CurrentDistrict
    End Sub

    ''' <summary>
    ''' Fills the record before display. A warrant add builds its account dataset from the warrant
    ''' data. Any other add copies the key fields from the add buffer and loads the existing
    ''' transfer: the year is characters three and four of TransYear ("1234" gives "34"), and the
    ''' transaction number is padded with zeros to six characters ("123" gives "000123").
    ''' </summary>
    Private Sub GetData()
        If _CurrentRec.AddBuffer.ValidationType = PayTransfer.ValidateAddBuffer.ValType.Warrant Then
            _CurrentRec.BuildWarrantAccountDataSet()
        Else
            _CurrentRec.District = _CurrentRec.AddBuffer.District
            _CurrentRec.Year = Mid(_CurrentRec.AddBuffer.TransYear, 3, 2)
            _CurrentRec.ReferenceType = _CurrentRec.AddBuffer.TransCode
            _CurrentRec.TransferNumber = _CurrentRec.AddBuffer.TransactionNo.PadLeft(6, "0"c)
            _CurrentRec.GetRecords()
        End If
    End Sub

    ''' <summary>
    ''' Repaints everything from the record: it clears the form, fills the header from the add
    ''' buffer for a warrant or from the loaded header otherwise, binds the grid to the account or
    ''' offset table, and refreshes totals and button states. Both GetData and the offset toggle
    ''' depend on it to rebind the grid.
    ''' </summary>
    Private Sub LoadData()

        ClearForm(Me)

        ' The real number is assigned only when SaveData succeeds, so a new transfer shows this
        ' placeholder.
        txtTransNum.Text = "*New*"

        Try
            If _CurrentRec.AddBuffer.ValidationType = PayTransfer.ValidateAddBuffer.ValType.Warrant Then
                With _CurrentRec.AddBuffer
                    cboDistrict.SelectedValue = .District
                    txtTransCode.Text = .TransCode
                    ' For a warrant add the copied-from box shows the literal text "Warrant";
                    ' otherwise it shows the source transfer's number.
                    txtCopiedFrom.Text = "Warrant"
                    txtYear.Text = Mid(.FiscalYear, 3, 2)
                    ' A warrant add takes its default date from the current district's settings,
                    ' not from the buffer.
                    dtpDate.Value = GetDefaultDate(DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
                    txtDescription.Text = _CurrentRec.WarrantData.WarrantAddDesc
                End With
            Else
                With _CurrentRec.HeaderRecord
                    cboDistrict.SelectedValue = .Dist
                    txtTransCode.Text = .Code
                    txtCopiedFrom.Text = .No
                    txtYear.Text = .Year
                    dtpDate.Value = .DateStamp
                    txtDescription.Text = _CurrentRec.AddDescription
                End With
            End If
        Catch ex As Exception
        End Try

        Try

            'set the titles on the screen
            If _ShowOffset = True Then
                tsbShowOffset.Text = "Show Transfer"
                mnuShowOffset.Text = "Show Transfer"
                grpGrid.Text = "Generated Offset Accounts"
            Else
                tsbShowOffset.Text = "Show Offset"
                mnuShowOffset.Text = "Show Offset"
                grpGrid.Text = "Transfer Accounts"
            End If

            'set the screen data accordingly
            If _ShowOffset = True Then
                ' If no offset table has been generated yet, the grid is emptied and locked
                ' instead of bound.
                If IsNothing(_CurrentRec.OffSetData_DataSet.Tables("Table1")) Then
                    grdMain.DataSource = Nothing
                    grdMain.ClearGrid()
                    grdMain.ReadOnly = True
                Else
                    _AccountsBindingSource.DataSource = _CurrentRec.OffSetData_DataSet
                    _AccountsBindingSource.DataMember = "Table1"
                    grdMain.DataSource = _AccountsBindingSource
                    grdMain.ReadOnly = True
                End If
            Else    'show account data
                ' Normal view is editable except the line number and district columns, which come
                ' from the record.
                _AccountsBindingSource.DataSource = _CurrentRec.AccountDataAsDataset
                _AccountsBindingSource.DataMember = "Table1"
                grdMain.DataSource = _AccountsBindingSource
                grdMain.ReadOnly = False
                grdMain.Columns("Line").ReadOnly = True
                grdMain.Columns("District").ReadOnly = True
            End If

        Catch ex As Exception
            ' Any binding failure leaves an empty read-only grid rather than a half-bound one.
            grdMain.DataSource = Nothing
            grdMain.ClearGrid()
            grdMain.ReadOnly = True
        End Try

        ComputeTotals() 'update totals

        EnableDisableFields() 'update fields

    End Sub

    ''' <summary>
    ''' Validates the lines, then saves by one of two paths. It returns False and leaves the form
    ''' open on any validation failure, missing number or database error. On success the form is
    ''' closed, and it returns True only after that point.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim TransferNumber As String
        Dim getNewNumberBuffer As PayTransfer.GetNextAutoNumberBuffer

        'validate data before saving
        If ValidData() = False Then
            Return False
        End If

        'If new warrant add to payroll
        If _CurrentRec.AddBuffer.ValidationType = PayTransfer.ValidateAddBuffer.ValType.Warrant Then
            'save warrant add here 
            If _CurrentRec.UpdateAddFromWarrant(txtDescription.Text, dtpDate.DateOnScreen, "") Then
                MsgBox("Transfer Number : " + _CurrentRec.AddedTransferNumber + " has been added.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                _IsDirty = False
                Me.Close()
                RaiseEvent CloseAllForms() 'TEMPLATE MODIFY
            Else
                ' Get the error message to see if a manual number is required.
                If _CurrentRec.DBErrorMessage.Trim = "Error: Odometer NOT FOUND, auto-numbering is disabled.  Send manually assigned number." Or _
                    _CurrentRec.DBErrorMessage.Trim = "Error: Payroll Transaction Number is required." Then
                    ' Get a manual number.
                    Dim FRM As New frmManualNumber
                    ' The dialog reports its result through _ManualNumEntered and
                    ' _SetManualNumber, which are read after it closes.
                    FRM.ShowDialog(Me)
                    FRM.Dispose()

                    ' Check to see if we got one.
                    If _ManualNumEntered Then

                        ' Update using the manual number we got.
                        TransferNumber = _SetManualNumber.PadLeft(6, "0"c)

                        ' Update the warrant add using the manual number we got.
                        If _CurrentRec.UpdateAddFromWarrant(txtDescription.Text, dtpDate.DateOnScreen, TransferNumber) Then

                            ' The update succeeded.
                            MsgBox("Transfer Number : " + _CurrentRec.AddedTransferNumber + " has been added.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                            _IsDirty = False
                            Me.Close()
                            RaiseEvent CloseAllForms() 'TEMPLATE MODIFY
                        Else
                            ' The update failed for some other reason.
                            MsgBox(_CurrentRec.DBErrorMessage, MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                            Return False
                        End If
                    Else
                        ' The user did not supply a manual number to use.
                        Return False
                    End If
                Else
                    MsgBox(_CurrentRec.DBErrorMessage, MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                    Return False
                End If
            End If

        Else   'if normal add

            'save Payroll Record here

            'first get New Offset values.
            If _CurrentRec.GetNewOffsetValues() = False Then
                Return False
            End If

            'second get New Transfer Number.
            TransferNumber = ""
            getNewNumberBuffer = New PayTransfer.GetNextAutoNumberBuffer
            ' The number request is keyed by the record's district, its two-character year and the
            ' header's transfer code.
            getNewNumberBuffer.District = _CurrentRec.District
            getNewNumberBuffer.FiscalYear = _CurrentRec.Year
            getNewNumberBuffer.TransferCode = _CurrentRec.HeaderRecord.Code
            If _CurrentRec.GetNextAutoNumber(getNewNumberBuffer) = True Then
                'if no error getting auto number then assign
                TransferNumber = _CurrentRec.AutoNumber
            Else
                'this branch will be taken if new auto number could not be generated
                'show popup box and ask for manual number, if ok then assign
                Dim FRM As New frmManualNumber
                FRM.ShowDialog(Me)
                FRM.Dispose()
                'check we got one
                If _ManualNumEntered Then
                    TransferNumber = _SetManualNumber.PadLeft(6, "0"c)
                Else
                    Return False
                End If
            End If

            'third update the payroll transfer 
            _CurrentRec.HeaderDescription = txtDescription.Text
            _CurrentRec.HeaderDate = dtpDate.ValueOnScreen
            If _CurrentRec.UpdatePayrollTransfer(True, FundMode, TransferNumber) = True Then
                MsgBox("Transfer Number : " + TransferNumber + " has been added.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                ' Cleared before Close so FormClosing does not prompt to save again.
                _IsDirty = False
                Me.Close()
                RaiseEvent CloseAllForms() 'TEMPLATE MODIFY
            Else
                'there is an error trying to update the record
                MsgBox(_CurrentRec.DBErrorMessage, MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                Return False
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks the whole transfer before saving. It requires a zero difference when the user's
    ''' permission demands balancing, a nonblank account on every line, a single fund across all
    ''' lines of a single fund transfer, and a valid account on every line except those let through
    ''' by the object range rule. It stops at the first failing row and names it in the message.
    ''' </summary>
    Private Function ValidData() As Boolean

        'check if the difference is not zero then do not allow save
        grdMain.EndEdit()      'commit any edit
        ' Commits any pending cell and recomputes the totals, so the difference boxes reflect the
        ' latest data.
        DataSetForceChangedRowsToUpdate(_CurrentRec.AccountDataAsDataset)
        ComputeTotals()
        ' Balancing is required only if the user's permission for the current fund mode calls for
        ' it. Either difference box being non-empty means debits and credits differ.
        If FundMode = FundModes.SingleFund Then
            If UserSecurityManager.USERSEC_PG02xx.SingleMustBalance Then
                If txtDiffDebits.Text <> "" Or txtDiffCredits.Text <> "" Then
                    MsgBox("The difference must be 0.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                    Return False
                End If
            End If
        ElseIf FundMode = FundModes.CrossFund Then
            If UserSecurityManager.USERSEC_PG02xx.CrossMustBalance Then
                If txtDiffDebits.Text <> "" Or txtDiffCredits.Text <> "" Then
                    MsgBox("The difference must be 0.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                    Return False
                End If
            End If
        End If

        Dim LineNumber As Integer = 0
        Dim FundObjectAcctString As String = ""

        ' Rows are numbered in table order starting at 1, and that number is used in the messages.
        For Each row As DataRow In _CurrentRec.AccountDataAsDataset.Tables("Table1").Rows
            LineNumber += 1
            Dim TempAcctClass As String = row("gAccount").ToString
            If TempAcctClass Is Nothing Then
                MsgBox("Row " & LineNumber & ": The account class cannot be space.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                Return False
            End If
            ' A null account cell yields "" from ToString, so it is caught here as well.
            If TempAcctClass.Trim = "" Then
                MsgBox("Row " & LineNumber & ": The account class cannot be space.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                Return False
            End If

            'check that only one fund object is being entered
            internalAcctControl.Text = TempAcctClass
            ' The first row's fund becomes the reference, and every later row must have the same
            ' fund part or the save fails.
            If FundMode = FundModes.SingleFund Then
                If LineNumber = 1 Then    'first row
                    FundObjectAcctString = GetFundPartOfAccountClass(internalAcctControl.ClipText, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
                Else    'starts on the second row 
                    If Not FundObjectAcctString = GetFundPartOfAccountClass(internalAcctControl.ClipText, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear)) Then
                        MsgBox("Row " & LineNumber & ":  All funds must be the same on a single fund transfer.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                        Return False
                    End If
                End If
            End If

            'check if object is a single fund object and if the user is also a single fund user!
            Dim SingleFundValAccepted As Boolean = False
            If FundMode = FundModes.SingleFund Then
                If UserSecurityManager.USERSEC_PG02xx.SingleValidate Then
                    SingleFundValAccepted = True
                End If
            Else
                If UserSecurityManager.USERSEC_PG02xx.CrossValidate Then
                    SingleFundValAccepted = True
                End If
            End If
            Dim SingleFundObjOK As Boolean = False
            If SingleFundValAccepted Then
                Dim acctObject As String = GetObjectPartOfAccountClass(internalAcctControl.ClipText, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
                Dim cssfOption As GlobalServerCalls.CSSFOptionRecord = GlobalServerCalls.GetCSSFOptionRecord(GLSocketProxy)
                Try
                    If CInt(acctObject) >= CInt(cssfOption.Value.GlBeg) AndAlso CInt(acctObject) <= CInt(cssfOption.Value.GlEnd) Then
                        SingleFundObjOK = True
                    End If
                    If CInt(acctObject) >= CInt(cssfOption.Value.BenBeg) AndAlso CInt(acctObject) <= CInt(cssfOption.Value.BenEnd) Then
                        SingleFundObjOK = True
                    End If
                Catch ex As Exception
                End Try
            End If

            'if it is a single fund user and the object is within always valid range, then dont validate account class
            If Not SingleFundObjOK Then
                SetFormDisplayStatus(Me, "validating account ...")
                'validate the account
                Dim val As TELTANORNetBase.AccountClassValidator.AcctClassValidationInfo = TELTANORNetBase.AccountClassValidator.GetAccountClassValidationInfo(GLSocketProxy, DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear), EntryPoint.MainForm.CurrentYear, internalAcctControl.ClipText, False)
                If val.IsValidAccount = False Then
                    SetFormDisplayStatus(Me, val.ToString)
                    MsgBox("Row " & LineNumber & ": " & val.ToString, MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                    Return False
                Else
                    SetFormDisplayStatus(Me, "")
                End If
            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Refreshes the toolbar and menu state from the row count and the view. Reverse needs at least
    ''' one row and delete needs at least two. Add stays enabled up to 499 rows, so the last add
    ''' reaches 500 rows and then disables it. The offset view disables all three, and the
    ''' transaction number is never editable.
    ''' </summary>
    Private Sub EnableDisableFields()

        'allow reverse if we are not in showoffset mode and there are rows
        If _ShowOffset Then
            mnuReverse.Enabled = False
            tsbReverse.Enabled = False
        ElseIf grdMain.RowCount < 1 Or _ShowOffset Then
            mnuReverse.Enabled = False
            tsbReverse.Enabled = False
        Else
            mnuReverse.Enabled = True
            tsbReverse.Enabled = True
        End If

        'allow delete row if we are not in showoffset mode and row count is > 1
        If _ShowOffset Then
            mnuDeleteAcct.Enabled = False
            tsbDeleteAcct.Enabled = False
        ElseIf grdMain.RowCount < 2 Then
            mnuDeleteAcct.Enabled = False
            tsbDeleteAcct.Enabled = False
        Else
            mnuDeleteAcct.Enabled = True
            tsbDeleteAcct.Enabled = True
        End If

        'allow addrow if we are not in showoffset mode and rowcount is <= 499
        If _ShowOffset Then
            tsbAddAccount.Enabled = False
            mnuAddAccount.Enabled = False
        ElseIf grdMain.RowCount <= 499 Then
            tsbAddAccount.Enabled = True
            mnuAddAccount.Enabled = True
        Else
            tsbAddAccount.Enabled = False
            mnuAddAccount.Enabled = False
        End If

        txtTransNum.Editable = False

    End Sub

    ''' <summary>
    ''' Restores the saved form settings for this form, using 950 and 605 as the values passed for
    ''' the defaults.
    ''' </summary>
    Private Sub LoadSettings()

        ' Load any form settings
        TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 950, 605, "")

    End Sub

    ''' <summary>
    ''' Saves the form and grid layout. The grid key must match the one LoadGridSettings uses in
    ''' FormatMainGrid, or column layouts would not round-trip.
    ''' </summary>
    Private Sub SaveSettings()

        ' Save form settings
        TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")

        ' Save the Grid settings.
        TELTANORNetBase.SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmAddTransPayTranGrid")

    End Sub

    ''' <summary>
    ''' The caption is set only when a current district exists. If the district's display name
    ''' cannot be built, the user's district number followed by " - NO NAME" is used instead.
    ''' </summary>
    Private Sub setupFormCaption()
        Dim DistName As String

        If Not EntryPoint.MainForm.CurrentDistrict.Trim = "" Then
            Try
                ' Format the name into a nice display format if available.
                DistName = DistrictRecord.DisplayDistrict(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear)
                ' Set the display at the top of the form.
                TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, _LN.Text, DistName, "QSS/OASIS")
            Catch ex As Exception
                ' Set the display at the top of the form.
                TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, _LN.Text, TELTANORNetBase.TELTANORClass.UserDiNo & " - NO NAME", "QSS/OASIS")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds the grid columns by hand, since AutoGenerateColumns is off. Each bound column maps to
    ''' the account table through DataPropertyName: gLine, gAccount, gDebit, gCredit, gDist, gDesc.
    ''' The lookup button column has no data binding. Users may reorder columns, but that changes
    ''' only DisplayIndex, so the index constants still address the same columns.
    ''' </summary>
    Private Sub FormatMainGrid()

        'Create visible columns and column header/text settings
        With grdMain

            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True

            ' Set the font.
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)

            ' Set the font.
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)

            .Editable = True
            .ReadOnly = False

            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            'Line
            .Columns.Add("Line", "Line")
            .Columns("Line").HeaderText = "Ln"
            .Columns("Line").Width = 25
            .Columns("Line").ReadOnly = True
            .Columns("Line").Visible = True
            .Columns("Line").SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns("Line").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Line").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Line").DataPropertyName = "gLine"

            'Account Lookup
            .Columns.Add(_LookupCol)
            .Columns(CAccountLookup).Name = "AcctLookup"
            .Columns(CAccountLookup).HeaderText = ""
            .Columns("AcctLookup").Width = 25
            .Columns("AcctLookup").ReadOnly = False
            .Columns("AcctLookup").Visible = True
            .Columns("AcctLookup").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Must run before the account column is added, because it prepares the grid's account
            ' template.
            SetupGridAcct(grdMain) 'setup product grid template column

            'Account
            .Columns.Add(_AcctCol)
            .Columns(CAccount).Name = "Account"
            ' The account column header is the account title set for the current district and
            ' year.
            .Columns(CAccount).HeaderText = DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear).AcctTitle
            .Columns("Account").Width = 325
            .Columns("Account").ReadOnly = False
            .Columns("Account").Visible = True
            .Columns("Account").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Account").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Account").DataPropertyName = "gAccount"

            'format the grid money textbox control
            .GlobalMoneyTextBox.DisplayZeroWhenEmpty = False
            .GlobalMoneyTextBox.DisplayDollarSign = False
            .GlobalMoneyTextBox.DisplayCommas = True
            .GlobalMoneyTextBox.MoneyPrecision = 2
            .GlobalMoneyTextBox.GridReturnUnformatted = False
            .GlobalMoneyTextBox.UnformattedLength = 15
            ' Unlike the shared totals control, the grid money box rejects negative amounts, so
            ' each line holds a non-negative debit or credit.
            .GlobalMoneyTextBox.AllowNegativeNumbers = False

            'Debit
            .Columns.Add(_DebitCol)
            .Columns(CDebit).Name = "Debit"
            .Columns(CDebit).HeaderText = "Debit"
            .Columns("Debit").Width = 80
            .Columns("Debit").ReadOnly = False
            .Columns("Debit").Visible = True
            .Columns("Debit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Debit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Debit").DataPropertyName = "gDebit"

            'Credit
            .Columns.Add(_CreditCol)
            .Columns(CCredit).Name = "Credit"
            .Columns(CCredit).HeaderText = "Credit"
            .Columns("Credit").Width = 80
            .Columns("Credit").ReadOnly = False
            .Columns("Credit").Visible = True
            .Columns("Credit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Credit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Credit").DataPropertyName = "gCredit"

            'District
            .Columns.Add("District", "District")
            .Columns("District").HeaderText = "Dist"
            .Columns("District").Width = 38
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            .Columns("District").SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").DataPropertyName = "gDist"

            'Description
            .Columns.Add("Description", "Description")
            .Columns("Description").HeaderText = "Description"
            .Columns("Description").Width = 250
            .Columns("Description").ReadOnly = False
            .Columns("Description").Visible = True
            .Columns("Description").SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns("Description").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").DataPropertyName = "gDesc"

        End With

        ' Load the main grid settings.
        TELTANORNetBase.SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmAddTransPayTranGrid")

    End Sub


    ''' <summary>
    ''' Sets tooltips and images for the menu items and their matching toolbar buttons. Each pair
    ''' uses the same icon key, and the form icon is set as well.
    ''' </summary>
    Private Sub SetupIcons()

        'format icons

        ' Save
        mnuSave.ToolTipText = "Save"
        mnuSave.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()

        ' Exit
        mnuExit.ToolTipText = "Close [F12]"
        mnuExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()

        ' Print
        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()

        'grid output
        mnuGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap()

        'show offset
        mnuShowOffset.ToolTipText = "Show Offset"
        mnuShowOffset.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBOOK24").ToBitmap()

        'add account
        mnuAddAccount.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap()

        'delete account
        mnuDeleteAcct.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap()

        'reverse
        mnuReverse.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoQSSBDE24").ToBitmap()

        ' Save
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()

        ' Exit
        tsbExit.ToolTipText = "Close [F12]"
        tsbExit.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()

        ' Print
        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()

        'grid output
        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap()

        'show offset
        tsbShowOffset.ToolTipText = "Show Offset [F8]"
        tsbShowOffset.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBOOK24").ToBitmap()

        'add account
        tsbAddAccount.ToolTipText = "Add Account [Ctrl + Shift + F6]"
        tsbAddAccount.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap()

        'delete account
        tsbDeleteAcct.ToolTipText = "Delete Account [Ctrl + F7]"
        tsbDeleteAcct.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap()

        'reverse
        tsbReverse.ToolTipText = "Reverse [Ctrl + F8]"
        tsbReverse.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoQSSBDE24").ToBitmap()

        ' Icon used in the top left corner of the form.
        Me.Icon = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")

    End Sub

End Class
