' J3 and J10 to J20: the customer list, the window's own jobs and the calls from the framework.
Imports TELTANORSystem.TELTANORNetBase

Public Class WindowTests
    ''' <summary>
    ''' Reads the settings file that the window writes when it closes, so tests can compare its
    ''' tab-separated lines exactly; ReadAllLines throws if the file is missing.
    ''' </summary>
    Private Shared Function SettingsLines() As String()
        Return File.ReadAllLines(Path.Combine(DataRoot, "QSSXDS_tester.settings"))
    End Function

    <Fact>
    Public Sub ImportAddsEachFourFieldLineAndNamesAMissingFile()
        ResetData()
        Dim hosts As String = Path.Combine(DataRoot, "hosts.txt")
        File.WriteAllLines(hosts, {"10.1.2.3" & vbTab & "a" & vbTab & "b" & vbTab & "siteone", "# 10.9.9.9 comment", "10.1.2.4" & vbTab & "short"})
        ' The toolbar import must show one prompt only, the file-selection title, before it reads
        ' the given path.
        Assert.Equal(New List(Of String) From {"Please Select Host File to Import"}, Click(Form.tsbImport, hosts))
        Dim row As DataRow = Eval(Function() CType(Form.qgCustomer.Rows(0).DataBoundItem, DataRowView).Row)
        Assert.Equal({"siteone", "siteone", "10.1.2.3", "29624", "True"}, {row("Name"), row("Desc"), row("Server"), row("Port"), row("Selected").ToString})
        Assert.Equal(1, Eval(Function() Form.qgCustomer.Rows.Count))
        ' The menu import is answered with Cancel then OK; the second prompt collected must name
        ' the missing file and end in "hosts".
        Dim prompts = Run(Sub() Form.tsmImport.PerformClick(), "Cancel", "OK")
        Assert.StartsWith("No Host file found with this name:", prompts(1))
        Assert.EndsWith("hosts", prompts(1))
    End Sub

    <Fact>
    Public Sub ClearSelectedCustomerLogsClearsItsCountersAndSnapshots()
        ' Two customers, "keep" and "clear", each get LastLogin 9, LoginsPerDay 4 and a result
        ' row, and the second grid row is made current so that only "clear" is targeted.
        ResetData("keep", "1", True, "clear", "2", True)
        Run(Sub()
                For Each row As DataRow In GalveFen.EntryPoint._CustomerFile.Data.Rows
                    row("LastLogin") = 9 : row("LoginsPerDay") = 4
                    GalveFen.EntryPoint._ResultFile.AddRow(row("Name").ToString, row("Port").ToString, 9, 1, 1)
                Next
                GalveFen.EntryPoint._CustomerFile.WriteFile()
                GalveFen.EntryPoint._ResultFile.WriteFile()
                Form.qgCustomer.CurrentCell = Form.qgCustomer.Rows(1).Cells(0)
            End Sub)
        ' The first prompt is the confirmation title; Yes then three OKs answer the boxes that
        ' follow.
        Assert.Equal("Clear selected Customer logs", Click(Form.tsbClearCustomer, "Yes", "OK", "OK", "OK")(0))
        Dim customers As DataTable = Ui.Customers(Path.Combine(DataDir, "GalveFen_1Customer.xml"))
        ' Read back from disk, the first customer keeps LastLogin 9 while the cleared one drops to
        ' 0, and only the "keep" result row survives.
        Assert.Equal({"9", "0"}, {customers.Rows(0)("LastLogin"), customers.Rows(1)("LastLogin")})
        Assert.Equal({"keep"}, Results(Path.Combine(DataDir, "GalveFen_2Result.xml")).Rows.Cast(Of DataRow).Select(Function(r) r("Server").ToString).ToArray)
        Assert.Equal(0, Eval(Function() CInt(Form.qgCustomer.Rows(1).Cells("LoginsPerDay").Value)))
        ResetData()
        ' After ResetData with no arguments, clearing with a Yes answer is expected to throw.
        Assert.ThrowsAny(Of Exception)(Sub() Click(Form.tsbClearCustomer, "Yes"))
        ' The Clear button must empty the event text box.
        Run(Sub() Form.txtEvent.Text = "event")
        Click(Form.tsbClear)
        Assert.Equal("", Eval(Function() Form.txtEvent.Text))
    End Sub

    <Fact>
    Public Sub GridOutputWritesHeadersAndCustomerRows()
        ResetData("site1", "29624", True)
        ' The temp folder is deleted first so the output file can be found with Single; any
        ' leftover file would make Single throw.
        Dim folder As String = Path.Combine(DataRoot, "QCCUser", "tester", "temp")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Run(Sub() Form.tsmGridOutput.PerformClick())
        Dim lines() As String = File.ReadAllLines(Directory.GetFiles(folder).Single)
        Assert.StartsWith("Customer" & vbTab & "Description" & vbTab & "Server" & vbTab & "Port", lines(0))
        Assert.StartsWith("site1" & vbTab & "site1" & vbTab & "127.0.0.1" & vbTab & "29624", lines(1))
        ' One header line plus one line per customer gives two lines for the single customer.
        Assert.Equal(2, lines.Length)
    End Sub

    <Fact>
    Public Sub PrintScreenSavesTheWindowAndSaysSo()
        Dim folder As String = Path.Combine(DataRoot, "Printouts")
        ' Existing files are counted before printing, with a missing folder counted as zero, so
        ' the check holds whatever earlier runs left behind.
        Dim before As Integer = If(Directory.Exists(folder), Directory.GetFiles(folder).Length, 0)
        Click(Form.tsbPrint)
        Assert.Equal("Screen print has been routed to local printer", Eval(Function() Form.tslStatus.Text))
        Assert.Equal(before + 1, Directory.GetFiles(folder, "*.png").Length)
    End Sub

    <Fact>
    Public Sub AboutAndShowStatusOpenTheirBoxes()
        Dim about = Run(Sub() Form.AboutToolStripMenuItem.PerformClick())
        ' Single requires exactly one box to have been shown.
        Assert.StartsWith("About QCC Customer Info: QCC Customer Info" & vbCrLf & "Version ", about.Single)
        Dim status = Run(Sub() Form.mnuShowStatus.PerformClick())
        Assert.Contains("Done loading show main form", status.Single)
    End Sub

    <Fact>
    Public Sub ExitSavesSizePositionCutoffAndCustomers()
        ResetData()
        Dim customerFile As String = Path.Combine(DataDir, "GalveFen_1Customer.xml")
        ' The customer file is overwritten with unparseable text before SetupFile; the "pending"
        ' row added afterwards must be readable from that path after exit, so exit has to write
        ' the in-memory table over the bad file.
        File.WriteAllText(customerFile, "<not a customer file")
        Run(Sub()
                GalveFen.EntryPoint._CustomerFile.SetupFile(customerFile)
                GalveFen.EntryPoint._CustomerFile.AddRow("pending", "pending", "127.0.0.1")
                Form.qgCustomer.DataSource = GalveFen.EntryPoint._CustomerFile.Data
                Form.Bounds = New Drawing.Rectangle(60, 50, 980, 720)
                GalveFen.EntryPoint._DataCutoffDate = "12/01/2026"
            End Sub)
        CloseWithoutEnd(Sub() Form.mnuExit.PerformClick())
        ' The settings file must hold exactly these four lines, in this order, with values taken
        ' from the bounds set above.
        Assert.Equal({"GENERAL" & vbTab & "FRMMAIN-HEIGHT" & vbTab & "720" & vbTab & "main form - HEIGHT",
                      "GENERAL" & vbTab & "FRMMAIN-WIDTH" & vbTab & "980" & vbTab & "main form - WIDTH",
                      "GENERAL" & vbTab & "FRMMAIN-TOP" & vbTab & "60" & vbTab & "main form - Top",
                      "GENERAL" & vbTab & "FRMMAIN-LEFT" & vbTab & "50" & vbTab & "main form - Left"}, SettingsLines)
        Assert.Equal("pending", Ui.Customers(customerFile).Rows(0)("Name"))
        Assert.Equal("12/01/2026", Eval(Function()
                                            ' Settings are reloaded before reading, so the value
                                            ' checked is the stored one rather than the in-memory
                                            ' copy.
                                            GalveFen.My.Settings.Reload()
                                            Return GalveFen.My.Settings.DataCutoffDate
                                        End Function))
    End Sub

    <Fact>
    Public Sub ClearSettingsOnExitDropsTheStoredSettings()
        ' The menu is clicked before the close and again in Finally, so the second click runs even
        ' when the close throws.
        Run(Sub() Form.mnuClearSettings.PerformClick())
        Try
            CloseWithoutEnd(Sub() Form.Close())
        Finally
            Run(Sub() Form.mnuClearSettings.PerformClick())
        End Try
        ' After a close with the option set, the settings file is expected to be empty.
        Assert.Empty(SettingsLines)
    End Sub

    <Fact>
    Public Sub UnhandledExceptionIsLoggedMailedAndShown()
        ' Four prompts take the answers Yes, Yes, OK and No in order; the third carries the
        ' message, and the last No answers the close question.
        Dim prompts = Run(Sub() Application.OnThreadException(New InvalidOperationException("boom in test")), "Yes", "Yes", "OK", "No")
        Assert.StartsWith("An exception has occurred in the program.", prompts(0))
        Assert.Contains("Message: boom in test", prompts(2))
        Assert.Equal("Would you like to close the program? (Recommended)", prompts(3))
        ' The exception must also reach the exceptions log and at least one .eml file in the mail
        ' pickup folder.
        Assert.Contains("boom in test", File.ReadAllText(Path.Combine(DataRoot, "TELTANORExceptions.log")))
        Assert.Contains(Directory.GetFiles(Path.Combine(DataRoot, "MailPickup"), "*.eml"), Function(f) File.ReadAllText(f).Contains("boom in test"))
    End Sub

    <Fact>
    Public Sub FrameworkCallsReachTheWindow()
        ' Progress callbacks with Nothing as the sender must still drive the bar: it shows on
        ' start, takes the value 40, and hides on close; the progress text is then expected in the
        ' status box.
        Run(Sub() GalveFen.EntryPoint._ServerStatusCallBack.NotifyStartProgress(Nothing))
        Assert.True(Eval(Function() Form.tspStatus.Visible))
        Run(Sub() GalveFen.EntryPoint._ServerStatusCallBack.NotifyProgress(Nothing, 40, "halfway there"))
        Assert.Equal(40, Eval(Function() Form.tspStatus.Value))
        Run(Sub() GalveFen.EntryPoint._ServerStatusCallBack.NotifyCloseProgress(Nothing))
        Assert.False(Eval(Function() Form.tspStatus.Visible))
        Assert.Contains("halfway there", Run(Sub() Form.mnuShowStatus.PerformClick()).Single)
        Run(Sub()
                ' A command header and then a socket error pass through the socket callback, and
                ' the status label must end on the error notice.
                Dim header As New TELTANORSocketProxy.MessageHeaderNET With {.strCmd = "01", .strStatus = "01"}
                GalveFen.EntryPoint._SocketCallBack.SCK_CB_ProcessCommand(Nothing, header, "info", TELTANORSocketProxy.ServerRequestStatus.None)
                GalveFen.EntryPoint._SocketCallBack.SCK_CB_ErrorInfo(Nothing, 5, "socket error")
            End Sub)
        Assert.Equal("Error occurred. Notifying Delegate..", Eval(Function() Form.tslStatus.Text))
        Run(Sub() Form.Bounds = New Drawing.Rectangle(70, 40, 990, 730))
        ' TerminateApplication must also save the window size, here the width 990 from the bounds
        ' just set.
        CloseWithoutEnd(Sub() Form.TerminateApplication(Nothing, "test"))
        Assert.Contains("GENERAL" & vbTab & "FRMMAIN-WIDTH" & vbTab & "990" & vbTab & "main form - WIDTH", SettingsLines)
    End Sub

    <Fact>
    Public Sub StatusStripClockKeepsTime()
        ' The time label is blanked, then the test waits, with 5 as WaitFor's limit, for the clock
        ' to fill it again; the date label must show today's short date.
        Run(Sub() Form.tslTime.Text = "")
        WaitFor(Function() Form.tslTime.Text <> "", 5)
        Assert.Equal(Now.ToShortDateString, Eval(Function() Form.tslDate.Text))
    End Sub
End Class
