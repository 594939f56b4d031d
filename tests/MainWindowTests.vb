Imports System.Reflection

Public Class MainWindowTests

    Private Shared Sub CallPrivate(target As Object, name As String)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, Nothing)
    End Sub

    <Fact>
    Public Sub UserSecurityShowsTheSevenRecordsOfTheStore()
        Dim rows = TestProgram.Run(Function()
                                       Dim frm As New LORRALIN.frmUserSecurity()
                                       frm.Show()
                                       Dim result = Enumerable.Range(0, frm.grdMain.RowCount).Select(Function(i) {frm.grdMain.GetCellValue(0, i).ToString, frm.grdMain.GetCellValue(1, i).ToString}).ToList()
                                       frm.Close()
                                       Return result
                                   End Function)

        Assert.Equal({"PGUPDT", "PG02TP", "PG02TQ", "ATUPDT", "TPRQST", "GLNOTETP", "GLNOTETQ"}, rows.Select(Function(r) r(0).Trim))
        For Each r In rows
            Dim stored As String = StandIn.Services.UserSecurity("PAYADMIN", r(0).Trim)
            Assert.StartsWith(stored.TrimEnd.Replace(" ", "^"), r(1))
        Next
    End Sub

    <Fact>
    Public Sub SingleClickIsSavedReadBackAndClearedOnRequest()
        TestProgram.Run(Sub()
                            Dim main = LORRALIN.EntryPoint.MainForm
                            main.tsmSingleClick.Checked = True
                            CallPrivate(main, "SaveSettings")
                            main.tsmSingleClick.Checked = False
                            CallPrivate(main, "LoadSettings")
                            Assert.True(main.tsmSingleClick.Checked)
                            Assert.Equal("True", StandIn.Services.LoadSettings("PAYADMIN", "GLD", "LORRALIN")("GENERAL|frmMainSingleClick"))

                            GetType(LORRALIN.frmMain).GetField("ClearSettingsOnExit", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, True)
                            CallPrivate(main, "SaveSettings")
                            GetType(LORRALIN.frmMain).GetField("ClearSettingsOnExit", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, False)
                        End Sub)
        Assert.Empty(StandIn.Services.LoadSettings("PAYADMIN", "GLD", "LORRALIN"))
    End Sub

End Class
