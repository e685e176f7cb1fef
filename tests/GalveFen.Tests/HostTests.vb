' J4 and J5: getting data from the customers' hosts (CustomerHost stand-in), and the rules and
' error paths they rest on.
Public Class HostTests
    Private Shared ReadOnly Report() As String = {
        "STATUS REPORT", "D1,LAST-LOGIN-TIME,USER", "USER01".PadRight(46) & "12".PadLeft(9) & "  ACTIVE".PadRight(30),
        "USER02".PadRight(46) & "30".PadLeft(9) & "  ACTIVE".PadRight(30), "S=D-SETTINGS",
        "D2,CTL-PARMS-RFU,JOBS", "000004 JOBQ=QBATCH  USER=ALICE", "000002 JOBQ=QBATCH  USER=BOB", "S=D-TASK",
        "S1,RUN-COUNT,DES;D1,MOD-ID", "GLD001    Ledger posting        125", "INV010    Stock valuation        48", "S=D-USER"}

    Private Shared Function HelpLine(ByVal cid As String, ByVal doc As String, ByVal daysAgo As Integer) As String
        Return "ShowPDF Name:" & doc & " User:ANN CID:" & cid & " When:" & Format(Now.AddDays(-daysAgo), "yyyyMMdd HHmmss")
    End Function

    Private Shared Function Row(ByVal index As Integer) As DataRow
        Return Eval(Function() CType(Form.qgCustomer.Rows(index).DataBoundItem, DataRowView).Row)
    End Function

    Private Shared Sub GetAllAndWait()
        Run(Sub() Form.tsmGetAll.PerformClick())
        WaitFor(Function() Form.txtEvent.Text.Contains("ProcessCustList Done"))
    End Sub

    <Fact>
    Public Sub GetSelectedCustomerStoresReportTotalsAndReplacesHelpLog()
        Dim port As Integer = FreePort()
        ResetData("127.0.0.1", port.ToString, True)
        File.WriteAllText(Path.Combine(DataDir, "GalveFen_0Doc.xml"), HelpLogXml(port.ToString, HelpLine("ab", "old.pdf", 3), HelpLine("cd", "other.pdf", 3)))
        WithHost(port, Report, {HelpLine("ab", "new.pdf", 2), HelpLine("ab", "stale.pdf", 40)},
                 Sub()
                     Run(Sub() Form.qgCustomer.CurrentCell = Form.qgCustomer.Rows(0).Cells(0))
                     Click(Form.tsbGetOne)
                     WaitFor(Function() Form.txtEvent.Text.Contains("ProcessCustList Done"))
                 End Sub)
        Assert.Single(Directory.GetFiles(DataDir, "GalveFen_3Data_127.0.0.1_" & port & "_*.xml"))
        Dim snapshot As DataRow = Results(Path.Combine(DataDir, "GalveFen_2Result.xml")).Rows(0)
        Assert.Equal({42, 6, 173}, {snapshot("TotalLogins"), snapshot("TotalJobs"), snapshot("TotalModules")})
        Assert.True(CBool(Row(0)("Success")))
        Assert.Equal(Today, CDate(Row(0)("LastCheckedDateTime")).Date)
        Dim docs = Help(Path.Combine(DataDir, "GalveFen_0Doc.xml")).Rows.Cast(Of DataRow).Select(Function(r) r("CID") & ":" & r("Name")).ToList
        Assert.Equal(New List(Of String) From {"cd:other.pdf", "ab:new.pdf"}, docs)
        Assert.Contains("Lines:1", Eval(Function() Form.txtLines.Text))
    End Sub
End Class
