Imports System.Windows.Forms
Imports LORRALIN
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' A transfer found on a fund page is inspected in frmPayTrans, changed and saved through the
''' update streams. Each test makes its own transfer in the store and drives the form on the UI thread.
''' </summary>
Public Class ChangeTransferTests

    <Fact>
    Public Sub ChangeSavesTheDateDescriptionAndAccountLinesOfATransfer()
        ' The transfer starts as a 250 debit to 0100002200 against a 250 credit to 0100002100.
        Dim no As String = NewTransfer("TP", "0100002200", "250.00", "0100002100", "-250.00")
        ' messages is the list returned from the save click, passed out of the UI-thread lambda.
        Dim messages = TestProgram.Run(Function()
                                           Dim frm As frmPayTrans = Inspect(FundModes.SingleFund, no)
                                           ' Change takes the form out of view mode so the fields
                                           ' and grid accept edits.
                                           frm.tsbChange.PerformClick()
                                           frm.dtpDate.Value = #12/02/2026#
                                           frm.txtDescription.Text = "MOVED TO SPECIAL ED"
                                           ' Column 4 is the credit column, and the saved amounts
                                           ' read it as negative. Row 1 moves to 0165001100 with a
                                           ' credit of 200.
                                           EditCell(frm.grdMain, 1, 2, "0165001100")
                                           EditCell(frm.grdMain, 1, 4, "200")
                                           ' A third row takes the remaining 50 of credit, so the
                                           ' 250 debit still equals 200 + 50 and the save is
                                           ' allowed.
                                           frm.tsbAddAccount.PerformClick()
                                           EditCell(frm.grdMain, 2, 2, "0100002100")
                                           EditCell(frm.grdMain, 2, 4, "50")
                                           ' Answering Cancel to the unsaved-changes prompt keeps
                                           ' the form on this item with its edits, so the save
                                           ' below still has them.
                                           Assert.Equal({"You have unsaved changes on this item. Do you want to save them before moving to another item?"},
                                                        AnswerMessages(Sub() frm.tsbNext.PerformClick(), DialogResult.Cancel))
                                           Return AnswerMessages(Sub() frm.tsbSave.PerformClick())
                                       End Function)

        Assert.Equal({"Transfer Number : " & no & " has been updated."}, messages)
        ' A fresh PayTransfer loaded by key reads the saved records back, using the two-digit year
        ' 27 that NewTransfer wrote.
        Dim saved As New PayTransfer With {.District = "01", .Year = "27", .ReferenceType = "TP", .TransferNumber = no}
        Assert.True(TestProgram.Run(Function() saved.GetRecords()))
        Assert.Equal("MOVED TO SPECIAL ED", saved.HeaderRecord.Desc.Trim())
        Assert.Equal(#12/02/2026#, saved.HeaderRecord.DateStamp)
        ' Lines come back in line order with credits negative: the untouched debit, the changed
        ' row, then the added row.
        Assert.Equal({"0100002200 250", "0165001100 -200", "0100002100 -50"},
                     saved.DetailRecords.Select(Function(d) d.Acctclass & " " & d.Amount))
        ' The save writes no GL_CONTROL amounts for this single-fund transfer.
        Assert.Empty(StoredAmounts("GL_CONTROL", "TP", no))
    End Sub

    <Fact>
    Public Sub CellChecksRefuseADebitWithACreditAndUnknownAccountsSkipTheCssfRangesAndResolvePseudoCodes()
        Dim no As String = NewTransfer("TP", "0100002200", "80.00", "0100002100", "-80.00")
        TestProgram.Run(Sub()
                            Dim frm As frmPayTrans = Inspect(FundModes.SingleFund, no)
                            frm.tsbChange.PerformClick()
                            ' Row 0 already holds an 80 debit, so a credit in column 4 is refused.
                            ' EditCell then cancels, and the cell keeps its old value.
                            Assert.Equal({"You cannot enter both a debit and a credit."}, AnswerMessages(Sub() EditCell(frm.grdMain, 0, 4, "5")))
                            Assert.Equal({"Invalid account class"}, AnswerMessages(Sub() EditCell(frm.grdMain, 0, 2, "0199999999")))
                            ' With pseudo set, the text is looked up as a pseudo-code. An unknown
                            ' code is refused; a known one shows no message and is replaced by its
                            ' account class.
                            Assert.Equal({"That pseudo-code could not be resolved."}, AnswerMessages(Sub() EditCell(frm.grdMain, 1, 2, "NOSUCH", pseudo:=True)))
                            Assert.Empty(AnswerMessages(Sub() EditCell(frm.grdMain, 1, 2, "CERTSAL", pseudo:=True)))
                            ' GetCellValue takes column then row. Row 1 now holds the resolved
                            ' class, and row 0 still has its original class because the refused
                            ' edit was cancelled.
                            Assert.Equal("0100001100", frm.grdMain.GetCellValue(2, 1))
                            Assert.Equal("0100002200", frm.grdMain.GetCellValue(2, 0))
                            ' 0199999150 is accepted even though 0199999999 was refused, so this
                            ' value falls in a range the account check skips.
                            Assert.Empty(AnswerMessages(Sub() EditCell(frm.grdMain, 0, 2, "0199999150")))
                            Assert.Equal("0199999150", frm.grdMain.GetCellValue(2, 0))
                            ' Closing answers No to the save prompt, so the store stays untouched
                            ' for later checks.
                            CloseWithoutSaving(frm)
                        End Sub)
    End Sub

    <Fact>
    Public Sub SaveRefusesAnUnbalancedCrossFundTransferAndALineWithoutAccount()
        Dim cross As String = NewTransfer("TQ", "1353102200", "60.00", "0100002100", "-60.00")
        Dim singleFund As String = NewTransfer("TP", "0100002200", "40.00", "0100002100", "-40.00")
        TestProgram.Run(Sub()
                            Dim frm As frmPayTrans = Inspect(FundModes.CrossFund, cross)
                            frm.tsbChange.PerformClick()
                            ' Row 1's credit drops to 55 against a 60 debit, a difference of 5, so
                            ' the save is refused.
                            EditCell(frm.grdMain, 1, 4, "55")
                            Assert.Equal({"The difference must be 0."}, AnswerMessages(Sub() frm.tsbSave.PerformClick()))
                            CloseWithoutSaving(frm)
                            frm = Inspect(FundModes.SingleFund, singleFund)
                            frm.tsbChange.PerformClick()
                            ' The new third row has a blank account class and is reported by its
                            ' 1-based number, Row 3.
                            frm.tsbAddAccount.PerformClick()
                            Assert.Equal({"Row 3: The account class cannot be space."}, AnswerMessages(Sub() frm.tsbSave.PerformClick()))
                            CloseWithoutSaving(frm)
                        End Sub)
        ' Both transfers still hold their original amounts. The ordinal sort puts the minus sign
        ' before digits, so the expected order is fixed.
        Assert.Equal({"-60.00", "60.00"}, StoredAmounts("GL_DETAIL", "TQ", cross))
        Assert.Equal({"-40.00", "40.00"}, StoredAmounts("GL_DETAIL", "TP", singleFund))
    End Sub

    <Fact>
    Public Sub AnApprovedTransferCannotBeChanged()
        Dim approved As String = NewTransfer("TP", "0100002200", "30.00", "0100002100", "-30.00", appDate:="20261201")
        Dim approvedMeanwhile As String = NewTransfer("TP", "0100002200", "20.00", "0100002100", "-20.00")
        TestProgram.Run(Sub()
                            Dim frm As frmPayTrans = Inspect(FundModes.SingleFund, approved)
                            ' An already approved transfer opens with Change disabled.
                            Assert.False(frm.tsbChange.Enabled)
                            frm.Close()
                            frm = Inspect(FundModes.SingleFund, approvedMeanwhile)
                            frm.tsbChange.PerformClick()
                            frm.txtDescription.Text = "TOO LATE"
                            ' AppDate is written to the store after Change was clicked. The
                            ' refusal shows that the save checks the stored header at save time,
                            ' not the state loaded when the form opened.
                            StoredHeader("TP", approvedMeanwhile)("AppDate") = "20261202"
                            Assert.Equal({"Error: Transfer " & approvedMeanwhile & " is approved and cannot be changed."}, AnswerMessages(Sub() frm.tsbSave.PerformClick()))
                            ' The form stays open after the refusal, so the user keeps the edits.
                            Assert.True(frm.Visible)
                            CloseWithoutSaving(frm)
                        End Sub)
        ' The stored description was not overwritten by the refused save.
        Assert.NotEqual("TOO LATE", StoredHeader("TP", approvedMeanwhile)("Desc").ToString())
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' Shared by all tests in this class and only ever grows, so each new transfer gets a number
    ''' after 700.
    ''' </summary>
    Private Shared _nextNo As Integer = 700

    ''' <summary>Adds an unapproved (or approved) two-line transfer of district 01, year 27 to the store; returns its number.</summary>
    Private Shared Function NewTransfer(code As String, acct1 As String, amt1 As String, acct2 As String, amt2 As String, Optional appDate As String = "") As String
        Return TestProgram.Run(Function()
                                   Dim no As String
                                   ' Steps until a six-digit number with no stored header for this
                                   ' code in district 01 is found; for example, 701 becomes
                                   ' 000701.
                                   Do
                                       _nextNo += 1
                                       no = _nextNo.ToString("000000")
                                   Loop While StoredHeader(code, no) IsNot Nothing
                                   ' The year is written as the two digits 27, matching how the
                                   ' change test reads it back through PayTransfer.
                                   Dim header = AddHeader("01", "27", code, no, "Desc", "TEST TRANSFER " & no, "DateStamp", "20261120",
                                                          "AppDate", appDate, "AuditDate", "20261120", "AuditId", "PAYADMIN", "AuditTime", "141500")
                                   ' Line numbers 1 and 2 fix the detail order that the
                                   ' saved-lines assertion depends on.
                                   AddLine(header, "GL_DETAIL", 1, acct1, amt1, "Desc", "LINE 1")
                                   AddLine(header, "GL_DETAIL", 2, acct2, amt2, "Desc", "LINE 2")
                                   Return no
                               End Function)
    End Function

    Private Shared Function StoredHeader(code As String, no As String) As DataRow
        ' Matches by code, number and district 01, ignoring year. FirstOrDefault gives Nothing
        ' when there is no match, which is what NewTransfer's loop tests.
        Return StandIn.Store.Data.Tables("GL_HEADER").Select("TransCode = '" & code & "' AND No = '" & no & "' AND RefDist = '01'").FirstOrDefault()
    End Function

    Private Shared Function StoredAmounts(table As String, code As String, no As String) As String()
        ' Amounts are compared as stored strings and sorted ordinally, so the result does not
        ' depend on row order in the table; for example, -40.00 comes before 40.00.
        Return TestProgram.Run(Function() StandIn.Store.Data.Tables(table).Select("TransCode = '" & code & "' AND No = '" & no & "' AND RefDist = '01'").
                                   Select(Function(r) r("Amount").ToString()).OrderBy(Function(a) a, StringComparer.Ordinal).ToArray())
    End Function

    ''' <summary>As the user does: the fund page opened from the main window's tree finds the transfer
    ''' (Retrieve Data), and Inspect opens frmPayTrans on it (shown modeless here).</summary>
    Private Shared Function Inspect(mode As FundModes, no As String) As frmPayTrans
        ' PG01 opens the single-fund page and PG02 the cross-fund page; both are handled as
        ' uctlSingleFund.
        Dim page As uctlSingleFund = OpenPage(If(mode = FundModes.SingleFund, "PG01", "PG02"))
        ' Clearing first drops any filters left on the page from an earlier test.
        page.ClearScreen()
        page.rbtnBoth.Checked = True
        ' Low and high are both set to the number, so the retrieval finds just this transfer.
        page.txtTranLow.Text = no
        page.txtTranHigh.Text = no
        EntryPoint.MainForm.tsbView.PerformClick()
        ' The form opens in view mode, and each test clicks Change when it needs to edit. Show is
        ' used instead of ShowDialog so the call returns and the test can drive the form.
        Dim frm As New frmPayTrans(DATA_FORM_MODE.VIEW_MODE, page.CallingLinkNode, mode, page)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Types text into a grid cell and leaves it, which runs the cell checks (the grid's own
    ''' EndEdit, as when the user leaves the cell); a refused value is dropped as with Esc. pseudo enters
    ''' the text as a pseudo-code.</summary>
    Private Shared Sub EditCell(grid As DataGridView, row As Integer, col As Integer, text As String, Optional pseudo As Boolean = False)
        ' Setting CurrentCell before BeginEdit makes this the cell that gets edited.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.BeginEdit(True)
        ' The account-class editor is switched to pseudo-code entry before the text is set, so the
        ' text is read as a code.
        If pseudo Then DirectCast(grid.EditingControl, TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl).ToggleAccountMode()
        grid.EditingControl.Text = text
        ' EndEdit returns False when a cell check refuses the value. CancelEdit then restores the
        ' old value instead of leaving the grid mid-edit.
        If Not grid.EndEdit() Then grid.CancelEdit()
    End Sub

    Private Shared Sub CloseWithoutSaving(frm As Form)
        ' Answers No to the unsaved-changes prompt, so closing throws the edits away.
        AnswerMessages(Sub() frm.Close(), DialogResult.No)
    End Sub

    ''' <summary>Runs a on the UI thread while each message box that opens is answered; returns their texts.</summary>
    Private Shared Function AnswerMessages(a As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        ' Only visible message boxes are answered. Each text is recorded first, and setting
        ' DialogResult then closes the modal box; the default OK suits plain information messages.
        Return WhileAnswering(a, Function(f) IsMessageBox(f) AndAlso f.Visible,
                              Sub(box, seen)
                                  seen.Add(MessageBoxText(box, Function(b) b.Text))
                                  box.DialogResult = answer
                              End Sub)
    End Function

#End Region

End Class
