' Code behind a payroll transfer form that steps through the paylines of one warrant and edits the
' account distribution grid of the current payline. LoadData fills the fields and binds grdMain to
' the "Payline" & PLSeqNo table of PLAccountDataSet. ComputePaylineTotals and ValidData gate every
' move away from a payline and the hand-off to the transfer form in ProcessData. The shared index
' _CurrPayLine chooses the payline: navigation handlers set it, then call LoadData and
' EnableDisableFields in that order. Account lookup runs through GLLookupWrapper, with a
' background worker polling for the chosen account and passing it back to the UI thread.
Imports System.Threading
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.GLDSYS

Partial Public Class frmAddTransWarrant
    Inherits Form

    ''' <summary>
    ''' When the Net column adds up to exactly 100 and the Amount total no longer matches the
    ''' payline's adjusted gross, the whole difference is moved onto one row. That row is the one
    ''' with the largest Net value. For example, with Net 60/40, Amounts 600.01 and 400, and an
    ''' adjusted gross of 1000, diff is 0.01 and the 60 row's Amount becomes 600.01 - 0.01 = 600.00.
    ''' </summary>
    Private Sub Check100PercentBalance()
        Try


            Dim gtot As Decimal = 0
            Dim nowGross As Decimal = 0
            Dim nowNet As Decimal = 0
            Dim maxGross As Decimal = 0
            Dim rowWithMax As Integer = -1
            Dim accountNet100 As Decimal = 0
            Dim accountNetTot As Decimal = 0

            ' Commits any cell still being edited so that its value is included in the totals.
            grdMain.EndEdit()
            Dim origAdjGross As Decimal
            Try
                For i As Integer = 0 To grdMain.RowCount - 1
                    'this checks for gross
                    Try
                        ' A cell that is blank or not numeric throws on conversion, so it adds
                        ' nothing to gtot.
                        nowGross = grdMain.GetCellValue(AcctCols.Amount, i)
                        gtot = gtot + nowGross
                    Catch ex As Exception
                        nowGross = 0
                    End Try

                    'this checks for net
                    Try
                        nowNet = grdMain.GetCellValue(AcctCols.NetAmount, i)
                        accountNetTot = accountNetTot + nowNet
                    Catch ex As Exception
                        nowNet = 0
                    End Try

                    ' maxGross holds the largest Net value seen so far, rowWithMax holds its row,
                    ' and accountNet100 holds that row's Amount. A later row only replaces them
                    ' when its Net is strictly larger, so on a tie the first row wins.
                    If nowNet > maxGross Then maxGross = nowNet : rowWithMax = i : accountNet100 = nowGross
                Next
            Catch ex As Exception

            End Try

            origAdjGross = 0
            Try
                ' If the text box does not hold a number, the original adjusted gross stays 0.
                origAdjGross = txtPLAdjGross.Text
            Catch ex As Exception

            End Try

            If accountNetTot = 100 Then   'it is 100 % bassed on NET
                If gtot <> origAdjGross Then 'has been something changed and must be adjusted
                    'use rowWithMax How?? what if net 100 ??
                    Dim diff As Decimal = 0
                    ' diff is positive when the grid holds more than the adjusted gross, so it is
                    ' subtracted from the chosen row's Amount.
                    diff = gtot - origAdjGross
                    'now how can you adjust?  which row should you adjust and by how much? remember the original net gr % amount of the account with the max gross
                    Dim newGross As Decimal = accountNet100 - diff 'this will adjust the gr gross amount of the account with the highest net in the grid.
                    'Probably shouldn't have net code in this routine.
                    grdMain.SetCellValue(AcctCols.Amount, rowWithMax, newGross.ToString)

                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the Paste Account drop-downs on both the menu and the toolbar from CopiedAcctClass.
    ''' Each copied entry becomes one item in each drop-down, and every item is wired to
    ''' PasteAccount. Item names carry the array index.
    ''' </summary>
    Private Sub RefreshPasteAccountSubMenus()

        Try
            ' references to Menu Strip items
            mnuPasteAccount.DropDownItems.Clear()
            tsbPasteAccount.DropDownItems.Clear()

            ' Both drop-downs start disabled and are only enabled again when CopiedAcctClass
            ' exists, so nothing can be pasted when nothing has been copied.
            mnuPasteAccount.Enabled = False
            tsbPasteAccount.Enabled = False

            If Not CopiedAcctClass Is Nothing Then
                Dim pasteItem As String
                Dim itemName As String

                For i As Integer = 0 To CopiedAcctClass.Length - 1
                    pasteItem = CopiedAcctClass(i)
                    itemName = "tsmPasteAccount_" & i.ToString()
                    mnuPasteAccount.DropDownItems.Add(pasteItem, Nothing, AddressOf PasteAccount).Name = itemName
                    itemName = "tsbPasteAccount_" & i.ToString()
                    tsbPasteAccount.DropDownItems.Add(pasteItem, Nothing, AddressOf PasteAccount).Name = itemName
                Next

                mnuPasteAccount.Enabled = (Not CopiedAcctClass Is Nothing)
                tsbPasteAccount.Enabled = (Not CopiedAcctClass Is Nothing)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes a copied account into the Account cell of the current grid row. Whichever item was
    ''' clicked, the value used is the first entry of CopiedAcctClass, trimmed. Nothing happens when
    ''' no row is current or when that entry is blank.
    ''' </summary>
    Private Sub PasteAccount(ByVal sender As Object, ByVal e As EventArgs)


        With grdMain
            Dim row As Integer
            Dim newAcct As String

            row = .GetCurrentRow

            If Not row < 0 Then
                newAcct = Trim(CopiedAcctClass(0))

                If String.IsNullOrEmpty(newAcct) Then
                    Exit Sub
                Else
                    .BeginEdit(True)
                    .SetCellValue(AcctCols.Account, row, newAcct)
                    .EndEdit()
                    ' AcceptChanges on the current payline's table marks the pasted value as
                    ' unchanged in the dataset right after the edit is committed.
                    _CurrentRec.WarrantData.PLAccountDataSet.Tables("Payline" & _CurrentRec.WarrantData.PaylineData(_CurrPayLine).PLSeqNo).AcceptChanges()

                End If
            End If

        End With


    End Sub

    ''' <summary>
    ''' Opens the GL account lookup, pre-filled with the current row's account when that cell has
    ''' one. It then starts BackgroundWorker1 to wait for the user's choice.
    ''' </summary>
    Private Sub LaunchAccountLookup()

        Dim RetVal As Integer

        Cursor.Current = Cursors.WaitCursor

        SetFormDisplayStatus(Me, "Loading account lookup")

        Application.DoEvents()
        ' The wrapper's session, user, district, year and site values are set before InitLookup.
        ' DATAName combines the district number and year, so each district/year pair gets its own
        ' list name.
        GLLookupWrapper.DontReturnAcct = False 'need to set value for dntr - if logic in DNTR changes
        GLLookupWrapper.SessionID = TELTANORClass.SessionID
        GLLookupWrapper.UserDI = TELTANORClass.UserDiNo
        GLLookupWrapper.UserYR = TELTANORClass.UserYear
        GLLookupWrapper.UserSite = TELTANORClass.UserSite
        GLLookupWrapper.DATAName = "AccountEntryList" & TELTANORClass.UserDiNo & TELTANORClass.UserYear

        Try
            RetVal = GLLookupWrapper.InitLookup()

        Catch iex As Exception
            ' An exception from InitLookup is mapped to 12321, which the next check reports as a
            ' cancelled lookup. Any other nonzero result is reported as the lookup screen already
            ' being open.
            RetVal = 12321
        End Try

        If RetVal = 12321 Then
            SetFormDisplayStatus(Me, "Account Lookup cancelled")

        ElseIf RetVal <> 0 Then
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")

        Else
            'started Account Control no money involved
            Dim acctCTL As New TELTANORAccountClass

            SetUpAccountDataEntry(acctCTL, EntryPoint.DistrictRecord(EntryPoint.MainForm.CurrentDistrict, EntryPoint.MainForm.CurrentYear))
            Try
                ' If there is no current row or the cell is empty, the lookup opens with nothing
                ' pre-filled.
                acctCTL.Text = grdMain.GetCellValue(AcctCols.Account, grdMain.GetCurrentRow()).ToString()
            Catch ex1 As Exception
                acctCTL.Text = ""
            End Try

            If acctCTL.ClipText.Trim = "" Then
                GLLookupWrapper.ShowLookUp(Nothing)
            Else
                GLLookupWrapper.ShowLookUp(acctCTL.FormattedText)
            End If

            ' The worker is only started when it is not already running, so repeated lookups share
            ' a single polling loop.
            If Not Me.BackgroundWorker1.IsBusy Then

                Me.BackgroundWorker1.RunWorkerAsync() 'background worker will check for an account being
                'returned from lookup and will update the current account control in the "UI thread" via a delegate
                'for some reason the lookup throws an error when reading from a different thread.

            End If

            Cursor.Current = Cursors.Default

        End If

        SetFormDisplayStatus(Me, "")

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs off the UI thread. It reads GLLookupWrapper.AccountReturned every 100 ms until the
    ''' value is not blank, then hands it to UpdateAccountClass. The loop has no other exit.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try

            'polls for the account selected from GL LKUP.

            Dim currentAccount As String = ""

            Do Until currentAccount.Trim.Length > 0

                currentAccount = GLLookupWrapper.AccountReturned

                Thread.Sleep(100)

            Loop

            Me.UpdateAccountClass(currentAccount)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Marshals the account back onto the form's thread with BeginInvoke, which returns without
    ''' waiting, so the worker can finish.
    ''' </summary>
    Private Sub UpdateAccountClass(ByVal clipText As String)
        Dim updateAcctClass As New UpdateAcctClassClipText(AddressOf UpdateClipText)
        Me.BeginInvoke(updateAcctClass, New Object() {clipText})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It reads AccountReturned again instead of using its argument. It
    ''' formats the account through internalAcctControl, writes it into the current grid row, and
    ''' adds it to the global account list for the current district and year.
    ''' </summary>
    Private Sub UpdateClipText(ByVal clipText As String)
        internalAcctControl.ClipText = GLLookupWrapper.AccountReturned
        grdMain.SetCellValue(AcctCols.Account, grdMain.GetCurrentRow(), internalAcctControl.FormattedText)
        AddAccountToGlobalAccountList(GLLookupWrapper.AccountReturned, DistrictRecord.Item(MainForm.CurrentDistrict, MainForm.CurrentYear))

    End Sub


    ''' <summary>
    ''' Handles a Go To payline item. The item's Tag holds the zero-based payline index set in
    ''' BuildGoMenu.
    ''' </summary>
    Private Sub HandleGoToItemsClick(ByVal sender As Object, ByVal e As EventArgs)

        Try
            Dim tsmi As ToolStripMenuItem

            tsmi = CType(sender, ToolStripMenuItem)

            If tsmi Is Nothing Then
                Exit Sub
            End If

            If tsmi.Tag Is Nothing Then
                Exit Sub
            End If

            Dim warrantIndex As Integer = 0
            If Integer.TryParse(tsmi.Tag, warrantIndex) Then

                ' The payline being left must pass ValidData, with a zero difference and valid
                ' accounts, before another payline is loaded. On failure the current payline stays
                ' on screen.
                If Not ValidData() Then
                    Exit Sub
                End If

                ' The form is disabled while it reloads. _InitialLoad is True for the whole of
                ' LoadData and is reset before EnableDisableFields recomputes the buttons for the
                ' new _CurrPayLine.
                Me.Enabled = False

                _InitialLoad = True

                _CurrPayLine = warrantIndex
                LoadData()
                _InitialLoad = False
                EnableDisableFields()
                Me.Enabled = True


                tsddGoTo.HideDropDown()

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles an account item in a payline's sub-menu. Its Tag is the payline index, so it
    ''' performs the same validate-and-load as HandleGoToItemsClick. It does not close the
    ''' drop-down.
    ''' </summary>
    Private Sub HandleAccountItemsClick(ByVal sender As Object, ByVal e As EventArgs)

        Try

            Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

            If tsmi Is Nothing Then
                Exit Sub
            End If

            If tsmi.Tag Is Nothing Then
                Exit Sub
            End If

            Dim warrantIndex As Integer = 0
            If Integer.TryParse(tsmi.Tag, warrantIndex) Then

                If Not ValidData() Then
                    Exit Sub
                End If

                Me.Enabled = False

                _InitialLoad = True

                _CurrPayLine = warrantIndex
                LoadData()
                _InitialLoad = False
                EnableDisableFields()
                Me.Enabled = True


            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the Go To drop-down each time, with one item per element of PaylineData. Each
    ''' item's text comes from a row in currPayLineMenuTable.
    ''' </summary>
    Private Sub BuildGoMenu(ByVal sender As Object, ByVal e As EventArgs)

        Try
            With tsddGoTo
                If .DropDownItems IsNot Nothing Then
                    .DropDownItems.Clear()
                End If

            End With

            currPayLineMenuTable.ClearRows()

            For indx As Integer = 0 To UBound(_CurrentRec.WarrantData.PaylineData)

                With _CurrentRec.WarrantData.PaylineData(indx)
                    Dim navItemDesc As String = ""
                    Dim tableRow As Integer
                    tableRow = currPayLineMenuTable.RowCount

                    currPayLineMenuTable.AddClonedRow()

                    ' The first column is the one-based position and the PLSeqNo, each padded to
                    ' two digits. For example, index 0 with PLSeqNo "3" gives "01/03".
                    currPayLineMenuTable.SetCellValue(tableRow, 0, CStr(indx + 1).PadLeft(2, "0"c) & "/" & .PLSeqNo.PadLeft(2, "0"c))
                    currPayLineMenuTable.SetCellValue(tableRow, 1, .PayType)
                    currPayLineMenuTable.SetCellValue(tableRow, 2, .PositionNo)
                    currPayLineMenuTable.SetCellValue(tableRow, 3, .PaySched)

                    currPayLineMenuTable.Rows(tableRow).ThePayLine = _CurrentRec.WarrantData.PaylineData(indx)

                    navItemDesc = ""
                    navItemDesc = currPayLineMenuTable.Rows(tableRow).ToString()

                    Dim itemName As String = "tsmGoTo_" & indx.ToString()
                    Dim gotoItem As New ToolStripMenuItem(navItemDesc, Nothing, AddressOf HandleGoToItemsClick, itemName)

                    gotoItem.Tag = indx
                    ' show checked if the index of the menu item is equal to the current document
                    ' being displayed.
                    If indx = _CurrPayLine Then
                        ' The item for the payline now shown gets _activeItemIcon.
                        gotoItem.Image = _activeItemIcon
                    End If

                    AddHandler gotoItem.DropDownOpening, AddressOf BuildAccountMenu

                    ' A placeholder child lets the item open as a sub-menu, which raises
                    ' DropDownOpening. BuildAccountMenu then swaps the placeholder for the real
                    ' accounts.
                    gotoItem.DropDownItems.Add("Accounts")

                    tsddGoTo.DropDownItems.Add(gotoItem)

                End With
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills a payline's sub-menu when it opens. It lists one item per row in that payline's
    ''' account table, showing the account and the adjusted gross formatted as money.
    ''' </summary>
    Private Sub BuildAccountMenu(ByVal sender As Object, ByVal e As EventArgs)


        Try
            Dim tsmi As ToolStripMenuItem
            Dim plindex As Integer
            Dim tsmiLoad As ToolStripMenuItem

            tsmi = CType(sender, ToolStripMenuItem)

            If tsmi Is Nothing Then
                Exit Sub
            End If

            If tsmi.Tag Is Nothing Then
                Exit Sub
            End If

            plindex = 0
            ' A Tag that does not parse as an integer leaves the sub-menu with its placeholder.
            If Not Integer.TryParse(tsmi.Tag, plindex) Then
                Exit Sub
            End If


            tsmiLoad = CType(sender, ToolStripMenuItem)
            If tsmiLoad.DropDownItems IsNot Nothing Then
                ' Clearing first removes the "Accounts" placeholder and any items from an earlier
                ' opening.
                tsmiLoad.DropDownItems.Clear()
            End If
            tsmiLoad = Nothing

            currAccountMenuTable.ClearRows()

            For Each row As DataRow In _CurrentRec.WarrantData.PLAccountDataSet.Tables("Payline" & _CurrentRec.WarrantData.PaylineData(plindex).PLSeqNo).Rows

                Dim navItemDesc As String = ""
                Dim tableRow As Integer
                tableRow = currAccountMenuTable.RowCount

                currAccountMenuTable.AddClonedRow()

                currAccountMenuTable.SetCellValue(tableRow, 0, row("gAcct").ToString)

                ' internalMoneyControl is used only to format gAdjGross before it goes into the
                ' table.
                internalMoneyControl.Text = row("gAdjGross").ToString
                currAccountMenuTable.SetCellValue(tableRow, 1, internalMoneyControl.FormattedValue)
                currAccountMenuTable.Rows(tableRow).ThePayLine = _CurrentRec.WarrantData.PaylineData(plindex)

                navItemDesc = ""
                navItemDesc = currAccountMenuTable.Rows(tableRow).ToString()

                Dim itemName As String = "tsmAccount_" & plindex.ToString()
                Dim AccountItem As New ToolStripMenuItem(navItemDesc, Nothing, AddressOf HandleAccountItemsClick, itemName)

                AccountItem.Tag = plindex
                tsmi.DropDownItems.Add(AccountItem)

            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Clears the form, then fills the warrant header fields, the history footer and the fields of
    ''' the payline at _CurrPayLine. It rebinds the grid to that payline's account table and
    ''' recomputes the totals. Any error stops filling partway and is ignored.
    ''' </summary>
    Private Sub LoadData()

        ClearForm(Me)

        Try

            With _CurrentRec.WarrantData
                txtEmpNum.Text = .SSN
                txtEmpName.Text = .Name
                txtWarrNum.Text = .WarrNo & " " & .WarrSoucre & .WarrStat
                txtDatePaid.Text = .DatePaid
                txtPeriodEnd.Text = .PeriodEnd
                txtGross.Text = .Gross
                txtFit.Text = .FIT
                txtSit.Text = .SIT
                txtSdi.Text = .SDI
                txtDed.Text = .VD
                txtSB.Text = .SB
                txtOadsi.Text = .FICA
                txtMedi.Text = .MEDI
                txtRet.Text = .Retire
                txtEic.Text = .EIC
                txtTsa.Text = .TSA
                txtNP.Text = .NET

                'History
                If IsNothing(_CurrentRec.WarrantData.History) Then
                    lblFooter.Text = "No History Available"
                Else

                    Try
                        Dim Hist As String
                        Dim text As String

                        ' Only the first history entry is shown. Fixed character positions are cut
                        ' from it: 1-2, 4-12, 16-23, 25-54 and 56-85.
                        Hist = _CurrentRec.WarrantData.History(0)

                        text = ""

                        text = "Ch: " & Mid(Hist, 1, 2)
                        text = text & "       Reference: " & Mid(Hist, 4, 9)
                        text = text & "       Date: " & Mid(Hist, 16, 8)
                        text = text & "       Description: " & Mid(Hist, 25, 30)
                        text = text & "       Audit Approved: " & Mid(Hist, 56, 30).Trim
                        lblFooter.Text = text

                    Catch ex1 As Exception
                        lblFooter.Text = "No History Available"

                    End Try

                End If

            End With

            With _CurrentRec.WarrantData.PaylineData(_CurrPayLine)

                ' The caption shows a one-based position, for example "Payline 2 of 3" when
                ' _CurrPayLine is 1 and PaylineData has three elements.
                GroupBox3.Text = "Payline " & CStr(_CurrPayLine + 1) & " of " & CStr(UBound(_CurrentRec.WarrantData.PaylineData) + 1)
                txtPL.Text = .PLSeqNo
                txtPositionNum.Text = .PositionNo
                txtRate.Text = .Rate
                txtUnits.Text = .Units
                txtRTS.Text = .RateType & .PU
                txtExGross.Text = .Gross
                txtType.Text = .PayType
                txtStDed.Text = .SDP

                txtSP.Text = .PayBeg
                txtEP.Text = .PayEnd
                txtRetBase.Text = .RetBase
                txtRetCodes.Text = .RetCodes
                txtPaySched.Text = .PaySched
                txtS.Text = .SUI
                txtB.Text = .BEN

                txtStart.Text = .DateStart
                txtEnd.Text = .DateEnd
                txtUser.Text = .UserField
                txtContract.Text = .ContractPay
                txtControl.Text = .ContractCtrl


                ' Each payline's accounts live in their own table named "Payline" plus PLSeqNo.
                ' Changing DataMember switches the grid to the current payline's table.
                _AccountsBindingSource.DataSource = _CurrentRec.WarrantData.PLAccountDataSet
                _AccountsBindingSource.DataMember = "Payline" & .PLSeqNo
                grdMain.DataSource = _AccountsBindingSource

            End With


            ' The adjusted gross is set after the grid is bound because ComputePaylineTotals reads
            ' both.
            txtPLAdjGross.Text = _CurrentRec.WarrantData.PaylineData(_CurrPayLine).AdjGross.Trim

            ComputePaylineTotals()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Sums the Amount column and shows the total and its difference from the adjusted gross. For
    ''' example, Amounts 300 and 200 with an adjusted gross of 500 give a total of 500 and a
    ''' difference of 0. Blank or non-numeric cells count as 0.
    ''' </summary>
    Private Sub ComputePaylineTotals()

        Dim nowValue As Decimal
        Dim RowTot As Decimal
        Dim adjGross As Decimal

        grdMain.EndEdit()

        adjGross = 0
        Try
            ' A non-numeric adjusted gross is treated as 0, so the difference then equals the full
            ' total.
            adjGross = txtPLAdjGross.Text
        Catch ex As Exception

        End Try


        RowTot = 0
        Try

            For i As Integer = 0 To grdMain.RowCount - 1
                nowValue = 0
                Try
                    nowValue = grdMain.GetCellValue(AcctCols.Amount, i)

                Catch ex As Exception

                End Try
                RowTot = RowTot + nowValue
            Next

        Catch ex As Exception

        End Try

        txtPaylineTotal.Text = RowTot.ToString
        txtDifference.Text = (RowTot - adjGross).ToString

    End Sub

    ''' <summary>
    ''' Validates the current payline, then asks the record to validate the transfer. If that
    ''' passes, the transfer form opens modally. The result is True once the dialog closes, however
    ''' it was closed, and False when either check fails.
    ''' </summary>
    Private Function ProcessData() As Boolean

        If Not ValidData() Then
            Return False
        End If


        If _CurrentRec.ValidateAddFromWarrant Then

            Dim frm As New frmAddTransPayTran(DATA_FORM_MODE.ADD_MODE, _LN, _FundMode, _CurrentRec)

            ' The transfer form's CloseAllForms is chained to CalledFromClosing, so closing the
            ' whole chain also ends this form.
            AddHandler frm.CloseAllForms, AddressOf CalledFromClosing
            Try
                frm.ShowDialog(Me)
            Catch ex As Exception

            End Try
            frm.Dispose()
        Else
            MsgBox(_CurrentRec.DBErrorMessage, MsgBoxStyle.OkOnly, "Add Payroll Transfer")
            Return False
        End If

        Return True

    End Function

    Private Sub CalledFromClosing()
        ' Close this form and then pass the event up, so the whole chain of forms shuts when the
        ' transfer form asks. Ends the dialog as Close does; Close is ignored while the child dialog
        ' is still open.
        Me.DialogResult = DialogResult.Cancel
        RaiseEvent CloseAllForms()
    End Sub

    ''' <summary>
    ''' Recomputes totals and fails when the difference is not 0. It then checks each account row of
    ''' the current payline in grid order and reports the first failure with its one-based row
    ''' number.
    ''' </summary>
    Private Function ValidData() As Boolean

        Dim i As Integer
        Dim acctClass As String

        ComputePaylineTotals()

        If CDbl(txtDifference.Text) <> 0 Then
            MsgBox("The difference must be 0.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
            Return False

        End If

        ' When the server name equals this literal, account validation is skipped after the
        ' difference check.
        If TELTANORClass.Server = "epc3k" Then
            Return True
        End If
        i = 0
        For Each row As DataRow In _CurrentRec.WarrantData.PLAccountDataSet.Tables("Payline" & _CurrentRec.WarrantData.PaylineData(_CurrPayLine).PLSeqNo).Rows

            i = i + 1
            acctClass = row("gAcct").ToString()

            If acctClass Is Nothing Then
                MsgBox("Row " & i & ": The account class cannot be space.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                Return False
            ElseIf acctClass.Trim() = "" Then
                MsgBox("Row " & i & ": The account class cannot be space.", MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                Return False

            Else
                ' The account is loaded into internalAcctControl so that its ClipText form is what
                ' the validator receives.
                internalAcctControl.Text = acctClass
                SetFormDisplayStatus(Me, "validating account ...")

                Dim acctClassValInfo As AccountClassValidator.AcctClassValidationInfo
                acctClassValInfo = AccountClassValidator.GetAccountClassValidationInfo(GLSocketProxy, DistrictRecord(MainForm.CurrentDistrict, MainForm.CurrentYear), MainForm.CurrentYear, internalAcctControl.ClipText, False)

                If Not acctClassValInfo.IsValidAccount Then
                    SetFormDisplayStatus(Me, acctClassValInfo.ToString)
                    MsgBox("Row " & i & ": " & acctClassValInfo.ToString, MsgBoxStyle.OkOnly, "Add Payroll Transfer")
                    Return False
                End If

                SetFormDisplayStatus(Me, "")

            End If
        Next
        Return True


    End Function

    ''' <summary>
    ''' Sets the toolbar and menu states for the payline shown. History needs History data, and
    ''' Delete needs at least two account rows. Add is disabled once the grid has more than 24 rows,
    ''' so at most 25 rows can be added through it. First/Previous and Next/Last follow
    ''' _CurrPayLine's position in PaylineData.
    ''' </summary>
    Private Sub EnableDisableFields()

        Try


            If IsNothing(_CurrentRec.WarrantData.History) Then
                tsbShowHistory.Enabled = False
                mnuShowHistory.Enabled = False
            Else
                tsbShowHistory.Enabled = True
                mnuShowHistory.Enabled = True
            End If


            'check the count of the accounts on the current payline.
            If grdMain.RowCount < 2 Then
                mnuDeleteAcct.Enabled = False
                tsbDeleteAcct.Enabled = False
            Else
                mnuDeleteAcct.Enabled = True
                tsbDeleteAcct.Enabled = True
            End If

            If grdMain.RowCount > 24 Then
                tsbAddAccount.Enabled = False
                mnuAddAccount.Enabled = False
            Else
                tsbAddAccount.Enabled = True
                mnuAddAccount.Enabled = True
            End If


            If _CurrPayLine = 0 Then
                mnuFirst.Enabled = False
                tsbFirst.Enabled = False

                mnuPrevious.Enabled = False
                tsbPrevious.Enabled = False

            Else

                mnuFirst.Enabled = True
                tsbFirst.Enabled = True

                mnuPrevious.Enabled = True
                tsbPrevious.Enabled = True

            End If

            ' With only one payline, index 0 is also the upper bound, so all four navigation
            ' commands are disabled.
            If _CurrPayLine = UBound(_CurrentRec.WarrantData.PaylineData) Then
                mnuNext.Enabled = False
                tsbNext.Enabled = False

                mnuLast.Enabled = False
                tsbLast.Enabled = False

            Else

                mnuNext.Enabled = True
                tsbNext.Enabled = True

                mnuLast.Enabled = True
                tsbLast.Enabled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub LoadSettings()

        SaveCustomSettings.LoadFormSettings(Me, 854, 714, "") 'change your width and height here.


    End Sub

    ''' <summary>
    ''' Saves the form settings and the grid's layout under the key "frmAddTransWarrantGrid".
    ''' </summary>
    Private Sub SaveSettings()

        SaveCustomSettings.SaveFormSettings(Me, "")
        SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmAddTransWarrantGrid")


    End Sub


End Class
