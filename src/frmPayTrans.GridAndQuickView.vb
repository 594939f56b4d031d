' Backs the payroll transfer form's grid and its toolbar and menu actions. Cell validation checks
' account classes against the server, resolves pseudo-codes and keeps debit and credit amounts in
' range, then refreshes the totals through ComputeTotals. GetData loads the PayTransfer record
' into _CurrentRec, which the quick view, the totals and the offset toggle then read, so it must
' run before any of them. The account lookup is an external screen: a BackgroundWorker polls
' GLLookupWrapper for its answer and marshals the chosen account back onto the UI thread.
' _IsDirty, internalAcctControl and internalMoneyControl are shared by several methods here.
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmPayTrans
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check clears the row error first and skips the new-row placeholder, then validates by
    ''' column; setting e.Cancel keeps the user in the cell, and the totals are recomputed only when
    ''' nothing cancelled.
    ''' </summary>
    Private Sub grdMain_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles grdMain.CellValidating
        ' Clearing first means an error icon from an earlier rejected value disappears once the
        ' cell holds an accepted value.
        grdMain.Rows(e.RowIndex).ErrorText = ""
        If grdMain.Rows(e.RowIndex).IsNewRow Then Exit Sub
        If e.ColumnIndex = CAccount Then
            If e.FormattedValue.ToString.Length > 0 Then
                ' Server validation runs only when the typed text differs from _holdAccount, so
                ' leaving a cell with that same text makes no server call.
                If _holdAccount <> e.FormattedValue.ToString Then

                    ' The cast needs the sender to be a TELTANORGridNET whose active editing
                    ' control is the account class editor; any other control makes CType throw.
                    Dim acctControl As TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl = CType(DirectCast(sender, TELTANORSystem.GUI.Controls.TELTANORGridNET).EditingControl, TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl)
                    'first check if you need to resolve pseudo code
                    If acctControl.PseudoMode Then
                        Dim pseudo As String = acctControl.Text.Trim
                        If pseudo <> Nothing AndAlso pseudo.Trim <> "" Then
                            ' An empty or null result from the server means the pseudo-code has no
                            ' account for the current district and year.
                            Dim resolvedAcct As String = GlobalServerCalls.GetResolvedAcctClassFromPseudoCode(MainForm.CurrentDistrict, MainForm.CurrentYear, pseudo)
                            If String.IsNullOrEmpty(resolvedAcct) Then
                                'rate pseudo code could not be resolved
                                grdMain.Rows(e.RowIndex).ErrorText = "That pseudo-code could not be resolved."
                                MsgBox("That pseudo-code could not be resolved.", , "Payroll Transfer")
                                e.Cancel = True
                            Else
                                'set to true after pseudo code is resolved
                                acctControl.ToggleAccountMode()
                                acctControl.ClipText = resolvedAcct
                                Me.grdMain.SetCellValue(CAccount, e.RowIndex, acctControl.Text)
                                ' The resolved account is recorded, not the pseudo-code text the
                                ' user typed.
                                AddAccountToGlobalAccountList(resolvedAcct, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))

                            End If
                        End If
                    Else
                        Dim acctStr As String = e.FormattedValue.ToString
                        If acctStr <> Nothing AndAlso acctStr.ToString <> "" Then
                            ' internalAcctControl serves as a parser here: setting Text lets
                            ' ClipText supply the unformatted account used for the object-code
                            ' lookup and the server validation.
                            internalAcctControl.Text = acctStr

                            ' The flag is set from the user's security for the current fund mode:
                            ' SingleValidate in single-fund mode, CrossValidate otherwise.
                            Dim singleValidate As Boolean = False
                            If FundMode = FundModes.SingleFund Then
                                If USERSEC_PG02xx.SingleValidate = True Then singleValidate = True
                            Else
                                If USERSEC_PG02xx.CrossValidate = True Then singleValidate = True
                            End If
                            Dim bypassFlag As Boolean = False
                            If singleValidate = True Then
                                ' The GL and benefit bypass below is only considered when the flag
                                ' is set; with the flag clear, bypassFlag stays False and full
                                ' validation always runs.
                                Dim objectCode As String = GetObjectPartOfAccountClass(internalAcctControl.ClipText, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))
                                'check this objectcode for GL and BEN codes, if it applies then don't run validation
                                Dim oRec = GlobalServerCalls.GetCSSFOptionRecord(GLSocketProxy)
                                ' An object code inside either range from the option record skips
                                ' validation; with GlBeg 100 and GlEnd 199, object 150 bypasses
                                ' it. Non-numeric text makes CInt throw, and the empty Catch keeps
                                ' whatever bypassFlag already held.
                                Try
                                    If CInt(objectCode) >= CInt(oRec.Value.GlBeg) AndAlso CInt(objectCode) <= CInt(oRec.Value.GlEnd) Then bypassFlag = True
                                    If CInt(objectCode) >= CInt(oRec.Value.BenBeg) AndAlso CInt(objectCode) <= CInt(oRec.Value.BenEnd) Then bypassFlag = True
                                Catch ex As Exception

                                End Try
                            End If

                            ' Either way an accepted account goes into the global account list;
                            ' only the non-bypassed path asks the server.
                            If bypassFlag = False Then
                                SetFormDisplayStatus(Me, "validating account ...")
                                Dim accountValidation = TELTANORSystem.TELTANORNetBase.AccountClassValidator.GetAccountClassValidationInfo(GLSocketProxy, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear), MainForm.CurrentYear, internalAcctControl.ClipText, False)
                                ' A rejected account shows the validator's text in the status bar,
                                ' as the row error and in a message box, then cancels the edit.
                                If accountValidation.IsValidAccount = False Then
                                    SetFormDisplayStatus(Me, accountValidation.ToString)
                                    grdMain.Rows(e.RowIndex).ErrorText = accountValidation.ToString
                                    MsgBox(accountValidation.ToString, , "Payroll Transfer")
                                    e.Cancel = True
                                Else
                                    SetFormDisplayStatus(Me, "")
                                    AddAccountToGlobalAccountList(acctStr, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))
                                End If
                            Else
                                AddAccountToGlobalAccountList(acctStr, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' A line may carry a debit or a credit but not both. The credit is read from the row's
        ' cell and blank counts as zero, so debit 25 with credit 10 is rejected while debit 25
        ' with credit 0 passes. Text CDbl cannot parse throws into the empty Catch.
        If e.ColumnIndex = CDebit Then
            If e.FormattedValue.ToString.Length > 0 Then
                Try
                    Dim _debit As String = e.FormattedValue.ToString
                    Dim _credit As String = Convert.ToString(grdMain.Rows(e.RowIndex).Cells(grdMain.Columns(CCredit).Index).Value)
                    If _credit.Trim = "" Then _credit = "0"
                    If CDbl(_debit) <> 0.0 And CDbl(_credit) <> 0.0 Then
                        grdMain.Rows(e.RowIndex).ErrorText = "You cannot enter both a debit and a credit."
                        MessageBox.Show("You cannot enter both a debit and a credit.", "Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        e.Cancel = True
                        ' Exit Sub skips the amount limit check and ComputeTotals for this edit.
                        Exit Sub
                    End If
                    ' The ceiling is checked on the entered amount only, after the both-sides
                    ' rule.
                    If CDbl(_debit) > 999999999.0 Then
                        grdMain.Rows(e.RowIndex).ErrorText = "The amount cannot be greater than 999,999,999.00."
                        MessageBox.Show("The amount cannot be greater than 999,999,999.00.", "Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        e.Cancel = True
                    End If
                Catch
                End Try
            End If
        End If
        ' Mirrors the debit checks with the roles swapped: the debit is read from the row and
        ' blank counts as zero.
        If e.ColumnIndex = CCredit Then
            If e.FormattedValue.ToString.Length > 0 Then
                Try
                    Dim _credit As String = e.FormattedValue.ToString
                    Dim _debit As String = Convert.ToString(grdMain.Rows(e.RowIndex).Cells(grdMain.Columns(CDebit).Index).Value)
                    If _debit.Trim = "" Then _debit = "0"
                    If CDbl(_credit) <> 0.0 And CDbl(_debit) <> 0.0 Then
                        grdMain.Rows(e.RowIndex).ErrorText = "You cannot enter both a debit and a credit."
                        MessageBox.Show("You cannot enter both a debit and a credit.", "Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        e.Cancel = True
                        Exit Sub
                    End If
                    If CDbl(_credit) > 999999999.0 Then
                        grdMain.Rows(e.RowIndex).ErrorText = "The amount cannot be greater than 999,999,999.00."
                        MessageBox.Show("The amount cannot be greater than 999,999,999.00.", "Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        e.Cancel = True
                    End If
                Catch
                End Try
            End If
        End If
        ' A cancelled edit leaves the totals as they were.
        If e.Cancel = False Then ComputeTotals()
    End Sub
    ''' <summary>
    ''' Only edits in the account, debit or credit columns mark the form dirty; other columns do
    ''' not, and errors from GetCurrentColumn are swallowed.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try
            Select Case grdMain.GetCurrentColumn
                Case CAccount
                    _IsDirty = True
                Case CDebit
                    _IsDirty = True
                Case CCredit
                    _IsDirty = True
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The toolbar button and the menu item share one flag and both check marks are kept in step.
    ''' Turning offsets on with unsaved edits while a mode is set recalculates them before LoadData
    ''' redraws.
    ''' </summary>
    Private Sub tsbShowOffset_Click(sender As Object, e As EventArgs) Handles tsbShowOffset.Click, mnuShowOffset.Click
        _ShowOffset = Not _ShowOffset
        tsbShowOffset.Checked = _ShowOffset
        mnuShowOffset.Checked = _ShowOffset
        If _ShowOffset = True AndAlso _IsDirty = True AndAlso Me.Mode <> Nothing Then
            'get the new offsets
            grdMain.EndEdit()
            _CurrentRec.GetNewOffsetValues()
        End If
        LoadData()
    End Sub
    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click, mnuSave.Click
        ' The flag blocks a second save while SaveData is still running.
        If _SavedClicked = True Then Exit Sub
        _SavedClicked = True
        SaveData()
        _SavedClicked = False
    End Sub
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbExit.Click, mnuExit.Click
        Me.Close()
    End Sub
    Private Sub mnuGridOutput_Click(sender As System.Object, e As System.EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        Me.grdMain.OutputGrid()
    End Sub
    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    Private Sub tsbChange_Click(sender As Object, e As EventArgs) Handles tsbChange.Click, mnuChange.Click
        Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Change
    End Sub
    Private Sub tsbInspect_Click(sender As Object, e As EventArgs) Handles tsbInspect.Click, mnuInspect.Click
        Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Inspect
    End Sub
    ''' <summary>
    ''' Builds a fixed-width text report in inpMain: a header, two lines per account row, a totals
    ''' line, then an offsets section when any offset rows exist. Courier New keeps the columns
    ''' aligned, and any exception outside the offsets block drops the whole preview without showing
    ''' it.
    ''' </summary>
    Private Sub CreateQuickView()
        Try
            ' A blank save location falls back to the user's temp folder under
            ' TELTANORPathDataQCCUser.
            If inpMain.FileSaveLocation Is Nothing OrElse inpMain.FileSaveLocation.Trim = "" Then inpMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
            inpMain.SetDefaultFontSize = New Font("Courier New", 10)
            inpMain.SetFormWidth = 900
            inpMain.ClearText()
            inpMain.AddLine("                        Payroll Transfer Quick View", 0)
            inpMain.AddLine("", 0)
            Dim temp As String = ""
            With _CurrentRec.HeaderRecord
                temp &= "Year: " & getFullYear(.Year)
                temp &= "  District: " & .Dist
                temp &= "  Code: " & .Code
                temp &= "  Transfer Number: " & .No
                temp &= "  Date: " & .DateStamp
                inpMain.AddLine(temp, 0)
                temp = ""
                temp &= "    Desc: " & .Desc
                temp &= "  Approval Date: " & .AppDate
                inpMain.AddLine(temp, 0)
            End With
            inpMain.AddLine("", 0)
            temp = "Ln  "
            temp &= DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear).AcctTitle
            temp &= "          Debit         Credit"
            inpMain.AddLine(temp, 0)
            Dim mc As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
            mc.DisplayZeroWhenEmpty = False
            mc.DisplayDollarSign = False
            mc.DisplayCommas = True
            mc.MoneyPrecision = 2
            mc.GridReturnUnformatted = False
            mc.UnformattedLength = 15
            mc.AllowNegativeNumbers = False
            Dim count As Integer = 0
            Dim _totalDebits As Decimal = 0
            Dim _totalCredits As Decimal = 0
            For Each myRow As DataRow In _CurrentRec.AccountDataAsDataset.Tables("Table1").Rows
                temp = ""
                count += 1
                ' Line numbers pad to two digits, so 3 prints as 03; from 100 on they take three
                ' characters and push the row's columns right.
                temp &= count.ToString.PadLeft(2, "0")
                temp &= "  " & myRow("gAccount").ToString
                mc.ClipText = myRow("gDebit").ToString
                Try
                    ' Amounts CDec cannot convert, including empty cells, add nothing to the total
                    ' but still print through the formatter.
                    _totalDebits += CDec(myRow("gDebit").ToString)
                Catch ex As Exception

                End Try
                temp &= "  " & mc.Text.PadLeft(14, " ")
                mc.ClipText = myRow("gCredit").ToString
                Try
                    _totalCredits += CDec(myRow("gCredit").ToString)
                Catch ex As Exception

                End Try
                temp &= " " & mc.Text.PadLeft(14, " ")
                inpMain.AddLine(temp, 0)
                ' The second line of each entry shows the row's district, padded to two digits,
                ' and its description.
                temp = "    Dist: " & myRow("gDist").ToString.PadLeft(2, "0")
                temp &= " Desc: " & myRow("gDesc").ToString
                inpMain.AddLine(temp, 0)
            Next

            temp = "                        Transfer Total  $ "
            mc.ClipText = _totalDebits.ToString
            temp &= "  " & mc.Text.PadLeft(14, " ")
            mc.ClipText = _totalCredits.ToString
            temp &= " " & mc.Text.PadLeft(14, " ")
            inpMain.AddLine(temp, 0)

            Try
                ' The offsets block has its own Try, so a failure there still leaves the main
                ' report to be shown below.
                If _CurrentRec.OffSetData_DataSet.Tables("Table1").Rows.Count > 0 Then
                    inpMain.AddLine("", 0)
                    inpMain.AddLine("", 0)
                    inpMain.AddLine("Payroll Transfer Offsets", 0)
                    inpMain.AddLine("", 0)
                    temp = "Ln  "
                    temp &= DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear).AcctTitle
                    temp &= "          Debit         Credit"
                    inpMain.AddLine(temp, 0)
                    ' Counters and totals restart, so offsets are numbered from 01 and totalled
                    ' apart from the main lines.
                    count = 0
                    _totalDebits = 0
                    _totalCredits = 0
                    For Each myRow As DataRow In _CurrentRec.OffSetData_DataSet.Tables("Table1").Rows
                        temp = ""
                        count += 1
                        temp &= count.ToString.PadLeft(2, "0")
                        temp &= "  " & myRow("gAccount").ToString
                        mc.ClipText = myRow("gDebit").ToString
                        Try
                            _totalDebits += CDec(myRow("gDebit").ToString)
                        Catch ex As Exception

                        End Try
                        temp &= "  " & mc.Text.PadLeft(14, " ")
                        mc.ClipText = myRow("gCredit").ToString
                        Try
                            _totalCredits += CDec(myRow("gCredit").ToString)
                        Catch ex As Exception

                        End Try
                        temp &= " " & mc.Text.PadLeft(14, " ")
                        inpMain.AddLine(temp, 0)
                        temp = "    Dist: " & myRow("gDist").ToString.PadLeft(2, "0")
                        temp &= " Desc: " & myRow("gDesc").ToString
                        inpMain.AddLine(temp, 0)
                    Next
                    temp = "                        Transfer Total  $ "
                    mc.ClipText = _totalDebits.ToString
                    temp &= "  " & mc.Text.PadLeft(14, " ")
                    mc.ClipText = _totalCredits.ToString
                    temp &= " " & mc.Text.PadLeft(14, " ")
                    inpMain.AddLine(temp, 0)
                End If
            Catch ex As Exception

            End Try

            inpMain.ShowInstaPrint(False)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Bolds the Notes button the same way GetData does when notes already exist.
    ''' </summary>
    Private Sub HandleNoteAdded(sender As Object, e As EventArgs)
        tsbNotes.Font = New Font("Tahoma", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        tsbNotes.Text = "Notes"
    End Sub
#Region "GetData"
    ''' <summary>
    ''' Sums the current debit and credit lines into the total boxes and shows the imbalance on
    ''' whichever side is larger; errors are swallowed and leave the boxes unchanged.
    ''' </summary>
    Private Sub ComputeTotals()
        Try
            ' Ending the edit first finishes the cell being edited before the table is summed.
            grdMain.EndEdit()

            Dim totalDebits As Decimal = 0
            Dim totalCredits As Decimal = 0

            ' CurrentRows leaves out deleted rows, so a removed line no longer counts. A null
            ' amount counts as zero.
            For Each _row As DataRow In _CurrentRec.AccountDataAsDataset.Tables("Table1").Select("TRUE", "", DataViewRowState.CurrentRows)
                If Not _row.IsNull("gDebit") Then totalDebits += CDec(_row("gDebit"))
                If Not _row.IsNull("gCredit") Then totalCredits += CDec(_row("gCredit"))
            Next

            ' internalMoneyControl formats each total: its Text is set and FormattedValue is read
            ' back.
            internalMoneyControl.Text = totalDebits.ToString
            txtTotalDebits.Text = internalMoneyControl.FormattedValue

            internalMoneyControl.Text = totalCredits.ToString
            txtTotalCredits.Text = internalMoneyControl.FormattedValue

            ' Debits 500 and credits 320 give 180, shown in the debit difference box; the reverse
            ' gives -180, negated to 180 in the credit box. A zero difference blanks both.
            Dim _Difference As Decimal = totalDebits - totalCredits
            If _Difference = 0D Then
                txtDiffDebits.Text = ""
                txtDiffCredits.Text = ""
            ElseIf _Difference > 0D Then
                internalMoneyControl.Text = _Difference.ToString
                txtDiffDebits.Text = internalMoneyControl.FormattedValue
                ' The opposite box gets the formatted value of an empty amount.
                internalMoneyControl.Text = ""
                txtDiffCredits.Text = internalMoneyControl.FormattedValue
            Else
                internalMoneyControl.Text = ""
                txtDiffDebits.Text = internalMoneyControl.FormattedValue

                internalMoneyControl.Text = (_Difference * -1).ToString
                txtDiffCredits.Text = internalMoneyControl.FormattedValue
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Launch Account Class Lookup"
    ''' <summary>
    ''' Hands session and user details to the external lookup, then opens it preloaded with the
    ''' current row's account. InitLookup returning 0 means it opened, 12321 means cancelled and any
    ''' other value means another lookup screen is already open. On success a background worker
    ''' waits for the user's choice.
    ''' </summary>
    Private Sub LaunchAccountLookup()


        Cursor.Current = Cursors.WaitCursor

        SetFormDisplayStatus(Me, "Loading account lookup")

        ' DoEvents lets the cursor and status text paint before the lookup starts up.
        Application.DoEvents()

        GLLookupWrapper.DontReturnAcct = False

        GLLookupWrapper.SessionID = TELTANORClass.SessionID
        GLLookupWrapper.UserDI = TELTANORClass.UserDiNo
        GLLookupWrapper.UserYR = TELTANORClass.UserYear
        GLLookupWrapper.UserSite = TELTANORClass.UserSite
        ' The data name joins the user's district and year after a fixed prefix.
        GLLookupWrapper.DATAName = "AccountEntryList" & TELTANORClass.UserDiNo & TELTANORClass.UserYear


        Dim ret As Integer

        Try
            ret = GLLookupWrapper.InitLookup()
        Catch ex As Exception
            ' Any exception from InitLookup is handled like a user cancel.
            ret = 12321 'user canceled
        End Try

        If ret = 12321 Then
            SetFormDisplayStatus(Me, "Account Lookup cancelled")
        ElseIf ret <> 0 Then
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")
        Else
            Dim _ac As New TELTANORSystem.GUI.Controls.TELTANORAccountClass
            SetUpAccountDataEntry(_ac, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))

            Try
                ' A null cell makes ToString throw, which leaves the lookup with an empty account.
                _ac.Text = grdMain.GetCellValue(CAccount, grdMain.GetCurrentRow).ToString
            Catch ex As Exception
                _ac.Text = ""
            End Try

            ' An empty account opens the lookup with no preselection.
            If _ac.ClipText.Trim = "" Then
                GLLookupWrapper.ShowLookUp(Nothing)
            Else
                GLLookupWrapper.ShowLookUp(_ac.FormattedText)
            End If


            ' Only one poller runs at a time; a worker already running still reads the next
            ' account the lookup returns.
            If BackgroundWorker1.IsBusy <> True Then ' Start the asynchronous operation.
                BackgroundWorker1.RunWorkerAsync()
            End If

            Cursor.Current = Cursors.Default

        End If

        SetFormDisplayStatus(Me, "")
        Cursor.Current = Cursors.Default

    End Sub

    'handlers for receiving the account class back from the lookup
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Polls AccountReturned every 100 ms until it holds non-blank text, then passes it to the
        ' UI thread. If nothing is ever returned the loop keeps running, and exceptions end the
        ' worker silently.
        Try

            Dim WaitForResults As String = ""

            Do While WaitForResults.Trim.Length <= 0
                WaitForResults = GLLookupWrapper.AccountReturned
                System.Threading.Thread.Sleep(100)
            Loop
            UpdateAccountClass(WaitForResults)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub UpdateAccountClass(ByVal clipText As String)
        ' The worker thread cannot touch form controls, so BeginInvoke queues the update on the UI
        ' thread and returns without waiting for it.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), New Object() {clipText})
        Application.DoEvents()
    End Sub
    Private Sub UpdateClipText(ByVal clipText As String)
        ' The returned account is formatted through internalAcctControl, written to the current
        ' row's account cell and added to the global account list.
        internalAcctControl.ClipText = GLLookupWrapper.AccountReturned
        grdMain.SetCellValue(CAccount, grdMain.GetCurrentRow, internalAcctControl.FormattedText)
        'add account to list of accounts
        AddAccountToGlobalAccountList(GLLookupWrapper.AccountReturned, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))
    End Sub
#End Region
    ''' <summary>
    ''' Lists the districts for the current year, showing Display, storing No, and selects the
    ''' current district.
    ''' </summary>
    Private Sub LoadDropdowns()
        cboDistrict.DataSource = DistrictRecord.DistrictDropdown(MainForm.CurrentYear, False, True)
        cboDistrict.DisplayMember = "Display"
        cboDistrict.ValueMember = "No"
        cboDistrict.SelectedValue = MainForm.CurrentDistrict
    End Sub
    ''' <summary>
    ''' Replaces _CurrentRec with a fresh PayTransfer keyed by district, year and the code and
    ''' number selected on the parent, which must be a uctlSingleFund or CType throws. A notes check
    ''' then sets the Notes button to bold or regular.
    ''' </summary>
    Private Sub GetData()
        _CurrentRec = Nothing
        _CurrentRec = New PayTransfer
        _CurrentRec.District = MainForm.CurrentDistrict
        _CurrentRec.Year = MainForm.CurrentYear
        _CurrentRec.ReferenceType = CType(_Parent, uctlSingleFund).SelectedTransferCode
        _CurrentRec.TransferNumber = CType(_Parent, uctlSingleFund).SelectedTransferNumber
        _CurrentRec.GetRecords()


        Dim ndr As New GlobalServerCalls.CheckForNotesData
        ' The district comes from the dropdown, so LoadDropdowns must run first; an unset
        ' SelectedValue makes ToString throw.
        ndr.District = cboDistrict.SelectedValue.ToString
        ndr.Year = MainForm.CurrentYear
        ndr.Type1 = _CurrentRec.ReferenceType
        ndr.RefNo1 = _CurrentRec.TransferNumber
        GlobalServerCalls.CheckForNotes(ndr)

        If ndr.Type1HasNotes Then
            tsbNotes.Font = New Font("Tahoma", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Else
            tsbNotes.Font = New Font("Tahoma", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If

    End Sub

End Class
