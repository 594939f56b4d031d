''' <summary>
''' Checks, on the program's UI thread, that the listed menu nodes match the store's PAYXFR
''' MENU_NODE rows in Seq order, include task TP0100, and that the main window is visible.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensTheMainWindowWithTheMenuNodesOfTheStore()
        Dim nodes = TestProgram.Run(Function() LORRALIN.LinkNode.RetrieveAll(LORRALIN.EntryPoint.GLSocketProxy))
        Dim stored = StandIn.Store.Data.Tables("MENU_NODE").Select("Module = 'PAYXFR'", "Seq")

        ' Equal counts let the loop pair each stored row with the node at the same index.
        Assert.Equal(stored.Length, nodes.Length)
        For i As Integer = 0 To stored.Length - 1
            Assert.Equal(stored(i)("MasterFileId").ToString.Trim, nodes(i).MasterFileID.Trim)
            Assert.Equal(stored(i)("Description").ToString.Trim, nodes(i).Description.Trim)
        Next
        Assert.Contains("TP0100", nodes.Select(Function(n) n.ModuleTaskName.Trim))
        Assert.True(TestProgram.Run(Function() LORRALIN.EntryPoint.MainForm.Visible))
    End Sub

End Class
