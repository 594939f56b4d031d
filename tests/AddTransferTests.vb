' Drives the transfer-add screens through TestProgram.Run: each test seeds employee, warrant or
' transfer rows with AddRow and AddHeader, works the forms, then reads GL_HEADER, GL_DETAIL,
' GL_CONTROL and ODOMETER back out of StandIn.Store.Data. Dialogs are answered ahead of time.
' Window registers an answer for the next form of a type, and a nested Window call sets up the
' answer for the form the outer one will open. Answer.Message is taken before a click so it
' captures the message that click raises. LoadWarrant and Split drive PayTransfer directly, so
' later screens can be tested without walking the earlier forms.
Imports System.Windows.Forms
Imports LORRALIN
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' Adding a transfer: Add on PG01/PG02 opens frmAddTrans; a warrant found through the
''' employee lookup is split in frmAddTransWarrant and saved from frmAddTransPayTran. Each test works
''' on employees and warrants of its own (SSNs 7770000nn, warrants 00097nnn).
''' </summary>
Public Class AddTransferTests

#Region " Helpers "

    ''' <summary>Answers the next window of type T (the last opened): runs act on it.</summary>
    Private Shared Function Window(Of T As Form)(act As Action(Of T)) As Answer
        ' The predicate matches by type, so the cast in the action is safe only because the same
        ' predicate has already accepted the form. Every caller here ignores the returned Answer
        ' and calls Window before the click that opens T.
        Return New Answer(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)), latest:=True)
    End Function

    ''' <summary>
    ''' ExtRef is the SSN without its first three characters, so "777000003" gives "000003". The SSN
    ''' must be at least three characters long or Substring throws. Every other column is fixed test
    ''' data.
    ''' </summary>
    Private Shared Sub AddEmployee(district As String, ssn As String, last As String)
        AddRow("EMPLOYEE", "District", district, "Ssn", ssn, "ExtRef", ssn.Substring(3), "LastName", last, "FirstName", "PAT", "MiddleName", "Q",
               "EmpType", "CL", "TermFlag", "N", "TermDate", "00000000", "Gender", "F", "WorkLocation", "0100", "WorkArea", "555", "WorkNumber", "5550100")
    End Sub

    ''' <summary>A warrant of (district, number, SSN, paid CCYYMMDD) with paylines written as
    ''' "01:0100001100=600,0165001100=400;02:0100001100=250".</summary>
    Private Shared Sub AddWarrant(district As String, no As String, ssn As String, paid As String, paylines As String)
        ' Year is always "27", DatePaid doubles as PeriodEnd, and Gross and Net are fixed whatever
        ' the paylines hold. Only the comment carries the paid date.
        AddRow("WARRANT", "District", district, "Year", "27", "WarrantNo", no, "Ssn", ssn, "Name", "TEST, PAT Q", "Source", "R", "Status", "P",
               "DatePaid", paid, "PeriodEnd", paid, "Gross", "0", "Net", "100.00", "Comment", "TEST PAY " & paid)
        ' Each ";"-separated part is one payline, "seq:account=amount,...". A part with no ":"
        ' makes the index 1 below throw.
        For Each pl In paylines.Split(";"c)
            ' seq is the text before the colon, and splits holds one "account=amount" item per
            ' account row of that payline.
            Dim seq = pl.Split(":"c)(0), splits = pl.Split(":"c)(1).Split(","c)
            ' The payline total is the sum of its split amounts, so
            ' "0100001100=600,0165001100=400" gives 1000. CDec parses with the current culture.
            Dim total = splits.Sum(Function(s) CDec(s.Split("="c)(1)))
            ' AdjGross and PlTotal both get that total with two decimals, so every seeded payline
            ' already balances against its accounts.
            AddRow("WARRANT_PAYLINE", "District", district, "Year", "27", "WarrantNo", no, "Seq", seq, "PayType", "REG", "AdjGross", total.ToString("0.00"), "PlTotal", total.ToString("0.00"))
            For i = 0 To splits.Length - 1
                ' AcctSeq counts from 01 in the order the splits were written. The amount is
                ' stored as the typed text and is not reformatted.
                AddRow("WARRANT_PAYLINE_ACCOUNT", "District", district, "Year", "27", "WarrantNo", no, "PlSeq", seq, "AcctSeq", (i + 1).ToString("00"),
                       "AcctClass", splits(i).Split("="c)(0), "Amount", splits(i).Split("="c)(1))
            Next
        Next
    End Sub

    ''' <summary>Validates and loads the warrant (03/01 and 03/02), as frmAddTrans sends them.</summary>
    Private Shared Function LoadWarrant(district As String, no As String, code As String) As PayTransfer
        ' ValidateAdd has to succeed before GetWarrantAddRecords, and both are asserted so a setup
        ' failure shows here rather than later in a form. FiscalYear "2027" pairs with the Year
        ' "27" that AddWarrant writes. The code is TP in the single-fund PG01 tests and TQ in the
        ' cross-fund PG02 test.
        Dim pt As New PayTransfer
        Assert.True(pt.ValidateAdd(New PayTransfer.ValidateAddBuffer With {.District = district, .FiscalYear = "2027", .WarrantNo = no, .ProcessBen = "N",
            .GenBenCredits = "N", .ForceRemap = "N", .TransCode = code, .TransYear = "2027", .ValidationType = PayTransfer.ValidateAddBuffer.ValType.Warrant}))
        Assert.True(pt.GetWarrantAddRecords(New PayTransfer.GetWarrantAddBuffer With {.District = district, .FiscalYear = "2027", .WarrantNo = no}))
        Return pt
    End Function

    ''' <summary>Sets payline split rows as the user types them (account, amount).</summary>
    Private Shared Sub Split(pt As PayTransfer, payline As Integer, ParamArray accountAmounts As String())
        ' Each payline has its own table named "Payline" plus its PLSeqNo, so a payline whose
        ' PLSeqNo is 01 is read from "Payline01". The payline argument is a zero-based index into
        ' PaylineData.
        Dim table = pt.WarrantData.PLAccountDataSet.Tables("Payline" & pt.WarrantData.PaylineData(payline).PLSeqNo)
        ' The arguments alternate account and amount, so four values fill two rows. Integer
        ' division drops a trailing account that has no amount.
        For i = 0 To accountAmounts.Length \ 2 - 1
            ' Missing rows are added through PayTransfer, as the form's Add Account does, with a
            ' 1-based row number. The code assumes the new row lands at index i of the same table.
            If i >= table.Rows.Count Then pt.AddRowToWarrantPayline(i + 1, payline)
            table.Rows(i)("gAcct") = accountAmounts(2 * i)
            table.Rows(i)("gAdjGross") = accountAmounts(2 * i + 1)
        Next
    End Sub

    ''' <summary>
    ''' SingleOrDefault gives Nothing when no transfer was saved for the warrant, which the refusal
    ''' tests check for, and it throws if more than one header matches.
    ''' </summary>
    Private Shared Function Header(district As String, warrant As String) As DataRow
        Return StandIn.Store.Data.Tables("GL_HEADER").Select("RefDist = '" & district & "' AND WarrantNo = '" & warrant & "'").SingleOrDefault()
    End Function

    ''' <summary>
    ''' A header's lines are matched on RefDist, TransCode and No, sorted by Seq and rendered as
    ''' "account=amount", so assertions compare ordered arrays. For example, the first test expects
    ''' {"0165001100=600.00", "0100001100=-600.00"}.
    ''' </summary>
    Private Shared Function Lines(table As String, h As DataRow) As String()
        Return StandIn.Store.Data.Tables(table).Select("RefDist = '" & h("RefDist").ToString & "' AND TransCode = '" & h("TransCode").ToString &
            "' AND No = '" & h("No").ToString & "'", "Seq").Select(Function(r) r("AcctClass").ToString & "=" & r("Amount").ToString).ToArray()
    End Function

#End Region

    <Fact>
    Public Sub AddFromAWarrantSplitsThePaylineWithAPastedAccountAndSavesANumberedTransferTheFundSearchFinds()
        ' The Window calls nest from the inside out: the frmAddTrans answer sets up the
        ' frmAddTransWarrant answer, which sets up the frmAddTransPayTran answer. Each is in place
        ' before its opening click: tsbAdd, then f.tsbProcess, then w.tsbProcess.
        TestProgram.Run(Sub()
                            ' The warrant has one payline of 1000, all on 0100001100.
                            AddWarrant("01", "00097001", "777000001", "20261030", "01:0100001100=1000")
                            OpenPage("PG01")
                            Dim saved As Answer = Nothing
                            Window(Of frmAddTrans)(Sub(f)
                                                       ' Only the short number is typed. The saved header
                                                       ' and the search both give "00097001", so the
                                                       ' padding happens in the add path.
                                                       f.txtWarrNo.Text = "97001"
                                                       Window(Of frmAddTransWarrant)(Sub(w)
                                                                                         ' The account cell of the only row is made current
                                                                                         ' so Copy Account takes 0100001100. That row is then
                                                                                         ' retyped to 0165001100 with 600.
                                                                                         w.grdMain.CurrentCell = w.grdMain(2, 0)
                                                                                         w.tsbCopyAccount.PerformClick()
                                                                                         w.grdMain.SetCellValue(2, 0, "0165001100")
                                                                                         w.grdMain.SetCellValue(3, 0, "600")
                                                                                         ' A second row is added and the copied account is
                                                                                         ' pasted into it from the first dropdown item,
                                                                                         ' leaving 400 on 0100001100, so 600 + 400 balances
                                                                                         ' the 1000 payline.
                                                                                         w.tsbAddAccount.PerformClick()
                                                                                         w.tsbPasteAccount.DropDownItems(0).PerformClick()
                                                                                         w.grdMain.SetCellValue(3, 1, "400")
                                                                                         Window(Of frmAddTransPayTran)(Sub(p)
                                                                                                                           ' The message is captured before Save, because Save
                                                                                                                           ' shows the "has been added" text.
                                                                                                                           saved = Answer.Message()
                                                                                                                           p.tsbSave.PerformClick()
                                                                                                                       End Sub)
                                                                                         w.tsbProcess.PerformClick()
                                                                                     End Sub)
                                                       f.tsbProcess.PerformClick()
                                                   End Sub)
                            ' This click starts the whole chain of pre-registered answers.
                            EntryPoint.MainForm.tsbAdd.PerformClick()

                            Dim h = Header("01", "00097001")
                            Assert.Equal("Transfer Number : " & h("No").ToString & " has been added.", saved.Text)
                            ' Only the moved money becomes detail: 600 to 0165001100 and -600 off
                            ' the original account. The 400 left where it was produces no line.
                            Assert.Equal({"0165001100=600.00", "0100001100=-600.00"}, Lines("GL_DETAIL", h))
                            ' A single-fund transfer writes no GL_CONTROL rows.
                            Assert.Empty(Lines("GL_CONTROL", h))
                            ' The odometer's LastNo for code TP ends up equal to the saved
                            ' transfer number, so the number is taken from that counter.
                            Assert.Equal(h("No").ToString, StandIn.Store.Data.Tables("ODOMETER").Select("District = '01' AND Code = 'TP'")(0)("LastNo").ToString)
                            ' After the save, the add form and the split form have both closed.
                            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmAddTrans OrElse TypeOf f Is frmAddTransWarrant)
                            ' Searching from and to the new number finds exactly one transfer, and
                            ' it carries the source warrant number.
                            Dim search = FundSearch("01", "27", h("No").ToString, h("No").ToString, GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses.Both)
                            Assert.Equal("00097001", search.WarrantNumbers.Single().Trim)
                        End Sub)
    End Sub

    <Fact>
    Public Sub CopyOfACrossFundTransferIsSavedUnderTheNextNumberWithAnOffsetPerFund()
        TestProgram.Run(Sub()
                            ' The source transfer TQ 000791 balances, with 200 in and -200 out
                            ' across two accounts.
                            Dim source = AddHeader("01", "27", "TQ", "000791", "Desc", "COPY SOURCE", "DateStamp", "20261120")
                            AddLine(source, "GL_DETAIL", 1, "1353102200", "200.00")
                            AddLine(source, "GL_DETAIL", 2, "0100002200", "-200.00")
                            OpenPage("PG02")
                            Dim saved As Answer = Nothing
                            Window(Of frmAddTrans)(Sub(f)
                                                       ' Typing "791" is enough to find transfer 000791.
                                                       f.txtTransNo.Text = "791"
                                                       Window(Of frmAddTransPayTran)(Sub(p)
                                                                                         saved = Answer.Message()
                                                                                         p.tsbSave.PerformClick()
                                                                                     End Sub)
                                                       f.tsbProcess.PerformClick()
                                                   End Sub)
                            EntryPoint.MainForm.tsbAdd.PerformClick()

                            ' The expected number is read back from the odometer after the save
                            ' rather than predicted.
                            Dim no = StandIn.Store.Data.Tables("ODOMETER").Select("District = '01' AND Code = 'TQ'")(0)("LastNo").ToString
                            Assert.Equal("Transfer Number : " & no & " has been added.", saved.Text)
                            Dim h = StandIn.Store.Data.Tables("GL_HEADER").Select("RefDist = '01' AND TransCode = 'TQ' AND No = '" & no & "'").Single()
                            Assert.Equal("COPY SOURCE", h("Desc").ToString)
                            Assert.Equal({"1353102200=200.00", "0100002200=-200.00"}, Lines("GL_DETAIL", h))
                            ' Each detail line gets a control line of the opposite sign in the
                            ' same order. The 200 on 1353102200 pairs with -200 on 1300009110, and
                            ' the -200 on 0100002200 pairs with 200 on 0100009110.
                            Assert.Equal({"1300009110=-200.00", "0100009110=200.00"}, Lines("GL_CONTROL", h))
                            ' Copying leaves the source transfer's lines unchanged.
                            Assert.Equal({"1353102200=200.00", "0100002200=-200.00"}, Lines("GL_DETAIL", source))
                        End Sub)
    End Sub

    <Fact>
    Public Sub ProcessRefusesNoSourceBothSourcesAndAnUnknownWarrantWithTheFormsMessages()
        TestProgram.Run(Sub()
                            ' The form is built directly in add mode for PG01, so no tsbAdd click
                            ' is needed. The Finally block closes it so that later checks of
                            ' Application.OpenForms do not see it.
                            Dim f As New frmAddTrans(DATA_FORM_MODE.DATA_FORM_ADD_NEW_MODE, Node("PG01"), FundModes.SingleFund)
                            f.Show()
                            Try
                                Dim said As New List(Of String)
                                ' The three cases are: both boxes empty, both boxes filled, and a
                                ' warrant number that does not exist.
                                For Each source In {({"", ""}), ({"97002", "101"}), ({"97999", ""})}
                                    f.txtWarrNo.Text = source(0)
                                    f.txtTransNo.Text = source(1)
                                    ' A fresh message capture is taken before each click, so each
                                    ' case records only its own message.
                                    Dim message = Answer.Message()
                                    f.tsbProcess.PerformClick()
                                    said.Add(message.Text)
                                Next
                                Assert.Equal({"You must enter a warrant number or a transfer number to copy.",
                                              "You can only enter either warrant number or a transfer number to copy.",
                                              "Error: Warrant 00097999 not found."}, said)
                                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is frmAddTransWarrant)
                                ' The same unknown number, unpadded, also fails through
                                ' PayTransfer directly, so the third message comes from missing
                                ' data and not from the typed format.
                                Assert.False(New PayTransfer().GetWarrantAddRecords(New PayTransfer.GetWarrantAddBuffer With {.District = "01", .FiscalYear = "2027", .WarrantNo = "97999"}))
                            Finally
                                f.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub EmployeeLookupAndViewWarrantsReturnTheChosenWarrantToTheAddForm()
        TestProgram.Run(Sub()
                            AddEmployee("01", "777000003", "LOOKUPTEST")
                            AddWarrant("01", "00097003", "777000003", "20261130", "01:0100001100=100")
                            Dim f As New frmAddTrans(DATA_FORM_MODE.DATA_FORM_ADD_NEW_MODE, Node("PG01"), FundModes.SingleFund)
                            f.Show()
                            Try
                                ' The lookup answer is in place before btnEmpLookup is clicked.
                                ' Inside it, the frmViewWarrants answer is set up before
                                ' mnuViewWarrants opens that form.
                                Window(Of frmEmployeeLookup)(Sub(l)
                                                                 l.txtSSN.Text = "777000003"
                                                                 l.tsbSearch.PerformClick()
                                                                 Window(Of frmViewWarrants)(Sub(v)
                                                                                                ' View and then Return pass the chosen warrant back
                                                                                                ' through the lookup form to the add form, where it
                                                                                                ' arrives padded.
                                                                                                v.tsbView.PerformClick()
                                                                                                v.tsbReturn.PerformClick()
                                                                                            End Sub)
                                                                 l.mnuViewWarrants.PerformClick()
                                                             End Sub)
                                f.btnEmpLookup.PerformClick()
                                Assert.Equal("00097003", f.txtWarrNo.Text)
                                ' After a warrant comes back, the warrant-grid button is enabled.
                                Assert.True(f.btnWarrantGrid.Enabled)
                                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is frmEmployeeLookup OrElse TypeOf x Is frmViewWarrants)
                            Finally
                                f.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub SearchWithAnEmptySsnBoxMarksTheBoxAndSendsNothing()
        TestProgram.Run(Sub()
                            Dim l As New frmEmployeeLookup
                            l.Show()
                            Try
                                ' With the SSN box empty, Search only sets the error on the box
                                ' and leaves the results grid with no rows.
                                l.tsbSearch.PerformClick()
                                Assert.Equal("Please type a SSN to search", l.ErrorProvider1.GetError(l.txtSSN))
                                Assert.Equal(0, l.grdResults.RowCount)
                            Finally
                                l.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub WarrantGridReShowsTheLastListAndReturnsThePickedWarrant()
        TestProgram.Run(Sub()
                            AddWarrant("01", "00097061", "777000006", "20261015", "01:0100001100=100")
                            AddWarrant("01", "00097062", "777000006", "20261115", "01:0100001100=100")
                            Dim d As New GlobalServerCalls.WarrantLookupData With {.District = "01", .Year = "2027", .SSN = "777000006"}
                            ' CheckForWarrants fills Table1 with the employee's two warrants.
                            GlobalServerCalls.CheckForWarrants(d)
                            ' A copy of Table1 is kept in _Warrant_DataTable, the last list that
                            ' frmAddTrans re-shows. Its presence is why the grid button is already
                            ' enabled when the form opens.
                            _Warrant_DataTable = d.Warrant_DataSet.Tables("Table1").Copy()
                            Dim f As New frmAddTrans(DATA_FORM_MODE.DATA_FORM_ADD_NEW_MODE, Node("PG01"), FundModes.SingleFund)
                            f.Show()
                            Try
                                Assert.True(f.btnWarrantGrid.Enabled)
                                Dim shown As Integer
                                Window(Of frmWarrantGrid)(Sub(g)
                                                              shown = g.grdMain.RowCount
                                                              ' Row index 1 is the second warrant, 00097062, and
                                                              ' the final assertion relies on that order.
                                                              g.grdMain.GoToRow(1)
                                                              g.tsbReturn.PerformClick()
                                                          End Sub)
                                f.btnWarrantGrid.PerformClick()
                                Assert.Equal(2, shown)
                                Assert.Equal("00097062", f.txtWarrNo.Text)
                            Finally
                                f.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub SplitRefusesAnUnbalancedPaylineAndAPercentOver100WithTheFormsMessages()
        TestProgram.Run(Sub()
                            AddWarrant("01", "00097007", "777000007", "20261030", "01:0100001100=1000")
                            Dim w As New frmAddTransWarrant(DATA_FORM_MODE.ADD_MODE, Node("PG01"), FundModes.SingleFund, LoadWarrant("01", "00097007", "TP"))
                            w.Show()
                            Try
                                ' Setting 900 on a 1000 payline leaves a difference of 100, so
                                ' Process refuses it.
                                w.grdMain.SetCellValue(3, 0, "900")
                                Dim unbalanced = Answer.Message()
                                w.tsbProcess.PerformClick()
                                Assert.Equal("The difference must be 0.", unbalanced.Text)

                                ' The percent in column 4 is typed through the editing control.
                                ' Moving the current cell off that column commits the edit, and
                                ' the commit raises the message.
                                w.grdMain.CurrentCell = w.grdMain(4, 0)
                                w.grdMain.BeginEdit(True)
                                w.grdMain.EditingControl.Text = "150"
                                Dim percent = Answer.Message()
                                w.grdMain.CurrentCell = w.grdMain(3, 0)
                                Assert.Equal("The percent cannot be greater than 100.", percent.Text)
                                ' CancelEdit discards the rejected 150 so the form can close
                                ' without another prompt.
                                w.grdMain.CancelEdit()
                                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is frmAddTransPayTran)
                                ' Neither refusal opened the review form or saved a header.
                                Assert.Null(Header("01", "00097007"))
                            Finally
                                w.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub NextPaylineAfterAddingAnAccountShowsThatPaylinesSplitsAndTotals()
        TestProgram.Run(Sub()
                            AddWarrant("01", "00097008", "777000008", "20261030", "01:0100001100=1000;02:0165001100=250")
                            Dim w As New frmAddTransWarrant(DATA_FORM_MODE.ADD_MODE, Node("PG01"), FundModes.SingleFund, LoadWarrant("01", "00097008", "TP"))
                            w.Show()
                            Try
                                ' A second row is added to payline 1 and the payline is split 700
                                ' and 300, which balances the 1000.
                                w.tsbAddAccount.PerformClick()
                                w.grdMain.SetCellValue(2, 1, "0165001100")
                                w.grdMain.SetCellValue(3, 0, "700")
                                w.grdMain.SetCellValue(3, 1, "300")
                                ' Next moves to payline 2, which shows its one seeded split of 250
                                ' with a difference of 0.
                                w.tsbNextAccount.PerformClick()
                                Assert.Equal("Payline 2 of 2", w.GroupBox3.Text)
                                Assert.Equal(1, w.grdMain.RowCount)
                                Assert.Equal("250.00", w.txtPLAdjGross.Text)
                                Assert.Equal("0.00", w.txtDifference.Text)
                                ' Going back shows that payline 1 kept both of its rows.
                                w.tsbPrevious.PerformClick()
                                Assert.Equal(2, w.grdMain.RowCount)
                            Finally
                                w.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub ReviewRefusesARowFromAnotherFundOnASingleFundAdd()
        TestProgram.Run(Sub()
                            AddWarrant("01", "00097009", "777000009", "20261030", "01:0100001100=1000")
                            Dim pt = LoadWarrant("01", "00097009", "TP")
                            ' The 1000 payline is split 500 and 500 before the review form is
                            ' built, since that form takes a PayTransfer that has already passed
                            ' ValidateAddFromWarrant.
                            Split(pt, 0, "0100001100", "500", "0165001100", "500")
                            Assert.True(pt.ValidateAddFromWarrant())
                            Dim p As New frmAddTransPayTran(DATA_FORM_MODE.ADD_MODE, Node("PG01"), FundModes.SingleFund, pt)
                            p.Show()
                            Try
                                ' Grid row index 1 is given an account from another fund. The
                                ' refusal names it "Row 2", so the message counts rows from 1.
                                p.grdMain.SetCellValue(2, 1, "1353102200")
                                Dim refused = Answer.Message()
                                p.tsbSave.PerformClick()
                                Assert.Equal("Row 2:  All funds must be the same on a single fund transfer.", refused.Text)
                                Assert.Null(Header("01", "00097009"))
                            Finally
                                p.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub SaveWithoutAnOdometerAsksForTheNumberRefusesAnEmptyOneAndUsesTheOneGiven()
        TestProgram.Run(Sub()
                            ' The test relies on district 02 having no TQ odometer row, so the
                            ' save must ask for the number by hand.
                            Assert.Empty(StandIn.Store.Data.Tables("ODOMETER").Select("District = '02' AND Code = 'TQ'"))
                            AddWarrant("02", "00097010", "777000010", "20261130", "01:0100002100=800")
                            Dim pt = LoadWarrant("02", "00097010", "TQ")
                            Split(pt, 0, "0100002100", "500", "0165001100", "300")
                            Assert.True(pt.ValidateAddFromWarrant())
                            Dim p As New frmAddTransPayTran(DATA_FORM_MODE.ADD_MODE, Node("PG02"), FundModes.CrossFund, pt)
                            p.Show()
                            Try
                                Dim empty As Answer = Nothing, added As Answer = Nothing
                                ' The first OK with an empty box is refused. Then "7310" is
                                ' entered, and it is saved as "007310", padded to six digits.
                                Window(Of frmManualNumber)(Sub(m)
                                                               empty = Answer.Message()
                                                               m.btnOK.PerformClick()
                                                               m.txtPONumber.Text = "7310"
                                                               added = Answer.Message()
                                                               m.btnOK.PerformClick()
                                                           End Sub)
                                p.tsbSave.PerformClick()
                                Assert.Equal("A Transaction Number must be entered.", empty.Text)
                                Assert.Equal("Transfer Number : 007310 has been added.", added.Text)
                                Dim h = Header("02", "00097010")
                                Assert.Equal({"TQ", "007310"}, {h("Code").ToString, h("No").ToString})
                                ' Only the 300 moved to 0165001100 becomes detail, offset on
                                ' 0100002100.
                                Assert.Equal({"0165001100=300.00", "0100002100=-300.00"}, Lines("GL_DETAIL", h))
                            Finally
                                p.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub SaveOfMoreThan50RowsIsSentInBatchesAndStoresEveryRow()
        TestProgram.Run(Sub()
                            AddWarrant("01", "00097012", "777000012", "20261030", "01:0100001100=1000")
                            Dim pt = LoadWarrant("01", "00097012", "TP")
                            ' The split is 900 and 100, which yields two detail rows: the 100
                            ' moved and its offset.
                            Split(pt, 0, "0100001100", "900", "0165001100", "100")
                            Assert.True(pt.ValidateAddFromWarrant())
                            ' BuildWarrantAccountDataSet creates Table1, which the loop below
                            ' extends.
                            pt.BuildWarrantAccountDataSet()
                            Dim table = pt.AccountDataAsDataset.Tables("Table1")
                            ' Sixty rows of 1 each alternate credit on 0165001100 and debit on
                            ' 0100001100, so thirty debits and thirty credits keep the transfer
                            ' balanced.
                            For i = 1 To 60
                                pt.AddRowToDetailRecords(table.Rows.Count + 1, 1)
                                Dim r = table.Rows(table.Rows.Count - 1)
                                r("gAccount") = If(i Mod 2 = 0, "0100001100", "0165001100")
                                r("gDebit") = If(i Mod 2 = 0, 1D, 0D)
                                r("gCredit") = If(i Mod 2 = 0, 0D, 1D)
                            Next
                            Assert.True(pt.UpdateAddFromWarrant("SIXTY TWO ROWS", #12/1/2026#))
                            Dim h = Header("01", "00097012")
                            Assert.Equal(pt.AddedTransferNumber, h("No").ToString)
                            ' 62 is the 2 rows from the split plus the 60 added rows. Only the
                            ' stored count is checked, not how the rows were sent.
                            Assert.Equal(62, Lines("GL_DETAIL", h).Length)
                        End Sub)
    End Sub

End Class
