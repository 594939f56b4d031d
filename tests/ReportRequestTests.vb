Imports TELTANORSystem.TELTANORNetBase

Public Class ReportRequestTests

    <Fact>
    Public Sub ParseReadsTheReportRequestOfAnotherProgramsCommandLine()
        Dim args = {"input-file=TP0100,", "desc=Payroll", "transfers,", "group=G"}
        TELTANORGlobal.CmdLineDictionary("input-file") = "tp0100"

        Dim req = LORRALIN.ReportRequest.Parse(args)

        Assert.Equal("TP0100", req.InputFile)
        Assert.Equal("Payroll transfers", req.RepDescription)
        Assert.Equal("G", req.Group)
        Assert.Equal("TP0100", req.RepName)
        Assert.True(req.IsExternal)
        Assert.Null(LORRALIN.ReportRequest.Parse(New String() {}))
    End Sub

End Class
