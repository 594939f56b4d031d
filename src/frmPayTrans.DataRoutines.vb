' Holds the data routines of the payroll transfer form. They load the record in _CurrentRec into
' the header controls and the grid, check and save edits, and set which toolbar and menu items are
' enabled from the mode, fund mode, user settings and the header's AppDate. They also show the
' attachment count and build the grid columns. LoadData clears the form, fills it, then runs
' ComputeTotals, EnableDisableFields and, outside add mode, UpdateAttachmentCount. SaveData runs
' ValidData before asking _CurrentRec for new offsets and writing the transfer. The routines share
' _CurrentRec, _FundMode, _ShowOffset, Mode and the grid's binding source.
Imports TELTANORSystem
Imports TELTANORSystem.GUI
Imports LORRALIN.GlobalServerCalls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects
Imports TELTANORSystem.WCFServices.Wrappers
Imports TELTANORSystem.WCFServices.Wrappers.DataContractObjects
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetShared.ObjectMappers
Imports TELTANORSystem.TELTANORNetBase.AccountClassValidator
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmPayTrans
    Inherits System.Windows.Forms.Form

#Region "Methods"
    ''' <summary>
    ''' Sets the attachments button's text and boldness from the server count for the number in
    ''' txtTransNum. The Static flag makes a nested call return at once while one is running. The
    ''' Finally clears the flag on every exit, including the early Exit Sub for a blank number.
    ''' </summary>
    Private Sub UpdateAttachmentCount()
        ' A Static local in an instance method keeps its value between calls on the same form; New
        ' Boolean starts it as False.
        Static InProgress As New Boolean
        If InProgress Then
            Exit Sub
        Else
            InProgress = True
            Try
                Dim TransferNumber As String = String.Empty
                Dim Dist As String
                Dim Year As String

                Try
                    TransferNumber = txtTransNum.Text
                Catch ex As Exception
                End Try

                ' A blank or all-space transfer number makes no server call and shows the "--"
                ' text instead of a count.
                If String.IsNullOrWhiteSpace(TransferNumber) Then
                    ClearAttachmentInfo()
                    Exit Sub
                End If

                ' Only an empty or Nothing district is replaced by UserDiNo, while the year is
                ' also replaced by UserYear when it is only spaces.
                Dist = MainForm.CurrentDistrict
                Year = MainForm.CurrentYear
                If String.IsNullOrEmpty(Dist) = True Then
                    Dist = UserDiNo
                End If
                If String.IsNullOrWhiteSpace(Year) = True Then
                    Year = UserYear
                End If

                Try
                    Dim FoundCount = 0
                    ' Single-fund transfers are counted under the PayrollTransfer document type
                    ' and every other fund mode under CrossFundPayrollTransfer, so the same number
                    ' is counted separately in each mode.
                    If _FundMode = FundModes.SingleFund Then
                        FoundCount = AttachmentsManager.GetAttachmentsCount(AttachmentDocType.PayrollTransfer, Dist, Year, TransferNumber)
                    Else
                        FoundCount = AttachmentsManager.GetAttachmentsCount(AttachmentDocType.CrossFundPayrollTransfer, Dist, Year, TransferNumber)
                    End If
                    ' IIf returns Object, hence the CType. A count of 3 gives a bold "3
                    ' Attachment(s)", and a count of 0 gives a regular "0 Attachment(s)".
                    Dim NewStyle As FontStyle = CType(IIf(FoundCount > 0, FontStyle.Bold, FontStyle.Regular), FontStyle)
                    ' A Font's style cannot be changed in place, so a new Font is built from the
                    ' current one with the chosen style.
                    tsbAttachments.Font = New Font(tsbAttachments.Font, NewStyle)
                    tsbAttachments.Text = FoundCount.ToString & " Attachment(s)"
                Catch ex As Exception
                    ' Any failure of the count call or the button update shows "--" rather than a
                    ' number, so an unknown count is not shown as zero.
                    ClearAttachmentInfo()
                End Try

            Catch ex As Exception
            Finally
                InProgress = False
            End Try
        End If

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each line run even if an earlier one throws, so this reset can be
    ''' called from Catch blocks without raising again.
    ''' </summary>
    Private Sub ClearAttachmentInfo()
        On Error Resume Next
        tsbAttachments.Font = New Font(tsbAttachments.Font, FontStyle.Regular)
        tsbAttachments.Text = "-- Attachment(s)"
    End Sub

    ''' <summary>
    ''' ClearForm runs first, so any header field left unset by a failed read below shows blank
    ''' rather than the previous record's value.
    ''' </summary>
    Private Sub LoadData()

        Dim header As GLDSYS.D_GL_HEADER

        Call ClearForm(Me)

        ' An exception part way through the header abandons the remaining assignments silently,
        ' keeping the ones already made.
        Try
            header = _CurrentRec.HeaderRecord()
            cboDistrict.SelectedValue = header.Dist
            txtTransCode.Text = header.Code
            txtTransNum.Text = header.No
            dtpDate.Value = header.DateStamp
            txtDescription.Text = header.Desc
            dtpAppDate.Value = header.AppDate
            header = Nothing

        Catch ex As Exception
        End Try

        Try
            ' The captions name the view the button switches to, so "Show Transfer" appears while
            ' the offsets are on screen.
            If _ShowOffset Then
                tsbShowOffset.Text = "Show Transfer"
                mnuShowOffset.Text = "Show Transfer"
                grpGrid.Text = "Generated Offset Accounts"
            Else
                tsbShowOffset.Text = "Show Offset"
                mnuShowOffset.Text = "Show Offset"
                grpGrid.Text = "Transfer Accounts"
            End If

            If _ShowOffset Then
                ' If the offset dataset has no Table1, the grid is emptied and locked. If the
                ' dataset itself is Nothing, the Tables call throws and the Catch below does the
                ' same clearing.
                If IsNothing(_CurrentRec.OffSetData_DataSet.Tables("Table1")) Then
                    grdMain.DataSource = Nothing
                    grdMain.ClearGrid()
                    grdMain.ReadOnly = True
                Else
                    ' Both views reuse one binding source, changing only its DataSource and
                    ' DataMember.
                    _AccountsBindingSource.DataSource = _CurrentRec.OffSetData_DataSet
                    _AccountsBindingSource.DataMember = "Table1"
                    grdMain.DataSource = _AccountsBindingSource
                    grdMain.ReadOnly = True
                End If
            Else
                ' The account table is the only editable view; ValidData and SaveData read this
                ' same dataset.
                _AccountsBindingSource.DataSource = _CurrentRec.AccountDataAsDataset
                _AccountsBindingSource.DataMember = "Table1"
                grdMain.DataSource = _AccountsBindingSource
                grdMain.ReadOnly = False
            End If

        Catch ex As Exception
            ' Any binding failure leaves an empty read-only grid instead of stale rows.
            grdMain.DataSource = Nothing
            grdMain.ClearGrid()
            grdMain.ReadOnly = True
        End Try

        ' Totals are computed after binding so they match the rows shown, and EnableDisableFields
        ' runs afterwards because it reads grdMain.RowCount.
        Call ComputeTotals()
        Call EnableDisableFields()

        ' Add mode skips the count; EnableDisableFields also disables the attachment items in that
        ' mode.
        If Mode <> DATA_FORM_MODE.ADD_MODE Then
            Call UpdateAttachmentCount()
        End If

    End Sub
    ''' <summary>
    ''' Returns False when validation, offset generation or the update fails. On success it shows a
    ''' confirmation, clears _IsDirty and closes the form, then returns True.
    ''' </summary>
    Private Function SaveData() As Boolean

        If Not ValidData() Then
            Return False
        End If

        ' Offsets are requested only after every row has passed ValidData, so they are built from
        ' rows already checked and committed from the grid.
        If Not _CurrentRec.GetNewOffsetValues() Then
            Return False
        End If

        ' The header text and date are copied from the screen just before the update, so edits
        ' made in change mode reach _CurrentRec only here.
        _CurrentRec.HeaderDescription = txtDescription.Text
        _CurrentRec.HeaderDate = dtpDate.ValueOnScreen

        ' A True result from UpdatePayrollTransfer is the success path; a False result means the
        ' save failed and DBErrorMessage holds the text shown to the user.
        If _CurrentRec.UpdatePayrollTransfer(False, FundMode, "") Then
            MsgBox("Transfer Number : " & _CurrentRec.TransferNumber & " has been updated.", MsgBoxStyle.OkOnly, "Payroll Transfer")
            _IsDirty = False
            Me.Close()
        Else
            MsgBox(_CurrentRec.DBErrorMessage, MsgBoxStyle.OkOnly, "Payroll Transfer")
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Commits the grid edit, recomputes totals, checks balance where the user setting for the fund
    ''' mode requires it, then checks each account row. It stops at the first failure with a message
    ''' naming that row's 1-based position.
    ''' </summary>
    Private Function ValidData() As Boolean

        ' EndEdit pushes the cell still being edited into the dataset, so the checks below see it.
        grdMain.EndEdit()

        ' Rows changed in the grid are forced into the updated state before totals and checks run.
        Call DataSetForceChangedRowsToUpdate(_CurrentRec.AccountDataAsDataset)
        Call ComputeTotals()

        ' A fund mode other than single or cross skips the balance check entirely.
        If FundMode = FundModes.SingleFund Then
            If USERSEC_PG02xx.SingleMustBalance Then
                ' Balance is judged by the difference boxes that ComputeTotals fills: any
                ' non-empty text in either box fails, so this relies on ComputeTotals leaving both
                ' empty when the difference is zero.
                If txtDiffDebits.Text <> "" Or txtDiffCredits.Text <> "" Then
                    MsgBox("The difference must be 0.", MsgBoxStyle.OkOnly, "Payroll Transfer")
                    Return False
                End If
            End If
        ElseIf FundMode = FundModes.CrossFund Then
            If USERSEC_PG02xx.CrossMustBalance Then
                If txtDiffDebits.Text <> "" Or txtDiffCredits.Text <> "" Then
                    MsgBox("The difference must be 0.", MsgBoxStyle.OkOnly, "Payroll Transfer")
                    Return False
                End If
            End If
        End If

        Dim Count As Integer = 0

        ' Count is the row's 1-based position in Table1 and is used only in the messages.
        For Each CurrRow As DataRow In _CurrentRec.AccountDataAsDataset.Tables("Table1").Rows
            Count += 1
            Dim AcctClass As String
            AcctClass = CurrRow.Item("gAccount").ToString
            ' ToString on a DBNull value gives an empty string, so a null account reaches the
            ' blank case below.
            If AcctClass Is Nothing Then
                MsgBox("Row " & Count & ": The account class cannot be space.", MsgBoxStyle.OkOnly, "Payroll Transfer")
                Return False
            End If
            Select Case AcctClass.Trim
                Case ""
                    MsgBox("Row " & Count & ": The account class cannot be space.", MsgBoxStyle.OkOnly, "Payroll Transfer")
                    Return False
                Case Else
            End Select

            ' The account goes through the hidden control so the lookups below read its ClipText
            ' instead of the raw grid text.
            internalAcctControl.Text = AcctClass

            ' The range shortcut applies only when the user setting for the current fund mode
            ' enables it; otherwise FoundRulePart stays False and each row is validated on the
            ' server.
            Dim ValidateAcct As Boolean = False
            If FundMode = FundModes.SingleFund Then
                If USERSEC_PG02xx.SingleValidate Then ValidateAcct = True
            Else
                If USERSEC_PG02xx.CrossValidate Then ValidateAcct = True
            End If
            ' A row passes without server validation when its object part lies, inclusively, in
            ' GlBeg..GlEnd or in BenBeg..BenEnd. For example, with GlBeg 1000 and GlEnd 1999, the
            ' object part "1500" passes. A non-numeric part makes CInt throw, which is caught, so
            ' that row goes to the server.
            Dim FoundRulePart As Boolean = False
            If ValidateAcct Then
                Dim ObjectPart As String = GetObjectPartOfAccountClass(internalAcctControl.ClipText, DistrictRecord.Item(MainForm.CurrentDistrict, MainForm.CurrentYear))
                ' The options record is fetched again for each row inside the loop.
                Dim Options As GlobalServerCalls.CSSFOptionRecord = GetCSSFOptionRecord(GLSocketProxy)
                Try
                    If CInt(ObjectPart) >= CInt(Options.Value.GlBeg) AndAlso CInt(ObjectPart) <= CInt(Options.Value.GlEnd) Then
                        FoundRulePart = True
                    End If
                    If CInt(ObjectPart) >= CInt(Options.Value.BenBeg) AndAlso CInt(ObjectPart) <= CInt(Options.Value.BenEnd) Then
                        FoundRulePart = True
                    End If
                Catch ex As Exception
                End Try
            End If

            If Not FoundRulePart Then
                SetFormDisplayStatus(Me, "validating account ...")

                ' Server validation uses the current district record and year; an invalid result
                ' is shown in the status bar and in a message, and stops the loop.
                Dim AcctValidateInfo = GetAccountClassValidationInfo(GLSocketProxy, DistrictRecord.Item(MainForm.CurrentDistrict, MainForm.CurrentYear), MainForm.CurrentYear, internalAcctControl.ClipText, False)

                If Not AcctValidateInfo.IsValidAccount Then
                    SetFormDisplayStatus(Me, AcctValidateInfo.ToString)
                    MsgBox("Row " & Count & ": " & AcctValidateInfo.ToString, MsgBoxStyle.OkOnly, "Payroll Transfer")
                    Return False
                Else
                    SetFormDisplayStatus(Me, "")
                End If
            End If

        Next
        Return True
    End Function
    ''' <summary>
    ''' Does nothing when _Parent is Nothing. Otherwise it sets the notes, attachment, mode-specific
    ''' and navigation items in that order.
    ''' </summary>
    Private Sub EnableDisableFields()
        If Not IsNothing(_Parent) Then
            If _FundMode = FundModes.SingleFund Then
                ' A note mode of 0 disables the notes button, and any other value enables it.
                If USERSEC_GLNOTExx.SingleNoteMode = 0 Then
                    tsbNotes.Enabled = False
                Else
                    tsbNotes.Enabled = True
                End If
            End If
            If _FundMode = FundModes.CrossFund Then
                If USERSEC_GLNOTExx.CrossNoteMode = 0 Then
                    tsbNotes.Enabled = False
                Else
                    tsbNotes.Enabled = True
                End If
            End If

            Dim AttachmentAccess As AttachmentsManager.AttachmentAccess
            If _FundMode = FundModes.SingleFund Then
                AttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule("TP")
            Else
                AttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule("TQ")
            End If
            ' The toolbar and menu attachment items follow the same rule: module access is
            ' required and the form must not be in add mode.
            tsbAttachments.Enabled = AttachmentAccess.HasAccess AndAlso Mode <> DATA_FORM_MODE.ADD_MODE
            tsmAttachments.Enabled = AttachmentAccess.HasAccess AndAlso Mode <> DATA_FORM_MODE.ADD_MODE

            Select Case Mode
                ' Change mode lets the user edit the header date and description and enables save
                ' and inspect. Delete and change stay off, and the row buttons depend on the view
                ' and the row count.
                Case DATA_FORM_MODE.CHANGE_MODE

                    'disable delete button
                    tsbDelete.Enabled = False
                    tsmDelete.Enabled = False

                    'allow editing on the appropriate form controls
                    dtpDate.Editable = True
                    txtDescription.Editable = True

                    'disable buttons that interfere with the action of this mode
                    mnuChange.Enabled = False
                    tsbChange.Enabled = False

                    'enable buttons that are appropriate for this mode
                    mnuInspect.Enabled = True
                    tsbInspect.Enabled = True
                    mnuSave.Enabled = True
                    tsbSave.Enabled = True
                    If _ShowOffset Then
                        mnuReverse.Enabled = False
                        tsbReverse.Enabled = False
                    Else
                        ' Reversing needs at least one row.
                        If grdMain.RowCount < 1 Or _ShowOffset Then
                            mnuReverse.Enabled = False
                            tsbReverse.Enabled = False
                        Else
                            mnuReverse.Enabled = True
                            tsbReverse.Enabled = True
                        End If
                    End If
                    If _ShowOffset Then
                        mnuDeleteAcct.Enabled = False
                        tsbDeleteAcct.Enabled = False
                    Else
                        ' Deleting an account row needs at least two rows, so this button cannot
                        ' remove the last one.
                        If grdMain.RowCount < 2 Then
                            mnuDeleteAcct.Enabled = False
                            tsbDeleteAcct.Enabled = False
                        Else
                            mnuDeleteAcct.Enabled = True
                            tsbDeleteAcct.Enabled = True
                        End If
                    End If
                    If _ShowOffset Then
                        tsbAddAccount.Enabled = False
                        mnuAddAccount.Enabled = False
                    Else
                        ' Adding is allowed while RowCount is 499 or less: at 499 rows a 500th can
                        ' be added, and at 500 the buttons are disabled.
                        If grdMain.RowCount <= 499 Then
                            tsbAddAccount.Enabled = True
                            mnuAddAccount.Enabled = True
                        Else
                            tsbAddAccount.Enabled = False
                            mnuAddAccount.Enabled = False
                        End If
                    End If

                ' Every mode other than change, add mode included, locks the header fields and
                ' turns off save, inspect and the row buttons.
                Case Else

                    '12/10/08 Change to follow order of operations according to last paragraph of GL Posting Reversal Flow V2.05.doc

                    If _FundMode = FundModes.SingleFund Then
                        If USERSEC_PG02xx.SingleCanDeleteTrans Then
                            ' Delete is offered only when the user may delete transactions for
                            ' this fund mode and the header's AppDate is a zero date according to
                            ' isZeroDate.
                            If isZeroDate(_CurrentRec.HeaderRecord.AppDate) Then
                                'enable delete button
                                tsbDelete.Enabled = True
                                tsmDelete.Enabled = True
                            Else
                                tsbDelete.Enabled = False
                                tsmDelete.Enabled = False
                            End If
                        Else
                            tsbDelete.Enabled = False
                            tsmDelete.Enabled = False
                        End If
                    End If
                    If _FundMode = FundModes.CrossFund Then
                        If USERSEC_PG02xx.CrossCanDeleteTrans Then
                            If isZeroDate(_CurrentRec.HeaderRecord.AppDate) Then
                                'enable delete button
                                tsbDelete.Enabled = True
                                tsmDelete.Enabled = True
                            Else
                                tsbDelete.Enabled = False
                                tsmDelete.Enabled = False
                            End If
                        Else
                            tsbDelete.Enabled = False
                            tsmDelete.Enabled = False
                        End If
                    End If

                    'disallow editing on all form controls
                    dtpDate.Editable = False
                    txtDescription.Editable = False

                    'enable or disable the change button depending on whether this transaction has been posted or not

                    Try
                        ' The Try covers reading HeaderRecord; if that read fails, Change is
                        ' disabled.
                        If isZeroDate(_CurrentRec.HeaderRecord.AppDate) Then
                            mnuChange.Enabled = True
                            tsbChange.Enabled = True
                        Else
                            mnuChange.Enabled = False
                            tsbChange.Enabled = False
                        End If
                    Catch ex As Exception
                        mnuChange.Enabled = False
                        tsbChange.Enabled = False
                    End Try

                    'disable change mode-specific buttons
                    mnuInspect.Enabled = False
                    tsbInspect.Enabled = False
                    mnuSave.Enabled = False
                    tsbSave.Enabled = False
                    mnuReverse.Enabled = False
                    tsbReverse.Enabled = False
                    mnuDeleteAcct.Enabled = False
                    tsbDeleteAcct.Enabled = False
                    tsbAddAccount.Enabled = False
                    mnuAddAccount.Enabled = False

            End Select

            ' In FIRST_LAST_MODE each navigation pair is first disabled, then enabled from the
            ' parent's matching property. The cast requires _Parent to be a uctlSingleFund in this
            ' mode.
            If Mode = DATA_FORM_MODE.FIRST_LAST_MODE Then
                'disable All the nevigation button's
                Me.mnuFirst.Enabled = False
                Me.tsbFirst.Enabled = False
                If Mode = DATA_FORM_MODE.FIRST_LAST_MODE Then
                    If CType(_Parent, uctlSingleFund).FirstButtonEnabled Then
                        Me.mnuFirst.Enabled = True
                        Me.tsbFirst.Enabled = True
                    End If
                End If
                Me.mnuPrevious.Enabled = False
                Me.tsbPrevious.Enabled = False
                If Mode = DATA_FORM_MODE.FIRST_LAST_MODE Then
                    If CType(_Parent, uctlSingleFund).PreviousButtonEnabled Then
                        Me.mnuPrevious.Enabled = True
                        Me.tsbPrevious.Enabled = True
                    End If
                End If
                Me.mnuNext.Enabled = False
                Me.tsbNext.Enabled = False
                If Mode = DATA_FORM_MODE.FIRST_LAST_MODE Then
                    If CType(_Parent, uctlSingleFund).NextButtonEnabled Then
                        Me.mnuNext.Enabled = True
                        Me.tsbNext.Enabled = True
                    End If
                End If
                Me.mnuLast.Enabled = False
                Me.tsbLast.Enabled = False
                If Mode = DATA_FORM_MODE.FIRST_LAST_MODE Then
                    If CType(_Parent, uctlSingleFund).LastButtonEnabled Then
                        Me.mnuLast.Enabled = True
                        Me.tsbLast.Enabled = True
                    End If
                End If
            End If

        End If

    End Sub
    Private Sub LoadSettings()

        ' Form settings are loaded and saved under an empty key, and the values 950 and 605 are
        ' passed on load.
        Call LoadFormSettings(Me, 950, 605, "")

    End Sub
    Private Sub SaveSettings()

        Call SaveFormSettings(Me, "")
        ' The grid layout key "frmPayTransGrid" must match the key used by LoadGridSettings in
        ' FormatMainGrid for saved layouts to be found.
        Call SaveGridSettings(grdMain, True, True, True, "frmPayTransGrid")

    End Sub
    Private Sub setupFormCaption()

        ' The caption is set only when a current district exists. If DisplayDistrict throws, the
        ' caption falls back to UserDiNo with "NO NAME".
        If MainForm.CurrentDistrict.Trim <> "" Then
            Try
                Dim strDispDist As String = DistrictRecord.DisplayDistrict(MainForm.CurrentDistrict, MainForm.CurrentYear)
                CoreRoutines.SetupFormCaption(Me, _LN.Text, strDispDist, "TELTANOR/OASIS")
            Catch ex As Exception
                CoreRoutines.SetupFormCaption(Me, _LN.Text, UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Builds seven columns by hand, with auto generation off, and binds them by DataPropertyName
    ''' to gLine, gAccount, gDebit, gCredit, gDist and gDesc. The lookup column gets no data
    ''' property.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdMain
            .AutoGenerateColumns = False

            .AutoTabInReadOnlyCell = True

            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .Columns.Add("Line", "Line")
            .Columns.Item("Line").HeaderText = "Ln"
            .Columns.Item("Line").Width = 25
            .Columns.Item("Line").ReadOnly = True
            .Columns.Item("Line").Visible = True
            .Columns.Item("Line").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item("Line").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("Line").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Line").DataPropertyName = "gLine"

            ' The renames by index assume the grid is empty when this runs, so Line sits at index
            ' 0 and each added column lands at the next index.
            .Columns.Add(_LookupCol)
            .Columns.Item(1).Name = "AcctLookup"
            .Columns.Item(1).HeaderText = ""
            .Columns.Item("AcctLookup").Width = 25
            .Columns.Item("AcctLookup").ReadOnly = False
            .Columns.Item("AcctLookup").Visible = True
            .Columns.Item("AcctLookup").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            SetupGridAcct(grdMain)

            .Columns.Add(_AcctCol)
            .Columns.Item(2).Name = "Account"
            ' The account header text comes from the current district record's AcctTitle, so it
            ' follows the district and year in use.
            .Columns.Item(2).HeaderText = DistrictRecord.Item(MainForm.CurrentDistrict, MainForm.CurrentYear).AcctTitle
            .Columns.Item("Account").Width = 325
            .Columns.Item("Account").ReadOnly = False
            .Columns.Item("Account").Visible = True
            .Columns.Item("Account").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Account").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Account").DataPropertyName = "gAccount"
            ' The money editor is set up before the amount columns are added: commas, two
            ' decimals, no dollar sign and no negatives, so 1234.5 shows as 1,234.50.
            grdMain.GlobalMoneyTextBox.DisplayZeroWhenEmpty = False
            grdMain.GlobalMoneyTextBox.DisplayDollarSign = False
            grdMain.GlobalMoneyTextBox.DisplayCommas = True
            grdMain.GlobalMoneyTextBox.MoneyPrecision = 2
            grdMain.GlobalMoneyTextBox.GridReturnUnformatted = False
            grdMain.GlobalMoneyTextBox.UnformattedLength = 15
            grdMain.GlobalMoneyTextBox.AllowNegativeNumbers = False
            .Columns.Add(_DebitCol)
            .Columns.Item(3).Name = "Debit"
            .Columns.Item(3).HeaderText = "Debit"
            .Columns.Item("Debit").Width = 80
            .Columns.Item("Debit").ReadOnly = False
            .Columns.Item("Debit").Visible = True
            .Columns.Item("Debit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("Debit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Debit").DataPropertyName = "gDebit"


            .Columns.Add(_CreditCol)
            .Columns.Item(4).Name = "Credit"
            .Columns.Item(4).HeaderText = "Credit"
            .Columns.Item("Credit").Width = 80
            .Columns.Item("Credit").ReadOnly = False
            .Columns.Item("Credit").Visible = True
            .Columns.Item("Credit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("Credit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Credit").DataPropertyName = "gCredit"

            .Columns.Add("District", "District")
            .Columns.Item("District").HeaderText = "Dist"
            .Columns.Item("District").Width = 38
            .Columns.Item("District").ReadOnly = True
            .Columns.Item("District").Visible = True
            .Columns.Item("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("District").DataPropertyName = "gDist"

            .Columns.Add("Description", "Description")
            .Columns.Item("Description").HeaderText = "Description"
            .Columns.Item("Description").Width = 250
            .Columns.Item("Description").ReadOnly = False
            .Columns.Item("Description").Visible = True
            .Columns.Item("Description").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item("Description").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Description").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item("Description").DataPropertyName = "gDesc"


        End With
        ' The saved layout is applied last, after every column exists, so a stored order and
        ' widths override the defaults set above.
        LoadGridSettings(grdMain, True, True, False, "frmPayTransGrid")
    End Sub


#End Region
End Class
