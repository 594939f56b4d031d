Imports System.Reflection

Public Class MainWindowTests

    ''' <summary>
    ''' GetMethod returns Nothing when no non-public instance method has the name, which makes
    ''' Invoke throw a NullReferenceException. It throws AmbiguousMatchException if the name is
    ''' overloaded.
    ''' </summary>
    Private Shared Sub CallPrivate(target As Object, name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Makes user the session's user and loads that user's rights as the program does at start:
    ''' the fund-code rights (USERSEC_PG02xx, read once from the store) and the tree built on them.</summary>
    Private Shared Sub SignInAs(user As String)
        TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName = user
        ' A shared constructor normally runs once per process. Invoking it again forces the rights
        ' to be read again, now for the user just set, before the tree is rebuilt on them.
        GetType(LORRALIN.UserSecurityManager.USERSEC_PG02xx).TypeInitializer.Invoke(Nothing, Nothing)
        CallPrivate(LORRALIN.EntryPoint.MainForm, "SetupTree", LORRALIN.LinkNode.RetrieveAll(LORRALIN.EntryPoint.GLSocketProxy), True)
    End Sub

    <Fact>
    Public Sub TheReadOnlyUserOpeningAMergeNodeIsToldItHasNoAccessAndGetsNoPage()
        TestProgram.Run(Sub()
                            Dim main = LORRALIN.EntryPoint.MainForm
                            Try
                                SignInAs("PAYVIEW")
                                OpenNode("PG03")
                                ' The refusal is written to the main window's Label1, and no merge
                                ' page is added to the panel.
                                Assert.Equal("You do not have access to Single Fund Merge", main.Label1.Text)
                                Assert.Empty(main.SplitContainer2.Panel1.Controls.OfType(Of LORRALIN.uctlMerge))
                            Finally
                                ' Restores PAYADMIN even on failure, because later tests in the
                                ' same program expect the administrator's rights and tree.
                                SignInAs("PAYADMIN")
                            End Try
                        End Sub)
    End Sub

    <Fact>
    Public Sub UserSecurityShowsTheSevenRecordsOfTheStore()
        ' The Function form of Run returns the rows read on the UI thread, so the assertions below
        ' run after the form has been closed.
        Dim rows = TestProgram.Run(Function()
                                       Dim frm As New LORRALIN.frmUserSecurity()
                                       frm.Show()
                                       ' Reads column 0 (the record name) and column 1 (the value)
                                       ' of every grid row.
                                       Dim result = Enumerable.Range(0, frm.grdMain.RowCount).Select(Function(i) {frm.grdMain.GetCellValue(0, i).ToString, frm.grdMain.GetCellValue(1, i).ToString}).ToList()
                                       frm.Close()
                                       Return result
                                   End Function)

        Assert.Equal({"PGUPDT", "PG02TP", "PG02TQ", "ATUPDT", "TPRQST", "GLNOTETP", "GLNOTETQ"}, rows.Select(Function(r) r(0).Trim))
        For Each r In rows
            Dim stored As String = StandIn.Services.UserSecurity("PAYADMIN", r(0).Trim)
            ' The stored value, with trailing spaces removed and inner spaces shown as "^", must
            ' start the grid text; for example, "2 1 " would appear as "2^1".
            Assert.StartsWith(stored.TrimEnd.Replace(" ", "^"), r(1))
        Next
    End Sub

    <Fact>
    Public Sub SingleClickIsSavedReadBackAndClearedOnRequest()
        TestProgram.Run(Sub()
                            Dim main = LORRALIN.EntryPoint.MainForm
                            ' Saves with the option on and turns it off, so only LoadSettings can
                            ' turn it back on; this proves the value was really read back.
                            main.tsmSingleClick.Checked = True
                            CallPrivate(main, "SaveSettings")
                            main.tsmSingleClick.Checked = False
                            CallPrivate(main, "LoadSettings")
                            Assert.True(main.tsmSingleClick.Checked)
                            ' The option is stored as the text "True" under the key
                            ' "GENERAL|frmMainSingleClick".
                            Assert.Equal("True", StandIn.Services.LoadSettings("PAYADMIN", "GLD", "LORRALIN")("GENERAL|frmMainSingleClick"))

                            ' With ClearSettingsOnExit set, SaveSettings clears the user's stored
                            ' settings instead of writing them. The field is reset afterwards so
                            ' later saves behave normally.
                            GetType(LORRALIN.frmMain).GetField("ClearSettingsOnExit", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, True)
                            CallPrivate(main, "SaveSettings")
                            GetType(LORRALIN.frmMain).GetField("ClearSettingsOnExit", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, False)
                        End Sub)
        Assert.Empty(StandIn.Services.LoadSettings("PAYADMIN", "GLD", "LORRALIN"))
    End Sub

End Class
