Imports System.Windows.Forms
Imports LORRALIN
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' The fund pages PG01 (single fund) and PG02 (cross fund): each job run from the main window's
''' tree and toolbar, on the seed's district 01 transfers (TP 000096/000097 and TQ 000198/000199 are
''' used only here), with the page's context menu and frmPayTrans as the program opens them.
''' </summary>
Public Class FundPageTests

#Region " Helpers "

    ''' <summary>Clears the page, fills the criteria and presses Retrieve Data; returns the grid's transfer numbers.</summary>
    Private Shared Function Search(page As uctlSingleFund, criteria As Action(Of uctlSingleFund)) As List(Of String)
        ' Clearing first means each search sees only what its own criteria lambda sets, not what
        ' an earlier search on the same page typed. The search then goes through the main window's
        ' toolbar View button rather than a control on the page, so the page passed in is expected
        ' to be the one OpenPage just put in the main window.
        page.ClearScreen()
        criteria(page)
        EntryPoint.MainForm.tsbView.PerformClick()
        Return TranNos(page)
    End Function

    ''' <summary>
    ''' Column 1 of the page grid holds the transfer number as the six-digit text the assertions
    ''' use, such as "000096". The list keeps grid order, and the tests compare it with
    ''' Assert.Equal, which checks order as well as content.
    ''' </summary>
    Private Shared Function TranNos(page As uctlSingleFund) As List(Of String)
        Return page.grdMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToList()
    End Function

    ''' <summary>
    ''' IndexOf gives -1 when the number is not in the grid. Every caller therefore runs a Search
    ''' whose results include that number before selecting it.
    ''' </summary>
    Private Shared Sub SelectRow(page As uctlSingleFund, tranNo As String)
        page.grdMain.GoToRow(TranNos(page).IndexOf(tranNo))
    End Sub

    ''' <summary>
    ''' Builds the form-matching predicate that Answer takes, matching on the exact caption, for
    ''' example "Grid Output" or "Payroll Transfer".
    ''' </summary>
    Private Shared Function Titled(title As String) As Func(Of Form, Boolean)
        Return Function(f) f.Text = title
    End Function

#End Region

    <Fact>
    Public Sub SearchReturnsThePagesStoredTransfersThatMatchEveryCriterion()
        TestProgram.Run(Sub()
                            Dim singleFund = OpenPage("PG01")
                            ' Both approval states plus audit ID PAYC give exactly 000096 then
                            ' 000097. The numbers are typed unpadded ("96") elsewhere, but the
                            ' grid always shows them padded to six digits.
                            Assert.Equal({"000096", "000097"}, Search(singleFund, Sub(p)
                                                                                  p.rbtnBoth.Checked = True
                                                                                  p.txtAuditID.Text = "PAYC"
                                                                              End Sub))
                            ' The range 96–101 contains 000097, and the first search found it. It
                            ' drops out here only because the status is now Unapproved, so the
                            ' seed holds 000097 as approved.
                            Assert.Equal({"000096"}, Search(singleFund, Sub(p)
                                                                        p.rbtnUnapproved.Checked = True
                                                                        p.txtTranLow.Text = "96"
                                                                        p.txtTranHigh.Text = "101"
                                                                    End Sub))
                            ' The description is typed in lower case and still finds the
                            ' cross-fund transfer 000201 on PG02.
                            Assert.Equal({"000201"}, Search(OpenPage("PG02"), Sub(p) p.txtDescription.Text = "cafe"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub SearchThatFindsNoErrorLeavesTheMainStatusLineAlone()
        TestProgram.Run(Sub()
                            Dim page = OpenPage("PG01")
                            ' Assumes SetFormDisplayStatus writes to item 0 of the main form's
                            ' first StatusStrip, which is where the assertion reads it back after
                            ' a search that raised no error.
                            SetFormDisplayStatus(EntryPoint.MainForm, "Looking for transfers")
                            Search(page, Sub(p) p.txtTranLow.Text = "97")
                            Assert.Equal("Looking for transfers", EntryPoint.MainForm.Controls.OfType(Of StatusStrip).First().Items(0).Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheGridAndResetsTheCriteriaAndTheDetailBox()
        TestProgram.Run(Sub()
                            Dim page = OpenPage("PG02")
                            ' Changes the criteria away from their defaults (Both, a description,
                            ' the detail box ticked) so the clear below has something to reset.
                            Search(page, Sub(p)
                                             p.rbtnBoth.Checked = True
                                             p.txtDescription.Text = "cafe"
                                             p.ckbSearchDetail.Checked = True
                                         End Sub)
                            ' Guards the test: if the search found nothing, a zero RowCount after
                            ' the clear would prove nothing.
                            Assert.NotEqual(0, page.grdMain.RowCount)
                            ' Uses the main window's Clear button, not page.ClearScreen as Search
                            ' does. Afterwards the status radio must be back on Approved even
                            ' though Both was chosen.
                            EntryPoint.MainForm.tsbClearSelection.PerformClick()
                            Assert.Equal(0, page.grdMain.RowCount)
                            Assert.Equal("", page.txtDescription.Text)
                            Assert.False(page.ckbSearchDetail.Checked)
                            Assert.True(page.rbtnApproved.Checked)
                        End Sub)
    End Sub

    <Fact>
    Public Sub GridOutputWritesTheGridRowsToAFileAndSaysWhere()
        TestProgram.Run(Sub()
                            Dim page = OpenPage("PG02")
                            Search(page, Sub(p)
                                             p.rbtnBoth.Checked = True
                                             p.txtTranLow.Text = "198"
                                             p.txtTranHigh.Text = "199"
                                         End Sub)
                            ' The Answer is set up before the click that opens the box, so it is
                            ' already waiting when the box appears. Its Text is read afterwards.
                            Dim said As New Answer(Titled("Grid Output"), Answer.Button("OK"))
                            EntryPoint.MainForm.tsbGridOutput.PerformClick()
                            ' Everything from the first "/" to the end of the message, trimmed, is
                            ' taken as the file path. This only works if the message ends with the
                            ' path and no earlier "/" appears in it.
                            Dim file As String = said.Text.Substring(said.Text.IndexOf("/"c)).Trim()
                            Dim lines = IO.File.ReadAllLines(file)
                            ' The first line is a tab-separated header. Each later line is one
                            ' grid row whose second field (index 1) is the transfer number, giving
                            ' exactly 000198 and 000199 in grid order.
                            Assert.StartsWith("Type" & vbTab & "Tran No", lines(0))
                            Assert.Equal({"000198", "000199"}, lines.Skip(1).Select(Function(l) l.Split(vbTab)(1)))
                        End Sub)
    End Sub

    <Fact>
    Public Sub InspectShowsTheTransferLinesAndOffsetsAndMovesThroughThePageRows()
        TestProgram.Run(Sub()
                            Dim page = OpenPage("PG02")
                            Search(page, Sub(p)
                                             p.rbtnBoth.Checked = True
                                             p.txtTranLow.Text = "198"
                                             p.txtTranHigh.Text = "199"
                                         End Sub)
                            SelectRow(page, "000198")
                            ' The view is built from the page's own link node, fund mode and the
                            ' page itself. The Next/First checks below show it walks the page's
                            ' grid rows: 000198, then 000199, then back to 000198.
                            Dim view As New frmPayTrans(DATA_FORM_MODE.VIEW_MODE, page.CallingLinkNode, page.FundMode, page)
                            view.Show()
                            Try
                                Assert.Equal("000198", view.txtTransNum.Text)
                                ' Column 2 holds the account. Dashes are removed before comparing,
                                ' so the expected values are plain digit strings.
                                Assert.Equal({"1353102200", "0100002100"}, view.grdMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value).Replace("-", "")))
                                ' Delete is disabled for 000198 but enabled for 000199 further
                                ' down, so its state is reset each time the view moves to another
                                ' transfer.
                                Assert.False(view.tsbDelete.Enabled)
                                ' Switches the grid from the transfer lines to the offset lines;
                                ' the offset accounts differ from the line accounts checked just
                                ' above.
                                view.tsbShowOffset.PerformClick()
                                Assert.Equal({"0100009110", "1300009110"}, view.grdMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value).Replace("-", "")))
                                view.tsbNext.PerformClick()
                                Assert.Equal("000199", view.txtTransNum.Text)
                                Assert.Equal("ADULT LUNCH SUPERVISION", view.txtDescription.Text.Trim())
                                Assert.Equal(2, view.grdMain.RowCount)
                                Assert.True(view.tsbDelete.Enabled)
                                view.tsbFirst.PerformClick()
                                Assert.Equal("000198", view.txtTransNum.Text)
                            Finally
                                view.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub QuickViewShowsTheTransferItsLinesAndOffsets()
        TestProgram.Run(Sub()
                            Dim page = OpenPage("PG02")
                            ' No status radio is set, so the search runs on the page's state after
                            ' ClearScreen, and 000198 must still be listed for SelectRow to find
                            ' it.
                            Search(page, Sub(p) p.txtTranLow.Text = "198")
                            SelectRow(page, "000198")
                            Dim shown As New Answer(Function(f) f.Text.StartsWith("Print Preview"), Answer.Button("Close"))
                            page.cmnuQuickView.PerformClick()
                            ' The single preview holds the header, a line account and the offsets
                            ' section with an offset account, so both line sets go into one quick
                            ' view.
                            Assert.Contains("Transfer Number: 000198", shown.Text)
                            Assert.Contains("1353102200", shown.Text)
                            Assert.Contains("Payroll Transfer Offsets", shown.Text)
                            Assert.Contains("1300009110", shown.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub NoteAddedFromThePageIsThereWhenTheNotesAreOpenedAgain()
        TestProgram.Run(Sub()
                            Dim page = OpenPage("PG01")
                            Search(page, Sub(p) p.txtTranLow.Text = "97")
                            SelectRow(page, "000097")
                            ' Types a note, adds it and closes the notes form, all inside the
                            ' handler that Answer runs once the form opens from the menu click
                            ' below.
                            Dim added As New Answer(Function(f) TypeOf f Is frmNotes, Sub(f)
                                                                                          CType(f, frmNotes).txtNewNote.Text = "Aide hours confirmed by the principal"
                                                                                          CType(f, frmNotes).btnAdd.PerformClick()
                                                                                          f.Close()
                                                                                      End Sub)
                            page.cmnuNotes.PerformClick()
                            ' Once the transfer has a note, the Notes menu item turns bold.
                            Assert.True(page.cmnuNotes.Font.Bold)
                            Dim again As New Answer(Function(f) TypeOf f Is frmNotes, Sub(f) f.Close())
                            page.cmnuNotes.PerformClick()
                            ' The reopened form shows the saved note prefixed with the signed-in
                            ' user, "PAYADMIN: ", so the note survived closing the form.
                            Assert.Contains("PAYADMIN: Aide hours confirmed by the principal", again.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub NotesAreViewOnlyInViewModeAndRefuseAnEmptyNoteOrAnUnknownTransfer()
        TestProgram.Run(Sub()
                            ' The arguments are mode, transfer code, number, then "27" and "01",
                            ' the year and district used for the seed transfers elsewhere in these
                            ' tests.
                            Dim viewOnly As New frmNotes(DATA_FORM_MODE.ViewRecordMode, "TP", "000101", "27", "01")
                            Assert.False(viewOnly.btnAdd.Enabled)
                            viewOnly.Dispose()
                            Dim notes As New frmNotes(DATA_FORM_MODE.UpdateRecordMode, "TP", "999999", "27", "01")
                            notes.Show()
                            Try
                                ' The message box is recognised as a different form that carries
                                ' the same caption as the notes form.
                                Dim empty As New Answer(Function(f) f IsNot notes AndAlso f.Text = notes.Text, Answer.Button("OK"))
                                ' Add is pressed with no text and an unknown number 999999. The
                                ' empty-note message is what comes back, so the empty check runs
                                ' before the transfer lookup.
                                notes.btnAdd.PerformClick()
                                Assert.Contains("Please type the note first.", empty.Text)
                                notes.txtNewNote.Text = "No such transfer"
                                Dim refused As New Answer(Function(f) f IsNot notes AndAlso f.Text = notes.Text, Answer.Button("OK"))
                                notes.btnAdd.PerformClick()
                                Assert.Contains("Error: Transfer TP 999999 not found.", refused.Text)
                            Finally
                                notes.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub AttachmentsAreCountedUnderEachNamingOfTheDocTypeAndTheToolOpensOnTheTransfer()
        TestProgram.Run(Sub()
                            ' One case per page: TP 000101 on PG01 has two attachments and TQ
                            ' 000201 on PG02 has one. Each case also gives the caption text the
                            ' attachment tool must show.
                            For Each c In {New With {.Id = "PG01", .No = "101", .Count = "2", .Tool = "Attachments - TP 01/27 000101"},
                                           New With {.Id = "PG02", .No = "201", .Count = "1", .Tool = "Attachments - TQ 01/27 000201"}}
                                Dim page = OpenPage(c.Id)
                                Search(page, Sub(p) p.txtTranLow.Text = c.No)
                                ' Padding by prefixing "000" only yields six digits because every
                                ' case number has three digits.
                                SelectRow(page, "000" & c.No)
                                Dim view As New frmPayTrans(DATA_FORM_MODE.VIEW_MODE, page.CallingLinkNode, page.FundMode, page)
                                view.Show()
                                view.tsbAttachments.PerformClick()
                                ' The click relabels the button with the count, in the form "2
                                ' Attachment(s)", and opens the tool.
                                Assert.Equal(c.Count & " Attachment(s)", view.tsbAttachments.Text)
                                ' Single fails if no open form, or more than one, has the caption.
                                ' That is why each case closes its tool and view before the next
                                ' case runs.
                                Dim tool As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text.Contains(c.Tool))
                                tool.Close()
                                view.Close()
                            Next
                        End Sub)
    End Sub

    <Fact>
    Public Sub ShowTransferHistoryListsTheWarrantHistoryAndSkipsARowWithoutWarrant()
        TestProgram.Run(Sub()
                            Dim page = OpenPage("PG01")
                            Search(page, Sub(p)
                                             p.rbtnUnapproved.Checked = True
                                             p.txtTranLow.Text = "96"
                                             p.txtTranHigh.Text = "103"
                                         End Sub)
                            SelectRow(page, "000096")
                            Dim shown As New Answer(Function(f) TypeOf f Is frmWarrHistory, Answer.Button("Close"))
                            page.cmnuShowHistory.PerformClick()
                            ' Counts the history lines that contain "/26 ", expecting exactly two
                            ' for 000096.
                            Assert.Equal(2, shown.Text.Split(vbLf).Count(Function(l) l.Contains("/26 ")))
                            Assert.Contains("02 TP000096", shown.Text)
                            SelectRow(page, "000103")
                            page.cmnuShowHistory.PerformClick()
                            ' 000103 has no warrant, so choosing history for it opens no
                            ' frmWarrHistory.
                            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmWarrHistory)
                        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAfterYesRemovesTheTransferAndItsLinesAndNoKeepsIt()
        TestProgram.Run(Sub()
                            ' The test adds its own transfer 000090 with two lines that cancel
                            ' out, so the delete cannot remove any seed transfer other tests
                            ' depend on.
                            Dim header = AddHeader("01", "27", "TP", "000090", "Desc", "DELETE ME", "DateStamp", "20261201")
                            AddLine(header, "GL_DETAIL", 1, "0100001100", "10.00")
                            AddLine(header, "GL_DETAIL", 2, "0100002100", "-10.00")
                            ' Saves the store so the page's search reads the new transfer.
                            StandIn.Store.Save()
                            Dim page = OpenPage("PG01")
                            Dim find = Sub(p As uctlSingleFund)
                                           p.rbtnUnapproved.Checked = True
                                           p.txtTranLow.Text = "90"
                                           p.txtTranHigh.Text = "90"
                                       End Sub
                            Assert.Equal({"000090"}, Search(page, find))
                            ' Answering No must leave the transfer in place; the repeated search
                            ' below proves it is still stored, not just still shown.
                            Dim no As New Answer(Titled("Payroll Transfer"), Answer.Button("No"))
                            EntryPoint.MainForm.tsbDelete.PerformClick()
                            Assert.Contains("Are you sure you want to delete this Payroll Transfer: 000090?", no.Text)
                            Assert.Equal({"000090"}, Search(page, find))
                            Dim yes As New Answer(Titled("Payroll Transfer"), Answer.Button("Yes"))
                            EntryPoint.MainForm.tsbDelete.PerformClick()
                            ' After Yes, the row leaves the grid at once. The later checks show
                            ' the header no longer matches a search and no GL_DETAIL line for it
                            ' remains.
                            Assert.Equal(0, page.grdMain.RowCount)
                            Assert.Empty(Search(page, find))
                            Assert.Empty(StandIn.Store.Data.Tables("GL_DETAIL").Select("TransCode = 'TP' AND No = '000090'"))
                        End Sub)
    End Sub

End Class
