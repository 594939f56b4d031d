' Handles the user events of a form for entering a payroll transfer against a warrant's paylines.
' The form shows one payline at a time, chosen by _CurrPayLine as an index into
' _CurrentRec.WarrantData.PaylineData. Each navigation first checks ValidData, then sets
' _InitialLoad so grid validation and field toggling stay quiet while LoadData refills the grid,
' then clears the flag and calls EnableDisableFields. Cell validation checks account codes
' (resolving pseudo-codes through a server call, or validating real codes), bounds amounts and
' percents, turns a percent into a share of the payline's adjusted gross, and recomputes the
' payline totals.
Imports System.Math
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmAddTransWarrant
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance of the form and never shown; typed account text is assigned to it
    ''' so that its ClipText supplies the unformatted code passed to the account validator.
    ''' </summary>
    Private Shared internalAcctControl As New TELTANORAccountClass
    ''' <summary>
    ''' Shared by every instance; its display options are set once in the shared constructor.
    ''' </summary>
    Private Shared internalMoneyControl As New TELTANORMoneyTextBoxControl
    ''' <summary>
    ''' Loaded once for all instances, when the type is first used.
    ''' </summary>
    Private Shared _activeItemIcon As System.Drawing.Image = TELTANORGlobal.GetTELTANORIcon("icoGOLIGHTSMALL24").ToBitmap
    ''' <summary>
    ''' True while data is being loaded by code. CellValidating returns at once and the Mode setter
    ''' skips EnableDisableFields while it is set; Load clears it only after LoadData.
    ''' </summary>
    Private _InitialLoad As Boolean = True
    Private _LookupCol As New DataGridViewButtonColumn
    Private _AcctCol As New TELTANORAccountClassColumn
    Private _AmountCol As New TELTANORMoneyTextBoxColumn
    Private _PercentCol As New TELTANORMoneyTextBoxColumn
    ''' <summary>
    ''' Set while ProcessData runs so that a second click or menu choice returns at once instead of
    ''' processing again.
    ''' </summary>
    Private _SavedClicked As Boolean = False
    ''' <summary>
    ''' Zero-based index of the shown payline, kept between 0 and UBound(PaylineData) by the
    ''' navigation handlers.
    ''' </summary>
    Private _CurrPayLine As Integer = 0
    ''' <summary>
    ''' Account cell value captured on CellEnter; CellValidating compares against it so that an
    ''' unchanged account is not revalidated.
    ''' </summary>
    Private _holdAccount As String = ""
    Private currPayLineMenuTable As New PayLineMenuTable
    Private currAccountMenuTable As New AccountMenuTable

    ''' <summary>
    ''' Only this form can set it; copying stores a one-element array holding the copied account,
    ''' which RefreshPasteAccountSubMenus then uses.
    ''' </summary>
    Public Property CopiedAcctClass As String()
        Get
            Return _copiedAcctClass
        End Get
        Private Set(value As String())
            _copiedAcctClass = value
        End Set
    End Property

    ''' <summary>
    ''' The setter reconfigures the status strips for the new mode. When it is called from the
    ''' constructor, the status strip manager is not yet created by Load, so the failure is
    ''' swallowed; Load makes the same call again later.
    ''' </summary>
    Public Property Mode As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(value As TELTANOREnumerations.DATA_FORM_MODE)
            _Mode = value
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, Mode:=Mode)
            Catch ex As Exception

            End Try
            ' During construction and loading this is skipped; Load calls EnableDisableFields
            ' itself once the data is in place.
            If Not _InitialLoad Then
                Call EnableDisableFields()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Runs once, before the first instance is built. The money control shows no dollar sign, uses
    ''' commas and two decimals, and allows negatives. The account control is set up for the
    ''' district and year current at that moment and is not set up again for later instances.
    ''' </summary>
    Shared Sub New()

        ' force a load of the account control as early as possible
        ' this removes the delay loading it during Form Load.
        internalMoneyControl.DisplayZeroWhenEmpty = False
        internalMoneyControl.DisplayDollarSign = False
        internalMoneyControl.DisplayCommas = True
        internalMoneyControl.MoneyPrecision = 2
        internalMoneyControl.AllowNegativeNumbers = True

        Call SetUpAccountDataEntry(internalAcctControl, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))
    End Sub

    ''' <summary>
    ''' Stores the warrant record, link node and fund mode for LoadData. Mode is set while
    ''' _InitialLoad is still True, so no field toggling happens yet.
    ''' </summary>
    Public Sub New(mode As TELTANOREnumerations.DATA_FORM_MODE, pLN As LinkNode, FundMode As FundModes, pPayTransfer As PayTransfer)

        InitializeComponent()
        Me.Mode = mode
        _FundMode = FundMode
        _CurrentRec = pPayTransfer
        _LN = pLN
    End Sub

    ''' <summary>
    ''' Any key press clears the form's status message.
    ''' </summary>
    Private Sub frmAddTransWarrant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Call SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Mouse movement over the form also clears the status message.
    ''' </summary>
    Private Sub frmAddTransWarrant_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Call SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' The grid is formatted before LoadData fills it. _InitialLoad is cleared only afterwards, so
    ''' loaded values do not trigger cell validation; EnableDisableFields then sets controls for the
    ''' final mode.
    ''' </summary>
    Private Sub frmAddTransWarrant_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call SetupIcons()
        Call LoadSettings()
        Call setupFormCaption()

        Call InitPayLineMenuTable()
        Call InitAccountMenuTable()

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, Mode:=Mode)

        ' Folder used when the grid is output to a file.
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        Call FormatMainGrid()
        Call LoadData()

        _InitialLoad = False
        Call EnableDisableFields()
    End Sub

    Private Sub frmAddTransWarrant_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call SaveSettings()
    End Sub

    ''' <summary>
    ''' When an account cell starts editing, its editor is prepared by LoadGridAccountClass. The
    ''' type test matches the exact editing-control type; if the cast to the account control fails,
    ''' nothing is done. Any error is swallowed so editing can continue.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Try
            Dim gridControl As Control

            gridControl = e.Control

            If gridControl.GetType Is GetType(TELTANORAccountClassEditingControl) Then
                Dim accountControl = TryCast(gridControl, TELTANORSystem.GUI.Controls.TELTANORAccountClass)
                If accountControl Is Nothing Then Exit Sub

                Call LoadGridAccountClass(accountControl)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Finds the next payline, after the current one, whose account table lists the same account as
    ''' the selected row. Trimmed strings are compared. For example, from payline 2 it searches 3
    ''' through UBound and loads the first match; earlier paylines are never searched. From the last
    ''' payline the loop is empty, so the not-found message appears.
    ''' </summary>
    Private Sub tsbNextAccount_Click(sender As Object, e As EventArgs) Handles tsbNextAccount.Click, mnuNextAccount.Click

        Try
            If ValidData() = False Then Exit Sub

            With grdMain
                Dim row = .GetCurrentRow
                If row < 0 Then Exit Sub
                ' Commits any pending edit so that GetCellValue reads what the user typed.
                .EndEdit()
                Dim Acclass = Trim(.GetCellValue(CAccount, row))
                If String.IsNullOrEmpty(Acclass) Then
                    MsgBox("No account was selected.", , "Add Payroll Transfer")
                    Exit Sub
                End If

                For iRow = _CurrPayLine + 1 To UBound(_CurrentRec.WarrantData.PaylineData)
                    ' Each payline's accounts are in a table named "Payline" followed by that
                    ' payline's PLSeqNo.
                    For Each R As DataRow In _CurrentRec.WarrantData.PLAccountDataSet.Tables("Payline" & _CurrentRec.WarrantData.PaylineData(iRow).PLSeqNo).Rows
                        Dim gAcct As String = R("gAcct").ToString()
                        If Acclass.Trim() = gAcct.Trim() Then
                            Me.Enabled = False
                            _InitialLoad = True
                            _CurrPayLine = iRow
                            Call LoadData()
                            _InitialLoad = False
                            Call EnableDisableFields()
                            Me.Enabled = True
                            Exit Sub
                        End If
                    Next
                Next

                MsgBox("The selected account was not found on any remaining paylines.", , "Add Payroll Transfer")
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected row's account for pasting; an empty cell leaves any earlier copy in
    ''' place.
    ''' </summary>
    Private Sub tsbCopyAccount_Click(sender As Object, e As System.EventArgs) Handles tsbCopyAccount.Click, mnuCopyAccount.Click
        Try
            With grdMain
                Dim row = .GetCurrentRow
                If row < 0 Then Exit Sub
                .EndEdit()
                Dim Acclass = Trim(.GetCellValue(CAccount, row))
                If String.IsNullOrEmpty(Acclass) Then Exit Sub

                ReDim CopiedAcctClass(0)
                CopiedAcctClass(0) = Acclass
                Call RefreshPasteAccountSubMenus()
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The Go menu is rebuilt every time it opens, so it reflects the current data.
    ''' </summary>
    Private Sub tsddGoTo_DropDownOpening(sender As Object, e As System.EventArgs) Handles tsddGoTo.DropDownOpening
        Try
            BuildGoMenu(sender, e)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows the warrant history as a modal dialog; Finally disposes it even if showing it throws.
    ''' </summary>
    Private Sub tsbShowHistory_Click(sender As Object, e As EventArgs) Handles tsbShowHistory.Click, mnuShowHistory.Click

        Dim myFrm As New frmWarrHistory(_CurrentRec)
        Try
            myFrm.ShowDialog(Me)
        Catch ex As Exception

        Finally
            myFrm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Remembers the account as it was on entering the cell, for the unchanged check in
    ''' CellValidating.
    ''' </summary>
    Private Sub grdMain_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdMain.CellEnter
        Try
            If e.ColumnIndex = CAccount Then
                _holdAccount = grdMain.GetCellValue(e.ColumnIndex, e.RowIndex).ToString
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter is acted on only while the current column is the lookup button column.
    ''' </summary>
    Private Sub grdMain_KeyDown(sender As Object, e As KeyEventArgs) Handles grdMain.KeyDown

        ' In the lookup button column, Enter opens the account lookup, as a click does.
        If e.KeyValue = Keys.Enter Then
            If grdMain.ColIndex = grdMain.Columns.Item(CAccountLookup).Index Then
                Try
                    Call LaunchAccountLookup()
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' A click anywhere in the grid opens the lookup when the current column is the lookup column.
    ''' </summary>
    Private Sub grdMain_MouseClick(sender As Object, e As MouseEventArgs) Handles grdMain.MouseClick

        If grdMain.ColIndex = grdMain.Columns.Item(CAccountLookup).Index Then
            Try
                Call LaunchAccountLookup()
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Checks the edited cell by column. A failed check sets the row's error text, shows a message
    ''' and cancels, which keeps focus in the cell. Any accepted value leads to recomputing the
    ''' payline totals.
    ''' </summary>
    Private Sub grdMain_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles grdMain.CellValidating
        Dim strAcct As String

        ' Values placed by LoadData during loading or navigation are not checked.
        If _InitialLoad = True Then Exit Sub

        ' Clears any error left by an earlier check before this one runs.
        grdMain.Rows(e.RowIndex).ErrorText = ""

        If grdMain.Rows(e.RowIndex).IsNewRow Then
            Return
        End If

        '
        ' process account column
        '
        If e.ColumnIndex = CAccount Then
            Try
                ' When the server name equals this literal, all account checks are skipped; amount
                ' and percent checks still run.
                If TELTANORClass.Server = "district-srv.example" Then
                    Exit Try
                End If
                If e.FormattedValue.ToString.Length > 0 Then
                    ' make sure we're actually LEAVING this account field
                    ' and not just moving around within the edit control
                    If _holdAccount = e.FormattedValue.ToString() Then
                        Exit Try
                    End If

                    ' If the editing control is not the account editor, the cast throws and the
                    ' catch below re-enables the form.
                    Dim acctClass As TELTANORAccountClassEditingControl = CType(CType(sender, TELTANORGridNET).EditingControl, TELTANORAccountClassEditingControl)
                    If acctClass.PseudoMode Then
                        ' is it a pseudo code
                        Dim pseudo As String = acctClass.Text.Trim
                        If pseudo = Nothing OrElse pseudo.Trim = "" Then
                            ' do nothing on blank pseudo code
                        Else
                            ' attempt to resolve
                            ' this calls a server-side function to access
                            ' the server-side data that holds the resolution codes.
                            Me.Enabled = False
                            Dim resolvedAcctClass As String = GlobalServerCalls.GetResolvedAcctClassFromPseudoCode(MainForm.CurrentDistrict, MainForm.CurrentYear, pseudo)
                            Me.Enabled = True

                            If String.IsNullOrEmpty(resolvedAcctClass) Then
                                ' failed to resolve
                                grdMain.Rows(e.RowIndex).ErrorText = "That pseudo-code could not be resolved."
                                MsgBox("That pseudo-code could not be resolved.", , "Add Payroll Transfer")
                                ' Cancelling keeps the unresolved pseudo-code in the cell so the
                                ' user can correct it.
                                e.Cancel = True
                            Else
                                ' toggle back to account code mode
                                acctClass.ToggleAccountMode()
                                ' set the acct class
                                acctClass.ClipText = resolvedAcctClass
                                ' Written back after switching to account mode, so the cell holds
                                ' the formatted account and not the pseudo-code.
                                grdMain.SetCellValue(CAccount, e.RowIndex, acctClass.Text)

                                ' add in the resolved accounts to the prefix table, so we won't have to 
                                ' keep re-calling for their resolved values
                                Call AddAccountToGlobalAccountList(resolvedAcctClass, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))

                            End If
                        End If
                    Else
                        ' NOT pseudo mode
                        strAcct = e.FormattedValue.ToString

                        If strAcct = Nothing OrElse strAcct.ToString = "" Then
                        Else
                            ' Goes through the internal control so that ClipText gives the bare
                            ' code the validator expects.
                            internalAcctControl.Text = strAcct
                            Call SetFormDisplayStatus(Me, "validating account ...")

                            ' validate grid cell data that is in account mode
                            Me.Enabled = False
                            ' The form stays disabled during the validation call; if the call
                            ' throws, the catch below re-enables it.
                            Dim validationResults As AccountClassValidator.AcctClassValidationInfo = AccountClassValidator.GetAccountClassValidationInfo(GLSocketProxy, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear), MainForm.CurrentYear, internalAcctControl.ClipText, False)
                            Me.Enabled = True
                            If Not (validationResults.IsValidAccount) Then
                                Call SetFormDisplayStatus(Me, validationResults.ToString)
                                grdMain.Rows(e.RowIndex).ErrorText = validationResults.ToString
                                MsgBox(validationResults.ToString, , "Add Payroll Transfer")
                                e.Cancel = True
                            Else
                                Call SetFormDisplayStatus(Me, "")
                                ' add to top level prefix table
                                Call AddAccountToGlobalAccountList(strAcct, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear))

                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Re-enables the form if a server call or cast threw while it was disabled.
                Me.Enabled = True
            End Try
        End If

        '
        ' process amount column
        '
        If e.ColumnIndex = CAdjGross AndAlso e.FormattedValue.ToString.Length > 0 Then
            Try
                Dim strAmount As String = e.FormattedValue.ToString()
                ' Bounds are inclusive: 99,999 and -99,999 are accepted. A value CDbl cannot parse
                ' throws, and the catch leaves e.Cancel unset.
                If CDbl(strAmount) > 99999 Then
                    grdMain.Rows(e.RowIndex).ErrorText = "The amount cannot be greater than 99,999.00."
                    MessageBox.Show("The amount cannot be greater than 99,999.00.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Cancel = True
                ElseIf CDbl(strAmount) < -99999 Then
                    grdMain.Rows(e.RowIndex).ErrorText = "The amount cannot be less than -99,999.00."
                    MessageBox.Show("The amount cannot be less than -99,999.00.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Cancel = True
                Else
                    'change from percent to dollars.....so clear percent column
                    Call grdMain.SetCellValue(CAdjGross, e.RowIndex, strAmount)
                    Call grdMain.SetCellValue(CPercent, e.RowIndex, "")
                End If
            Catch ex As Exception

            End Try
        End If

        '
        ' process percent column
        '
        If e.ColumnIndex = CPercent AndAlso e.FormattedValue.ToString.Length > 0 Then
            Try
                Dim strPercent As String = e.FormattedValue.ToString()
                ' Bounds are inclusive: 0 and 100 are both accepted.
                If CDbl(strPercent) < 0 Then
                    grdMain.Rows(e.RowIndex).ErrorText = "The percent cannot be less than 0."
                    MessageBox.Show("The percent cannot be less than 0.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Cancel = True
                ElseIf CDbl(strPercent) > 100 Then
                    grdMain.Rows(e.RowIndex).ErrorText = "The percent cannot be greater than 100."
                    MessageBox.Show("The percent cannot be greater than 100.", "Add Payroll Transfer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Cancel = True
                Else
                    ' get adj gross
                    Dim Adjgross As Decimal = 0
                    Try
                        ' If the payline's adjusted gross does not parse, it stays 0 and the line
                        ' amount becomes 0.
                        Adjgross = CDec(txtPLAdjGross.Text)
                    Catch ex As Exception
                    End Try

                    ' compute: adj gross * percent * 0.01
                    Dim lineAmount As Decimal = 0
                    Try
                        ' For example, an adjusted gross of 1,234.56 at 33 percent gives 1234.56 ×
                        ' 0.33 = 407.4048, which rounds to 407.40. Math.Round on a Decimal rounds
                        ' midpoints to the even digit.
                        lineAmount = Round(Adjgross * CDec(CDbl(strPercent) * 0.01), 2)
                    Catch ex As Exception
                    End Try

                    ' The percent is kept here, unlike a direct amount edit; the row then counts
                    ' in the check of whether the percentages balance to 100.
                    Call grdMain.SetCellValue(CAdjGross, e.RowIndex, lineAmount.ToString())
                    Call Check100PercentBalance()
                End If
            Catch ex As Exception

            End Try
        End If

        ' Runs after every accepted validation, including columns that have no check of their own.
        If e.Cancel = False Then
            Call ComputePaylineTotals()
        End If
    End Sub

#Region "needed for up and down arrow keys to work"
    Private Sub grdMain_Dirty(Reason As String) Handles grdMain.Dirty

    End Sub

#End Region
#Region "searchbar"

    ''' <summary>
    ''' Each navigation button does nothing unless the current payline passes ValidData. The form
    ''' stays disabled while the chosen payline is loaded.
    ''' </summary>
    Private Sub tsbFirst_Click(sender As Object, e As System.EventArgs) Handles tsbFirst.Click, mnuFirst.Click
        If ValidData() = False Then Exit Sub

        Me.Enabled = False
        _InitialLoad = True
        _CurrPayLine = 0
        Call LoadData()
        _InitialLoad = False
        Call EnableDisableFields()

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Already at the first payline, the index stays at 0 and the same payline reloads.
    ''' </summary>
    Private Sub tsbPrevious_Click(sender As Object, e As System.EventArgs) Handles tsbPrevious.Click, mnuPrevious.Click

        If ValidData() = False Then Exit Sub

        Me.Enabled = False
        _InitialLoad = True
        If _CurrPayLine > 0 Then
            _CurrPayLine -= 1
        End If

        Call LoadData()
        _InitialLoad = False
        Call EnableDisableFields()

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Already at the last payline, the index stays at UBound and the same payline reloads.
    ''' </summary>
    Private Sub tsbNext_Click(sender As Object, e As System.EventArgs) Handles tsbNext.Click, mnuNext.Click
        If ValidData() = False Then Exit Sub

        Me.Enabled = False
        _InitialLoad = True
        If _CurrPayLine < UBound(_CurrentRec.WarrantData.PaylineData) Then
            _CurrPayLine += 1
        End If

        Call LoadData()
        _InitialLoad = False
        Call EnableDisableFields()

        Me.Enabled = True
    End Sub

    Private Sub tsbLast_Click(sender As Object, e As System.EventArgs) Handles tsbLast.Click, mnuLast.Click
        If ValidData() = False Then Exit Sub


        Me.Enabled = False
        _InitialLoad = True
        ' Jumps to the last payline's index.
        _CurrPayLine = UBound(_CurrentRec.WarrantData.PaylineData)
        Call LoadData()
        _InitialLoad = False
        Call EnableDisableFields()

        Me.Enabled = True
    End Sub

#End Region
    ''' <summary>
    ''' After confirmation, removes the current grid row from the record's current payline, then
    ''' recomputes totals and control states.
    ''' </summary>
    Private Sub mnuDeleteAcct_Click(sender As Object, e As System.EventArgs) Handles tsbDeleteAcct.Click, mnuDeleteAcct.Click
        If grdMain.RowCount >= 1 Then
            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel, "Add Payroll Transfer") = MsgBoxResult.Ok Then

                Call _CurrentRec.DeleteRowFromWarrantPayline(_CurrPayLine, grdMain.GetCurrentRow)
                Call ComputePaylineTotals()
                Call EnableDisableFields()
            End If
        End If
    End Sub

    Private Sub mnuAddAccount_Click(sender As Object, e As EventArgs) Handles tsbAddAccount.Click, mnuAddAccount.Click
        Try
            ' The new row's number is one more than the current row count; focus then moves to the
            ' last grid row.
            Call _CurrentRec.AddRowToWarrantPayline(grdMain.RowCount + 1, _CurrPayLine)
            grdMain.GoToRow(grdMain.RowCount - 1)
            Call ComputePaylineTotals()
            Call EnableDisableFields()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Finally clears the guard and re-enables the form even if ProcessData throws, so the form
    ''' cannot stay locked.
    ''' </summary>
    Private Sub tsbProcess_Click(sender As Object, e As System.EventArgs) Handles tsbProcess.Click, mnuProcess.Click
        If _SavedClicked Then Exit Sub
        Try
            _SavedClicked = True
            Me.Enabled = False


            Call ProcessData()

        Catch ex As Exception

        Finally
            _SavedClicked = False
            Me.Enabled = True

        End Try


    End Sub

    ''' <summary>
    ''' Closing goes through FormClosing, which saves the form settings.
    ''' </summary>
    Private Sub tsbClose_Click(sender As Object, e As System.EventArgs) Handles tsbExit.Click, mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the grid out through the grid's own output routine.
    ''' </summary>
    Private Sub mnuGridOutput_Click(sender As Object, e As EventArgs) Handles tsbGridOutput.Click, mnuGridOutput.Click
        grdMain.OutputGrid()
    End Sub

    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click

        ' Prints an image of the whole form.
        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

End Class
