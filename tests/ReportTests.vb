Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports LORRALIN
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The PG06 report TP0100 through ReportLauncher, and a report request on another program's
''' command line through ExternalReportRequestManager, with the job server's selection and the
''' form's rules they rest on.
''' </summary>
Public Class ReportTests

#Region " Helpers "

    ''' <summary>Opens the report the way frmMain's PG06 node does (call on the UI thread).</summary>
    Private Shared Function OpenFromNode() As frmTP0100
        Dim node As LinkNode = ListedNode("PG06")
        ' The request is built as the PG06 node builds it, with RepName taken from the node's task
        ' name, trimmed.
        Dim req As New ReportRequest With {.Caller = EntryPoint.MainForm, .IsExternal = False, .ModID = "PG06", .RepName = node.ModuleTaskName.Trim}
        ReportLauncher.LaunchReport(EntryPoint.MainForm, node, req)
        ' The form is found by the request key in the launched-reports dictionary, so
        ' ReportRequest equality decides the match. The cast throws if that entry is not a
        ' frmTP0100.
        Return DirectCast(ReportLauncher.CurrLaunchedReportsDictionary.First(Function(kv) kv.Key.Equals(req)).Value, frmTP0100)
    End Function

    Private Shared Function Status(frm As Form) As String
        ' Takes item 0 of the first StatusStrip on the form that has any items.
        Return frm.Controls.OfType(Of StatusStrip)().First(Function(s) s.Items.Count > 0).Items(0).Text
    End Function

    ''' <summary>"dist code number" of each transfer in the job's report file.</summary>
    Private Shared Function Listed(jobNo As String) As String()
        ' Output is a path relative to the store's data folder. Only lines starting "TRANSFER "
        ' count, and fields 4, 1 and 2 of each are rearranged into "dist code number".
        Dim job As DataRow = StandIn.Store.Data.Tables("JOB").Select("JobNo = '" & jobNo & "'").Single()
        ' Sorting makes the comparison with Stored ignore the order in which the report lists
        ' transfers.
        Return File.ReadAllLines(Path.Combine(StandIn.Store.DataFolder(), job("Output").ToString())).
            Where(Function(l) l.StartsWith("TRANSFER ")).Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).
            Select(Function(p) p(4) & " " & p(1) & " " & p(2)).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>The store's year-27 transfers matching filter, as Listed gives them.</summary>
    Private Shared Function Stored(filter As String) As String()
        ' Builds the same "dist code number" strings, sorted the same way, so the result can be
        ' compared directly with Listed.
        Return StandIn.Store.Data.Tables("GL_HEADER").Select("RefYear = '27' AND " & filter).
            Select(Function(r) r("RefDist").ToString() & " " & r("TransCode").ToString() & " " & r("No").ToString()).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>Runs f on the UI thread, closing each modal dialog it opens; gives the dialogs' texts.</summary>
    Private Shared Function DialogsOf(f As Action) As List(Of String)
        ' Only modal forms are answered. A job script viewer contributes its caption and script
        ' text, any other dialog its message text, and each one is closed so the action can go on.
        Return WhileAnswering(f, Function(x) x.Modal,
                              Sub(d, seen)
                                  Dim viewer As frmJobScriptViewer = TryCast(d, frmJobScriptViewer)
                                  seen.Add(If(viewer IsNot Nothing, viewer.Text & vbLf & viewer.txtJobScript.Text, MessageBoxText(d)))
                                  d.Close()
                              End Sub)
    End Function

    ''' <summary>Makes the command-line dictionary as EntryPoint.main does for args, runs f, puts it back.</summary>
    Private Shared Sub WithCommandLine(args As String(), f As Action)
        Dim before As Dictionary(Of String, String) = TELTANORGlobal.CmdLineDictionary
        Try
            ' The dictionary is replaced only when the joined arguments parse. The Finally puts
            ' back the previous dictionary either way, so other tests see the original command
            ' line.
            If TELTANORGlobal.ParseCmdLineString(Join(args, " ")) Then TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs
            f()
        Finally
            TELTANORGlobal.CmdLineDictionary = before
        End Try
    End Sub

#End Region

    <Fact>
    Public Sub ReportNodeSubmitsADateRangeAndTheJobListsExactlyTheMatchingTransfers()
        TestProgram.Run(Sub()
                            Dim frm As frmTP0100 = OpenFromNode()
                            Try
                                Assert.True(frm.TabControl1.TabPages.Contains(frm.TabPage2))  ' PAYADMIN's TPRQST district access is 2
                                frm.txtTransCode.Text = "TP"
                                frm.dtpStartDate.Value = #11/1/2026#
                                frm.dtpEndDate.Value = #11/30/2026#
                                ' Report type "3" with a date range: the listing must equal the
                                ' district 01 TP transfers whose yyyymmdd DateStamp lies in
                                ' November 2026, compared as text.
                                frm.cmbReportType.SelectedValue = "3"
                                frm.tsmSubmitJob.PerformClick()

                                Dim jobNo As String = frm.CurrReportRequestResponse.JobNumber
                                Assert.Equal("Report request processed successfully. Job No: " & jobNo, Status(frm))
                                Assert.Equal(Stored("RefDist = '01' AND TransCode = 'TP' AND DateStamp >= '20261101' AND DateStamp <= '20261130'"), Listed(jobNo))
                            Finally
                                frm.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub TransferRangeJobListsItsTransfersAndTheViewedScriptHoldsOnlyThatJob()
        TestProgram.Run(Sub()
                            Dim frm As frmTP0100 = OpenFromNode()
                            Try
                                frm.txtTransCode.Text = "TP"
                                frm.cmbReportType.SelectedValue = "2"
                                frm.txtTranNoFrom.Text = "100" : frm.txtTranNoTo.Text = "101"
                                frm.tsmSubmitJob.PerformClick()
                                ' A first job is submitted so the script check can show that an
                                ' earlier job is left out.
                                Dim firstJob As String = frm.CurrReportRequestResponse.JobNumber
                                frm.txtTranNoFrom.Text = "102" : frm.txtTranNoTo.Text = "103"
                                frm.tsmSubmitJob.PerformClick()
                                Dim jobNo As String = frm.CurrReportRequestResponse.JobNumber

                                ' For report type "2", the expected set also requires AppDate to
                                ' be null or empty, so only unapproved transfers in 000102–000103
                                ' are listed.
                                Assert.Equal(Stored("RefDist = '01' AND TransCode = 'TP' AND No >= '000102' AND No <= '000103' AND (AppDate IS NULL OR AppDate = '')"), Listed(jobNo))
                                Dim shown As String = DialogsOf(Sub() frm.tsmViewJobScript.PerformClick()).Single()
                                Assert.StartsWith("Job script for last job launched (" & jobNo & ")", shown)
                                Assert.Contains("TRANSFERS 000102-000103", shown)
                                ' The viewer holds only the last job launched; the first job's
                                ' number must not appear.
                                Assert.DoesNotContain(firstJob, shown)
                            Finally
                                frm.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub BadSelectionsGiveTheFormsOwnMessagesAndSubmitNoJob()
        TestProgram.Run(Sub()
                            Dim frm As frmTP0100 = OpenFromNode()
                            Try
                                ' Counting the jobs before and after proves that none of the
                                ' refused submits created one.
                                Dim jobs As Integer = StandIn.Store.Data.Tables("JOB").Rows.Count
                                Dim shown As List(Of String) = DialogsOf(
                                    Sub()
                                        frm.TabControl1.SelectedTab = frm.TabPage2
                                        ' Each submit stops at the first failing rule: no
                                        ' district, then code ZZ, then 300 to 25, then an end date
                                        ' in July 2027. That gives exactly one message per submit,
                                        ' in order.
                                        frm.btnRemoveAll.PerformClick()
                                        frm.tsmSubmitJob.PerformClick()
                                        ' Re-adds the logon district so the later submits get past
                                        ' the district rule.
                                        frm.btnLogonDist.PerformClick()
                                        frm.txtTransCode.Text = "ZZ" : frm.tsmSubmitJob.PerformClick()
                                        frm.txtTransCode.Text = "TQ" : frm.txtTranNoFrom.Text = "300" : frm.txtTranNoTo.Text = "25" : frm.tsmSubmitJob.PerformClick()
                                        ' Clearing the start number lets the range rule pass with
                                        ' To still 25, so only the date is left to fail.
                                        frm.txtTranNoFrom.Text = "" : frm.dtpEndDate.Value = #7/1/2027# : frm.tsmSubmitJob.PerformClick()
                                    End Sub)

                                Assert.Equal({"At least one district has to be selected.", "Valid Trans Codes are TP or TQ.",
                                              "The Transfer# end range cannot be less than the start of the range.", "Invalid date for this fiscal year."}, shown)
                                Assert.Equal(jobs, StandIn.Store.Data.Tables("JOB").Rows.Count)
                            Finally
                                frm.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub SavedPresetIsRetrievedWithItsSelectedDistricts()
        TestProgram.Run(Sub()
                            Dim frm As frmTP0100 = OpenFromNode()
                            Try
                                frm.txtReportTitle.Text = "Cross fund preset"
                                frm.txtTransCode.Text = "TQ"
                                frm.txtTranNoFrom.Text = "200"
                                frm.TabControl1.SelectedTab = frm.TabPage2
                                frm.btnMoveAll.PerformClick()
                                frm.tsmSaveReportPreset.PerformClick()
                                Assert.Equal("Preset TP0100 saved", Status(frm))
                                frm.tsmClearScreen.PerformClick()
                                ' Clear leaves one district selected, so getting back both 01 and
                                ' 02 shows the preset restored the districts.
                                Assert.Equal(1, frm.lstToDist.Items.Count)

                                frm.tsmRetrieveReportPreset.PerformClick()
                                Assert.Equal("Cross fund preset", frm.txtReportTitle.Text)
                                Assert.Equal("TQ", frm.txtTransCode.Text)
                                Assert.Equal("200", frm.txtTranNoFrom.Text)
                                ' The first two characters of each list item are the district
                                ' code.
                                Assert.Equal({"01", "02"}, frm.lstToDist.Items.Cast(Of Object)().Select(Function(i) Left(i.ToString(), 2)))
                            Finally
                                frm.Close()
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub ReportNodeKeepsOneFormPerReportAndARequestWithoutAKnownNameOpensNone()
        TestProgram.Run(Sub()
                            Dim frm As frmTP0100 = OpenFromNode()
                            Try
                                ' Opening from the node again returns the same form instance, and
                                ' only one frmTP0100 is open.
                                Assert.Same(frm, OpenFromNode())
                                Assert.Single(Application.OpenForms.OfType(Of frmTP0100)())
                                ' A request with no name and one with an unlisted name both give
                                ' Nothing, so no form is created for them.
                                Assert.Null(ReportLauncher.GetReportForm(EntryPoint.MainForm, Nothing, New ReportRequest))
                                Assert.Null(ReportLauncher.GetReportForm(EntryPoint.MainForm, Nothing, New ReportRequest With {.RepName = "TP0999"}))
                            Finally
                                frm.Close()
                            End Try
                            ' Closing the form removes its entry from the launched-reports
                            ' dictionary.
                            Assert.Empty(ReportLauncher.CurrLaunchedReportsDictionary)
                        End Sub)
    End Sub

    <Fact>
    Public Sub CommandLineReportRequestOpensTheReportFormAloneAndSubmitsIt()
        ' The request runs on its own STA thread, where the form runs its own message loop. The
        ' timer is created on that thread, so it ticks inside that loop while
        ' ProcessExternalReportRequest blocks.
        TestProgram.EnsureStarted()
        ' "desc=Payroll" is followed by the bare token "transfers"; the form's info label shows
        ' "Payroll transfers", so the description spans both tokens.
        Dim args As String() = {"USER=PAYADMIN", "input-file=TP0100,", "desc=Payroll", "transfers"}
        Dim handled As Boolean, info As String = Nothing, shownStatus As String = Nothing, jobNo As String = Nothing
        Dim program As New Thread(Sub()
                                      ' The form runs its own message loop here, as on a command-line start.
                                      Dim user As New System.Windows.Forms.Timer With {.Interval = 100}
                                      AddHandler user.Tick, Sub()
                                                                ' Not InvokeRequired picks only the form created on
                                                                ' this thread, not one belonging to the main test
                                                                ' program.
                                                                Dim frm As frmTP0100 = Application.OpenForms.OfType(Of frmTP0100)().FirstOrDefault(Function(f) Not f.InvokeRequired AndAlso f.Visible)
                                                                If frm Is Nothing Then Exit Sub
                                                                user.Stop()
                                                                info = frm.lblReportInfo.Text
                                                                frm.txtTransCode.Text = "TP"
                                                                frm.txtTranNoFrom.Text = "101" : frm.txtTranNoTo.Text = "101"
                                                                frm.cmbReportType.SelectedValue = "3"
                                                                frm.tsmSubmitJob.PerformClick()
                                                                shownStatus = Status(frm)
                                                                jobNo = frm.CurrReportRequestResponse.JobNumber
                                                                ' Closing the form ends its message loop, so
                                                                ' ProcessExternalReportRequest returns and the
                                                                ' thread can finish within the 60-second Join.
                                                                frm.tsmClose.PerformClick()
                                                            End Sub
                                      user.Start()
                                      handled = ExternalReportRequestManager.ProcessExternalReportRequest(args)
                                  End Sub)
        program.SetApartmentState(ApartmentState.STA)
        ' The command-line dictionary holds these arguments only while the thread runs and is
        ' restored afterwards.
        WithCommandLine(args, Sub()
                                  program.Start()
                                  Assert.True(program.Join(TimeSpan.FromSeconds(60)))
                              End Sub)

        Assert.True(handled)
        Assert.Equal("Payroll transfers", info)
        Assert.Equal("Report request processed successfully. Job No: " & jobNo, shownStatus)
        ' The single-number range 101–101 must list exactly the stored district 01 TP 000101.
        Assert.Equal(Stored("RefDist = '01' AND TransCode = 'TP' AND No = '000101'"), Listed(jobNo))
    End Sub

End Class
