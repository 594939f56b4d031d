Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports LORRALIN

''' <summary>Approval maintenance (PG07, frmApprovalMaint) on its own transfers.</summary>
Public Class ApprovalTests

    <Fact>
    Public Sub ApproveStampsTheTickedTransfersWhichTheFundSearchThenShowsAsApproved()
        TestProgram.Run(Sub()
                            ' tp and tq are the stored header rows themselves, so after approving,
                            ' their AppOprId and AppDate columns can be read directly without a
                            ' new query.
                            Dim tp = AddTransfer("01", "TP", "000871"), tq = AddTransfer("01", "TQ", "000872")
                            FromNode(Sub(f)
                                         ' The range is typed without leading zeros. The assertion
                                         ' below expects it to match the stored six-digit numbers
                                         ' 000871 and 000872, giving exactly the two rows added
                                         ' above.
                                         f.txtTransFrom.Text = "871"
                                         f.txtTransTo.Text = "872"
                                         f.tsbSearch.PerformClick()
                                         Assert.Equal(2, f.grdMain.RowCount)
                                         ' Every row is ticked so Approve has work to do. With
                                         ' nothing ticked, the form stops with its no-selection
                                         ' message, as the next test shows.
                                         f.tsbSelectAll.PerformClick()
                                         ' The watcher is set up before the click because
                                         ' approving opens a modal print preview that would
                                         ' otherwise block the UI thread. report then holds the
                                         ' preview's text for the checks below.
                                         Dim report = CloseModalWhenShown("Print Preview")
                                         f.tsbApprove.PerformClick()

                                         Assert.Contains("APPROVAL TRANSACTIONS", report.Text)
                                         Assert.Contains("TQ - Payroll Transfer (Cross Fund)", report.Text)
                                         ' GetCellValue takes column then row. The second row
                                         ' keeps its place in the grid after approving, and its
                                         ' status cell now reads APPROVED.
                                         Assert.Equal("APPROVED", f.grdMain.GetCellValue(11, 1).ToString)
                                         ' The stamped operator id is the same value AddTransfer
                                         ' writes as AuditId.
                                         Assert.Equal("PAYADMIN", tp("AppOprId").ToString)
                                         ' Only the length of the stamp is checked, not its value,
                                         ' so the test does not depend on the day it runs.
                                         Assert.Equal(8, tq("AppDate").ToString.Length)
                                         ' A second search with the same range finds nothing,
                                         ' which shows that the form's search lists only transfers
                                         ' that are still unapproved.
                                         f.tsbSearch.PerformClick()
                                         Assert.Equal(0, f.grdMain.RowCount)
                                     End Sub)

                            ' The server call is checked apart from the form: filtering 871 to 871
                            ' by Approved status must find exactly one header, the one for tp.
                            Dim search = FundSearch("01", EntryPoint.MainForm.CurrentYear, "871", "871", GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses.Approved)
                            Assert.Equal("PAYADMIN", search.Records.Single().AppOprId.Trim)
                            ' The same search object is reused with only the status changed. When
                            ' nothing matches, Records comes back as Nothing rather than an empty
                            ' collection.
                            search.ApprovalStatus = GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses.Unapproved
                            GlobalServerCalls.GetGLHeaderRecords(search)
                            Assert.Null(search.Records)
                        End Sub)
    End Sub

    <Fact>
    Public Sub ApproveWithNothingTickedStopsWithTheFormsMessageAndChangesNothing()
        TestProgram.Run(Sub()
                            ' One unapproved transfer is added, and none of its rows are ticked
                            ' before approving.
                            Dim h = AddTransfer("01", "TP", "000873")
                            FromNode(Sub(f)
                                         ' txtTransNum picks a single transfer number instead of
                                         ' the from/to range.
                                         f.txtTransNum.Text = "873"
                                         f.tsbSearch.PerformClick()
                                         Assert.Equal(1, f.grdMain.RowCount)

                                         ' UpdateData is called directly instead of clicking
                                         ' Approve, so its False result can be checked without a
                                         ' message box appearing.
                                         Assert.False(f.UpdateData(frmApprovalMaint.UpdateMode.Update))
                                         ' The message is read by reflection from the private
                                         ' field _DBErrorMessage. Renaming that field breaks this
                                         ' test at run time, not at compile time.
                                         Assert.Equal("There were no transactions selected to process.",
                                                      GetType(frmApprovalMaint).GetField("_DBErrorMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                     End Sub)
                            ' AppDate is still empty after the form closes, so the refused
                            ' approval wrote nothing to the store.
                            Assert.Equal("", h("AppDate").ToString)
                        End Sub)
    End Sub

    <Fact>
    Public Sub ApproveIsEnabledOnlyAfterASearchWithRowsAndNeverForAReadOnlyUser()
        TestProgram.Run(Sub()
                            AddTransfer("01", "TQ", "000874")
                            ' The flag is saved and put back in Finally, so a failed assertion in
                            ' one pass does not leave later tests running with R.
                            Dim saved = EntryPoint.GlobalSecurityFlag
                            ' The same checks run twice: first with the flag the session started
                            ' with, then as a read-only user with R.
                            For Each flag In {saved, "R"}
                                EntryPoint.GlobalSecurityFlag = flag
                                Try
                                    FromNode(Sub(f)
                                                 ' Approve starts disabled before any search has run.
                                                 Assert.False(f.tsbApprove.Enabled)
                                                 f.txtTransNum.Text = "874"
                                                 f.tsbSearch.PerformClick()
                                                 Assert.Equal(1, f.grdMain.RowCount)
                                                 ' After a search that returns one row, Approve and
                                                 ' its menu item are enabled exactly when the flag is
                                                 ' not R.
                                                 Assert.Equal(flag <> "R", f.tsbApprove.Enabled)
                                                 Assert.Equal(flag <> "R", f.mnuApprove.Enabled)
                                                 ' A number with no transfer gives zero rows and
                                                 ' disables Approve again, so enabling follows the
                                                 ' latest search, not the first one.
                                                 f.txtTransNum.Text = "879"
                                                 f.tsbSearch.PerformClick()
                                                 Assert.Equal(0, f.grdMain.RowCount)
                                                 Assert.False(f.tsbApprove.Enabled)
                                             End Sub)
                                Finally
                                    EntryPoint.GlobalSecurityFlag = saved
                                End Try
                            Next
                        End Sub)
    End Sub

    <Fact>
    Public Sub ASearchPastNinetyEightRowsShowsTheFirstNinetyEightWithTheFormsMessage()
        TestProgram.Run(Sub()
                            ' The numbers are 880000 + i for i = 1 to 99, which gives 880001 to
                            ' 880099. ToList adds all rows now, before the form opens, and keeps
                            ' them so they can be removed afterwards.
                            Dim rows = Enumerable.Range(1, 99).Select(Function(i) AddTransfer("02", "TP", (880000 + i).ToString)).ToList()
                            Try
                                FromNode(Sub(f)
                                             ' District 02 keeps these 99 rows apart from the
                                             ' district 01 transfers the other tests search.
                                             f.cboDistrict.SelectedValue = "02"
                                             f.txtTransFrom.Text = "880001"
                                             f.txtTransTo.Text = "880099"
                                             ' The over-limit message box is modal and titled
                                             ' Payroll Transfers, so its watcher must be in place
                                             ' before the search click.
                                             Dim message = CloseModalWhenShown("Payroll Transfers")
                                             f.tsbSearch.PerformClick()

                                             Assert.Equal("Payroll Transfers", message.Text)
                                             ' With 99 matches only 98 rows are shown. The last
                                             ' one, row index 97, holds 880098, so 880099 is the
                                             ' one left out.
                                             Assert.Equal(98, f.grdMain.RowCount)
                                             Assert.Equal("880098", f.grdMain.GetCellValue(3, 97).ToString)
                                         End Sub)
                            Finally
                                ' All 99 rows are removed from their table even when an assertion
                                ' failed, so later tests sharing the store do not find them.
                                rows.ForEach(Sub(r) r.Table.Rows.Remove(r))
                            End Try
                        End Sub)
    End Sub

    ''' <summary>
    ''' Only the fixed-width text built by UpdateParms.ToString is checked; no form or store is
    ''' involved.
    ''' </summary>
    <Fact>
    Public Sub TheRequestCarriesTheFiltersOnlyForASearchAndTheTickedRowsOnlyForAnApproval()
        Dim parms As New frmApprovalMaint.UpdateParms With {.District = "1", .FiscalYear = "2027", .TransactionType1 = "TP", .TransactionType2 = "", .TransactionType3 = "JE",
            .TransactionNumber = "42", .TransactionFromDate = New Date(2026, 11, 1), .TransactionToDate = New Date(2026, 11, 30),
            .DateEnteredFrom = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE, .DateEnteredTo = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2.ZERO_DATE,
            .TransactionFrom = "", .TransactionTo = "7", .Mode = frmApprovalMaint.UpdateMode.Validate}

        ' In Validate mode the whole request is 1577 characters long, and only its first 72 are
        ' compared.
        Dim search = parms.ToString
        Assert.Equal(1577, search.Length)
        ' Traced: 001 and 2027, then TP, two blanks for the empty second type, and JE, then 000042
        ' and both dates as MM/dd/yyyy. Next come 26 blanks, matching ten for each zero date and
        ' six for the empty TransactionFrom, then 000007 and a space.
        Assert.Equal("0012027TP  JE00004211/01/202611/30/2026" & Space(26) & "000007 ", Left(search, 72))

        ' The same object is switched to Update mode and given two ticked rows, so the difference
        ' between the two outputs comes only from Mode and TransToUpdate.
        parms.Mode = frmApprovalMaint.UpdateMode.Update
        parms.TransToUpdate = {New frmApprovalMaint.TransUpdateFormat With {.District = "1", .FiscalYear = "2027", .TransferCode = "TP", .TransferNumber = "101"},
                               New frmApprovalMaint.TransUpdateFormat With {.District = "2", .FiscalYear = "2027", .TransferCode = "TQ", .TransferNumber = "7"}}
        Dim approve = parms.ToString
        ' Traced: the 13-character district, year and types prefix stays, and 58 blanks replace
        ' the filters. A Y stands where the search text had its trailing space, then 02 gives the
        ' row count and 18 blanks follow. Each row is a 15-character entry such as 001, 2027, TP,
        ' 000101.
        Assert.Equal("0012027TP  JE" & Space(58) & "Y02" & Space(18) & "0012027TP000101" & "0022027TQ000007", Left(approve, 122))
        ' Everything after the second entry is blank, so unused row slots are padded with spaces.
        Assert.Equal("", Mid(approve, 123).Trim)
    End Sub

#Region "Helpers"

    ''' <summary>Adds an unapproved transfer header of the current year to the store.</summary>
    Private Function AddTransfer(district As String, code As String, no As String) As DataRow
        ' AppDate, AppOprId and AppTime are left empty so the header starts unapproved. The number
        ' goes into Desc so rows are easy to tell apart.
        Return AddHeader(district, EntryPoint.MainForm.CurrentYear, code, no, "Desc", "APPROVAL TEST " & no, "DateStamp", "20261201",
                         "AppDate", "", "AppOprId", "", "AppTime", "", "AuditDate", "20261201", "AuditId", "PAYADMIN", "AuditTime", "120000", "WarrantNo", "")
    End Function

    ''' <summary>Opens the PG07 node from the main window's tree, which shows the approval form modally;
    ''' act works on it, then it is closed. What act throws is thrown here.</summary>
    Private Sub FromNode(act As Action(Of frmApprovalMaint))
        ' failed starts as a real exception. If PG07 never shows the form, the handler never runs
        ' and this exception is what gets thrown.
        Dim failed As Exception = New Exception("The approval form did not open.")
        ' The handler runs when a window that passes the type check is shown. Because the form is
        ' modal, OpenNode returns only after the handler has closed it.
        Dim opened As New Answer(Function(w) TypeOf w Is frmApprovalMaint, Sub(w)
                                                                               ' Cleared first, so a successful act leaves nothing
                                                                               ' to throw.
                                                                               failed = Nothing
                                                                               Try
                                                                                   act(DirectCast(w, frmApprovalMaint))
                                                                               Catch ex As Exception
                                                                                   ' The exception is kept instead of being rethrown
                                                                                   ' inside the handler, so the form still gets closed
                                                                                   ' and OpenNode can return.
                                                                                   failed = ex
                                                                               End Try
                                                                               ' Closing ends the modal loop; without it OpenNode
                                                                               ' would block forever.
                                                                               w.Close()
                                                                           End Sub)
        OpenNode("PG07")
        ' ExceptionDispatchInfo rethrows with the original stack trace, so a failed assertion
        ' inside act points to where it failed.
        If failed IsNot Nothing Then ExceptionDispatchInfo.Capture(failed).Throw()
    End Sub

    ''' <summary>Closes the next modal window with a caption starting with caption; its Text is its
    ''' text box's text (or its caption when it has none).</summary>
    Private Function CloseModalWhenShown(caption As String) As Answer
        ' Modal is required as well as the caption prefix, so a modeless window with a similar
        ' title is left alone.
        Return New Answer(Function(w) w.Modal AndAlso w.Text.StartsWith(caption), Sub(w) w.Close(),
                          textOf:=Function(w)
                                      ' The first TextBox holds a preview's body. A window without
                                      ' one falls back to its caption, which is why the over-limit
                                      ' test compares message.Text with the title.
                                      Dim box = w.Controls.OfType(Of TextBox).FirstOrDefault()
                                      Return If(box Is Nothing, w.Text, box.Text)
                                  End Function)
    End Function

#End Region

End Class
