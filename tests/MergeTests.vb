Imports System.Windows.Forms
Imports LORRALIN

''' <summary>
''' Merge pages PG03/PG04: uctlMerge validates through MergeTransfer ("N"), frmMerge saves
''' ("Y"). Each test merges transfers of its own in district 02 (numbers 7xx).
''' </summary>
Public Class MergeTests

    ''' <summary>Adds an unapproved transfer with lines "T|O:account:amount" to the store.</summary>
    Private Shared Sub AddTransfer(code As String, no As String, ParamArray lines As String())
        TestProgram.Run(Sub()
                            Dim h = AddHeader("02", "27", code, no, "Desc", "TEST " & no, "DateStamp", "20261201", "AppDate", "")
                            ' Line numbers start at 1 in argument order. An "O" prefix sends the
                            ' line to GL_CONTROL and anything else to GL_DETAIL; for example,
                            ' "O:0100009110:-5.00" becomes a GL_CONTROL line.
                            For i = 0 To lines.Length - 1
                                Dim part = lines(i).Split(":"c)
                                AddLine(h, If(part(0) = "O", "GL_CONTROL", "GL_DETAIL"), i + 1, part(1), part(2), "Desc", "LINE " & no)
                            Next
                        End Sub)
    End Sub

    Private Shared Function Stored(table As String, filter As String) As DataRow()
        Return StandIn.Store.Data.Tables(table).Select(filter)
    End Function

    ''' <summary>Runs action on the UI thread while a timer answers what it opens: message boxes are
    ''' closed and their texts returned; frmManualNumber gets manualNumber and OK.</summary>
    Private Shared Function Answering(action As Action, Optional manualNumber As String = Nothing) As List(Of String)
        ' Each visible form is handed to the handler every 100 ms. Message boxes are closed with
        ' OK after their text is recorded, so the list keeps the order in which boxes appeared.
        Return TestProgram.Run(Function() WhileAnswering(action, Function(x) x.Visible,
                                                         Sub(f, texts)
                                                             If IsMessageBox(f) Then
                                                                 texts.Add(MessageBoxText(f))
                                                                 f.DialogResult = DialogResult.OK
                                                             ElseIf TypeOf f Is frmManualNumber Then
                                                                 DirectCast(f, frmManualNumber).txtPONumber.Text = manualNumber
                                                                 DirectCast(f, frmManualNumber).btnOK.PerformClick()
                                                             End If
                                                         End Sub, interval:=100))
    End Function

    ''' <summary>Opens the merge page from the main window's tree, clears and fills it as a user does and
    ''' presses Add; returns the frmMerge it opens.</summary>
    Private Shared Function OpenMerge(mode As FundModes, summary As String, ParamArray numbers As String()) As frmMerge
        Return TestProgram.Run(Function()
                                   ' SingleFund opens PG03 and uses ctlSingleMerge; any other mode
                                   ' opens PG04 and uses ctlCrossMerge.
                                   OpenNode(If(mode = FundModes.SingleFund, "PG03", "PG04"))
                                   Dim page As uctlMerge = If(mode = FundModes.SingleFund, EntryPoint.MainForm.ctlSingleMerge, EntryPoint.MainForm.ctlCrossMerge)
                                   EntryPoint.MainForm.tsbClearSelection.PerformClick()
                                   page.cboDistrict.SelectedValue = "02"
                                   page.cboSummType.SelectedValue = summary
                                   For i = 0 To numbers.Length - 1
                                       ' Boxes txtTranNum1, txtTranNum2 and so on are found by
                                       ' name anywhere under the page. Index (0) throws if more
                                       ' numbers are given than there are boxes.
                                       page.Controls.Find("txtTranNum" & (i + 1), True)(0).Text = numbers(i)
                                   Next
                                   ' Add must raise no message box. The newest open frmMerge is
                                   ' then taken as the one it opened.
                                   Assert.Empty(Answering(Sub() EntryPoint.MainForm.tsbAdd.PerformClick()))
                                   Return Application.OpenForms.OfType(Of frmMerge)().Last()
                               End Function)
    End Function

    <Fact>
    Public Sub MergeFromThePagePostsOneTransferWithTheSummedLinesAndTheSearchFindsIt()
        AddTransfer("TP", "000711", "T:0100001100:40.00", "T:0100002100:-40.00")
        AddTransfer("TP", "000712", "T:0100001100:60.00", "T:0100002200:-60.00")
        ' The merged transfer is expected to take the odometer's LastNo plus one, padded to six
        ' digits; a LastNo of 5 would give "000006".
        Dim expected = (CInt(Stored("ODOMETER", "District = '02' AND Year = '27' AND Code = 'TP'")(0)("LastNo")) + 1).ToString("000000")

        Dim form = OpenMerge(FundModes.SingleFund, "S", "711", "712")
        ' Summary "S" combines equal accounts: 0100001100 appears in both transfers (40.00 and
        ' 60.00), so the four lines become three.
        Assert.Equal(3, TestProgram.Run(Function() form.grdMain.Rows.Count))
        Assert.Equal(String.Format("{0:C}", 100), TestProgram.Run(Function() form.txtTotalDebits.Text))
        ' The only message on save is the new transfer number.
        Assert.Equal({expected}, Answering(Sub() form.tsbSave.PerformClick()))

        Dim lines = Stored("GL_DETAIL", "RefDist = '02' AND TransCode = 'TP' AND No = '" & expected & "'")
        Assert.Equal({"0100001100 100.00", "0100002100 -40.00", "0100002200 -60.00"}, lines.Select(Function(l) l("AcctClass") & " " & l("Amount")))
        ' Both source headers record the new number in MergedInto.
        Assert.Equal(2, Stored("GL_HEADER", "RefDist = '02' AND MergedInto = '" & expected & "'").Length)
        ' Searching unapproved transfers from the new number up to 000799 finds the merge but not
        ' source 000711, so merged sources drop out of the search.
        Dim search = TestProgram.Run(Function() FundSearch("02", "27", expected, "000799", GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses.Unapproved))
        Assert.Contains(expected, search.Records.Select(Function(r) r.No))
        Assert.DoesNotContain("000711", search.Records.Select(Function(r) r.No))
    End Sub

    <Fact>
    Public Sub SaveRefusesUnbalancedLinesAndAsksForANumberWhereTheOdometerHasNone()
        AddTransfer("TP", "000741", "T:0100003101:5.00", "O:0100009110:-5.00")
        AddTransfer("TP", "000742", "T:0100001100:10.00", "T:0100002100:-10.00")
        ' Only T lines are checked for balance. 000741's detail of 5.00 plus 000742's 10.00 and
        ' -10.00 leave 5.00 unbalanced, since 000741's -5.00 is an offset line.
        Dim unbalanced = OpenMerge(FundModes.SingleFund, "D", "741", "742")
        Assert.Equal({"Debits and Credits must balance."}, Answering(Sub() unbalanced.tsbSave.PerformClick()))
        Assert.True(TestProgram.Run(Function() unbalanced.Visible))
        ' A refused save leaves the form open and the source header unmerged, with MergedInto
        ' still empty.
        Assert.Equal("", Stored("GL_HEADER", "RefDist = '02' AND No = '000741'")(0)("MergedInto").ToString)
        TestProgram.Run(Sub() unbalanced.Close())

        AddTransfer("TQ", "000743", "T:1153102200:10.00", "T:0100002100:-10.00", "O:0100009110:10.00", "O:1100009110:-10.00")
        AddTransfer("TQ", "000744", "T:1153102200:20.00", "T:0100002100:-20.00", "O:0100009110:20.00", "O:1100009110:-20.00")
        ' District 02 has no TQ odometer row, which is why the save asks for a manual number;
        ' "745" comes back padded as "000745".
        Assert.Empty(Stored("ODOMETER", "District = '02' AND Code = 'TQ'"))
        Dim form = OpenMerge(FundModes.CrossFund, "D", "743", "744")
        Assert.Equal({"000745"}, Answering(Sub() form.tsbSave.PerformClick(), "745"))
        ' Under summary "D", the two offsets of each source stay separate lines, so 2 + 2 = 4.
        Assert.Equal(4, Stored("GL_CONTROL", "RefDist = '02' AND TransCode = 'TQ' AND No = '000745'").Length)
    End Sub

End Class
