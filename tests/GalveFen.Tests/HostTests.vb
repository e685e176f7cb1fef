' J4 and J5: getting data from the customers' hosts (CustomerHost stand-in), and the rules and
' error paths they rest on.
Public Class HostTests
    ''' <summary>
    ''' The canned report that CustomerHost serves for each customer. It has three sections, each
    ''' closed by an "S=D-" line: user rows with a 9-wide login count (12 + 30 = 42), job rows (4 +
    ''' 2 = 6), and module rows (125 + 48 = 173). These sums are the totals asserted in the first
    ''' test.
    ''' </summary>
    Private Shared ReadOnly Report() As String = {
        "STATUS REPORT", "D1,LAST-LOGIN-TIME,USER", "USER01".PadRight(46) & "12".PadLeft(9) & "  ACTIVE".PadRight(30),
        "USER02".PadRight(46) & "30".PadLeft(9) & "  ACTIVE".PadRight(30), "S=D-SETTINGS",
        "D2,CTL-PARMS-RFU,JOBS", "000004 JOBQ=QBATCH  USER=ALICE", "000002 JOBQ=QBATCH  USER=BOB", "S=D-TASK",
        "S1,RUN-COUNT,DES;D1,MOD-ID", "GLD001    Ledger posting        125", "INV010    Stock valuation        48", "S=D-USER"}

    ''' <summary>
    ''' Builds a help-log line in the "Process Name: User: CID: When:" layout that DocFile reads. It
    ''' is stamped daysAgo days before now, so tests can make entries that are recent or old.
    ''' </summary>
    Private Shared Function HelpLine(ByVal cid As String, ByVal doc As String, ByVal daysAgo As Integer) As String
        Return "ShowPDF Name:" & doc & " User:ANN CID:" & cid & " When:" & Format(Now.AddDays(-daysAgo), "yyyyMMdd HHmmss")
    End Function

    ''' <summary>
    ''' Reads the customer DataRow behind a grid row on the UI thread, so tests check the program's
    ''' own table rather than a copy.
    ''' </summary>
    Private Shared Function Row(ByVal index As Integer) As DataRow
        Return Eval(Function() CType(Form.qgCustomer.Rows(index).DataBoundItem, DataRowView).Row)
    End Function

    ''' <summary>
    ''' Clicks Get All and blocks until the event box reports the run finished. WaitFor polls every
    ''' 50 ms and throws TimeoutException after its default 20 seconds.
    ''' </summary>
    Private Shared Sub GetAllAndWait()
        Run(Sub() Form.tsmGetAll.PerformClick())
        WaitFor(Function() Form.txtEvent.Text.Contains("ProcessCustList Done"))
    End Sub

    <Fact>
    Public Sub GetSelectedCustomerStoresReportTotalsAndReplacesHelpLog()
        ' FreePort binds port 0 to get a free port, then releases it so the host process can
        ' listen there.
        Dim port As Integer = FreePort()
        ResetData("127.0.0.1", port.ToString, True)
        ' Seeds the help log with one 3-day-old entry for CID ab and one for CID cd, both on this
        ' port.
        File.WriteAllText(Path.Combine(DataDir, "GalveFen_0Doc.xml"), HelpLogXml(port.ToString, HelpLine("ab", "old.pdf", 3), HelpLine("cd", "other.pdf", 3)))
        ' The host serves a 2-day-old line for ab (new.pdf) and a 40-day-old one (stale.pdf). The
        ' assertions below expect only new.pdf to be stored and counted.
        WithHost(port, Report, {HelpLine("ab", "new.pdf", 2), HelpLine("ab", "stale.pdf", 40)},
                 Sub()
                     ' Selects the first grid row so Get One works on that customer.
                     Run(Sub() Form.qgCustomer.CurrentCell = Form.qgCustomer.Rows(0).Cells(0))
                     Click(Form.tsbGetOne)
                     WaitFor(Function() Form.txtEvent.Text.Contains("ProcessCustList Done"))
                 End Sub)
        ' Exactly one data file per host is expected, named by server and port plus a suffix.
        Assert.Single(Directory.GetFiles(DataDir, "GalveFen_3Data_127.0.0.1_" & port & "_*.xml"))
        Dim snapshot As DataRow = Results(Path.Combine(DataDir, "GalveFen_2Result.xml")).Rows(0)
        ' The totals are the Report sums: logins 12 + 30 = 42, jobs 4 + 2 = 6, modules 125 + 48 =
        ' 173.
        Assert.Equal({42, 6, 173}, {snapshot("TotalLogins"), snapshot("TotalJobs"), snapshot("TotalModules")})
        Assert.True(CBool(Row(0)("Success")))
        Assert.Equal(Today, CDate(Row(0)("LastCheckedDateTime")).Date)
        Dim docs = Help(Path.Combine(DataDir, "GalveFen_0Doc.xml")).Rows.Cast(Of DataRow).Select(Function(r) r("CID") & ":" & r("Name")).ToList
        ' The cd entry from the old log is kept first. The old ab entry is gone and the fetched ab
        ' entry follows it.
        Assert.Equal(New List(Of String) From {"cd:other.pdf", "ab:new.pdf"}, docs)
        ' Only one fetched help line counts; the 40-day-old one does not.
        Assert.Contains("Lines:1", Eval(Function() Form.txtLines.Text))
    End Sub

    <Fact>
    Public Sub GetAllFromTheMenuAsksEachSelectedCustomerInTurn()
        Dim ports() As Integer = {FreePort(), FreePort(), FreePort()}
        ' Three customers; the third is not in use, so Get All must skip it.
        ResetData("127.0.0.1", ports(0).ToString, True, "127.0.0.1", ports(1).ToString, True, "127.0.0.1", ports(2).ToString, False)
        Dim helpLog As String = Path.Combine(DataDir, "GalveFen_0Doc.xml")
        ' A help log that cannot be parsed as XML.
        File.WriteAllText(helpLog, "<not a help log")
        ' The hosts are nested so that all three run during the one Get All. Each WithHost kills
        ' its host in a Finally block.
        WithHost(ports(0), Report, {HelpLine("ab", "a.pdf", 1)},
                 Sub() WithHost(ports(1), Report, {HelpLine("cd", "c.pdf", 1)},
                                Sub() WithHost(ports(2), Report, {HelpLine("ef", "e.pdf", 1)}, AddressOf GetAllAndWait)))
        ' The unreadable log must be left untouched, and the first box shown must report the read
        ' failure.
        Assert.Equal("<not a help log", File.ReadAllText(helpLog))
        Assert.StartsWith("Could not read ", PromptsSeen()(0))
        Assert.Equal({True, True}, {CBool(Row(0)("Success")), CBool(Row(1)("Success"))})
        ' The unused customer is never asked, so its Success stays DBNull rather than False.
        Assert.True(IsDBNull(Row(2)("Success")))
        Dim ports2 = Results(Path.Combine(DataDir, "GalveFen_2Result.xml")).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Port"))).ToList
        ' Result rows exist only for the two used customers, in grid order.
        Assert.Equal(New List(Of Integer) From {ports(0), ports(1)}, ports2)
    End Sub

    <Fact>
    Public Sub HostsThatRefuseRejectOrStaySilentFailAndTheListGoesOn()
        Dim ports() As Integer = {FreePort(), FreePort(), FreePort(), FreePort(), FreePort()}
        ResetData("127.0.0.1", ports(0).ToString, True, "127.0.0.1", ports(1).ToString, True,
                  "127.0.0.1", ports(2).ToString, True, "127.0.0.1", ports(3).ToString, True, "127.0.0.1", ports(4).ToString, True)
        ' Port 0 gets no listener and refuses the connection. Port 1 sends a rejection header.
        ' Port 2 sends nothing. Port 3 sends a header and then only part of a reply. Port 4 is a
        ' real host.
        Dim rejecting = SilentHost(ports(1), "{{[[Session Not Validated]]}}")
        Dim silent = SilentHost(ports(2), "")
        Dim halfway = SilentHost(ports(3), "{{[[hello]]}}", "part of a reply")
        ' A 1-second timeout makes the silent hosts fail quickly. The Finally block restores 90000
        ' even if the run throws, so later tests keep the normal value.
        Run(Sub() Form.ClientSocket1.TimeOutInterval = 1000)
        Try
            WithHost(ports(4), Report, {}, AddressOf GetAllAndWait)
        Finally
            Run(Sub() Form.ClientSocket1.TimeOutInterval = 90000)
            rejecting.Stop()
            silent.Stop()
            halfway.Stop()
        End Try
        ' The four failing hosts each give False, and the list still reaches the fifth host, which
        ' succeeds.
        Assert.Equal({False, False, False, False, True}, Enumerable.Range(0, 5).Select(Function(i) CBool(Row(i)("Success"))).ToArray)
        Dim events As String = Eval(Function() Form.txtEvent.Text)
        Assert.Contains("Wrong Server version", events)
        Assert.Contains("ClientSocket1_TimeoutWhileProcessing", events)
    End Sub

    <Fact>
    Public Sub QdbiHostsHelpRecordJustOver200CharactersIsKept()
        Dim port As Integer = FreePort()
        ResetData("127.0.0.1", port.ToString, True)
        ' Frames a record as "{{[[", then a 34-character header plus status padded to 106, then
        ' the payload, then "]]}}". With the help line padded to 120, the record body is 106 + 120
        ' = 226 characters.
        Dim record = Function(status As String, payload As String) "{{[[" & ("QSYS MENUMAIN GENERAL         8101" & status).PadRight(106) & payload & "]]}}"
        ' After the hello header, the host waits for a request before each later reply: first an
        ' 01NN and an 03NN record, then the 02 record carrying the help line, closed by 03NN.
        Dim host = SilentHost(port, "{{[[hello]]}}", record("01NN", "") & record("03NN", ""),
                              record("02", HelpLine("ab", "short.pdf", 1).PadRight(120)) & record("03NN", ""))
        ' Switches the proxy to the QDBI record format; it is reset to empty in Finally so other
        ' tests use the plain format.
        Run(Sub() GalveFen.EntryPoint._MySocketProxy.ServerDataType = "QDBI")
        Try
            GetAllAndWait()
        Finally
            Run(Sub() GalveFen.EntryPoint._MySocketProxy.ServerDataType = "")
            host.Stop()
        End Try
        ' The long record must yield exactly one help row, ab:short.pdf.
        Assert.Equal({"ab:short.pdf"}, Help(Path.Combine(DataDir, "GalveFen_0Doc.xml")).Rows.Cast(Of DataRow).Select(Function(r) r("CID") & ":" & r("Name")).ToArray)
    End Sub

    <Fact>
    Public Sub SplitRecordsKeepsAShortLastRecord()
        ' Splitting "ABCDEFGHIJ" into 4-character records gives ABCD, EFGH and the 2-character
        ' remainder IJ, which is kept rather than dropped.
        Assert.Equal({"ABCD", "EFGH", "IJ"}, GalveFen.modMain.SplitRecords({"ABCDEFGHIJ"}, 4))
    End Sub

    <Fact>
    Public Sub DataFileCountsOnlyWithinClosedSections()
        Dim data As New GalveFen.DataFile
        data.SetupFile(Path.Combine(DataRoot, "rules"))
        ' The D1 section has a user row but no closing "S=" line, so its 12 logins are expected
        ' not to count. D2 is closed by S=D-TASK, and S1 by S=D-USER.
        For Each line As String In {"D1,LAST-LOGIN-TIME,", "USER01".PadRight(46) & "12".PadLeft(9) & Space(30),
                                    "D2,CTL-PARMS-RFU,", "000004 no user here", "000003 JOBQ USER=ANN", "S=D-TASK",
                                    "S1,RUN-COUNT,DES;D1,MOD-ID", "GLD001 12 7", "GLD002    Posting   20", "S=D-USER"}
            ' Each line is padded to 256 characters, the width of a report line.
            data.AddRow(line.PadRight(256))
        Next
        Dim results As New GalveFen.ResultFile
        results.SetupFile(Path.Combine(DataRoot, "rules_result.xml"))
        data.WriteResults(results, "rules", "1")
        Dim snapshot As DataRow = results.Data.Rows(0)
        ' Logins are 0 because D1 is unclosed. Jobs are 3: only the 000003 line with JOBQ and USER
        ' counts. Modules are 20: only the line in the padded layout counts, not "GLD001 12 7".
        Assert.Equal({0, 3, 20}, {snapshot("TotalLogins"), snapshot("TotalJobs"), snapshot("TotalModules")})
    End Sub

    <Fact>
    Public Sub DocFileReadsEachKindOfHelpLine()
        Dim doc As New GalveFen.DocFile
        ' The single "OK" answers the one box the lines are expected to raise.
        Dim prompts = Run(Sub()
                              doc.SetupFile(Path.Combine(DataRoot, "kinds"))
                              For Each line As String In {
                                  "ShowPDF Name:a.pdf User:ANN CID:AB When:20261201 101112",
                                  "ShowPDF Name:b.pdf NamedDest:Ch2 User:BOB CID:ab When:20261202 101112",
                                  "showurl URL:http://x/y User:CAT CID:cd When:20261203 101112",
                                  "Downloaded Name:c.pdf Loaded:c:\c.pdf/120KB Speed:40KB Seconds:3 ProcessingSeconds:2 User:DAN CID:cd When:20261204 101112",
                                  "NOAdobeReader Name:d.pdf User:EVE CID:cd When:20261205 101112",
                                  "badurl Name:http://bad User:FAY CID:cd When:20261206 101112",
                                  "filereaderror Name:e.pdf User:GUS CID:cd When:20261207 101112",
                                  "HELPDISABLED Name:f.pdf User:HAL CID:cd When:20261208 101112",
                                  "SHOWVIDEO VideoID:v1 Short Desc:intro User:IVY CID:cd When:20261209 101112",
                                  "CID:ab User:JO When:20261210 101112 ShowPDF Name:g.pdf",
                                  "ShowPDF User:KIM CID:ab When:20261210 101112",
                                  "mystery Name:h User:LEO CID:ab When:20261211 101112"}
                                  doc.AddRow(line, "29624")
                              Next
                          End Sub, "OK")
        ' Only the unrecognised process raises a box. The line starting with CID and the ShowPDF
        ' line without Name are dropped silently.
        Assert.Equal(New List(Of String) From {"unknown process:mystery Name:h User:LEO CID:ab When:20261211 101112"}, prompts)
        Dim rows = doc.Data.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r("Process"), r("Name"), r("Named_Dest"), r("User"), r("CID"),
                                                                                   Format(r("DateTimeOfInfo"), "yyyyMMdd HHmmss"))).ToList
        ' Process names are normalised: NamedDest gives showpdf_nd, Downloaded gives download_doc,
        ' NOAdobeReader gives noadobe. CID AB is lowered to ab. URL and VideoID are stored in the
        ' Name column.
        Assert.Equal(New List(Of String) From {
            "showpdf|a.pdf||ANN|ab|20261201 101112", "showpdf_nd|b.pdf|Ch2|BOB|ab|20261202 101112", "showurl|http://x/y||CAT|cd|20261203 101112",
            "download_doc|c.pdf||DAN|cd|20261204 101112", "noadobe|d.pdf||EVE|cd|20261205 101112", "badurl|http://bad||FAY|cd|20261206 101112",
            "filereaderror|e.pdf||GUS|cd|20261207 101112", "helpdisabled|f.pdf||HAL|cd|20261208 101112", "showvideo|v1||IVY|cd|20261209 101112"}, rows)
        Dim download As DataRow = doc.Data.Rows(3)
        ' The Downloaded line's figures become decimals: 120KB gives 120, Speed 40, Seconds 3,
        ' ProcessingSeconds 2.
        Assert.Equal({120D, 40D, 3D, 2D}, {download("DL_Size"), download("DL_Speed"), download("DL_Seconds"), download("DL_Proc_Seconds")})
    End Sub
End Class
