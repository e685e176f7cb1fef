' J6 to J9: per-day statistics, the Results chart, the Log Info tab and Clear Selection, and the
' counting rules they rest on.
Public Class StatsTests
    ''' <summary>
    ''' Appends a result row for a server at the fixed port 29624 with the given totals.
    ''' </summary>
    Private Shared Sub AddSnapshot(ByVal results As GalveFen.ResultFile, ByVal server As String, ByVal taken As Date,
                                   ByVal logins As Integer, ByVal jobs As Integer, ByVal modules As Integer)
        Dim row As DataRow = results.Data.NewRow
        row("Server") = server : row("Port") = "29624" : row("DateTime") = taken
        row("TotalLogins") = logins : row("TotalJobs") = jobs : row("TotalModules") = modules
        results.Data.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Joins the six counters in order: InitLogin, LastLogin, TotalDays, LoginsPerDay, JobsPerDay,
    ''' ModulesPerDay.
    ''' </summary>
    Private Shared Function Figures(ByVal row As DataRow) As String
        Return String.Join(" ", row("InitLogin"), row("LastLogin"), row("TotalDays"), row("LoginsPerDay"), row("JobsPerDay"), row("ModulesPerDay"))
    End Function

    <Fact>
    Public Sub UpdateWorksOutPerDayFiguresFromTheSnapshots()
        ResetData("hostA", "29624", True)
        Run(Sub()
                ' The snapshots from 7 Dec to 9 Dec span 3 days. The expected per-day figures are
                ' logins (40 − 10) / 3 = 10, jobs (10 − 4) / 3 = 2 and modules (130 − 100) / 3 =
                ' 10.
                AddSnapshot(GalveFen.EntryPoint._ResultFile, "hostA", #12/7/2026 10:00:00 AM#, 10, 4, 100)
                AddSnapshot(GalveFen.EntryPoint._ResultFile, "hostA", #12/9/2026 11:00:00 AM#, 40, 10, 130)
            End Sub)
        Click(Form.tsbUpdate)
        Assert.Equal("10 40 3 10 2 10", Eval(Function() Figures(CType(Form.qgCustomer.Rows(0).DataBoundItem, DataRowView).Row)))
        Assert.Equal("End Update of Stats", Eval(Function() Form.tslStatus.Text))
    End Sub

    <Fact>
    Public Sub CountsSkipWeekendsKeepFallenCountersAtZeroAndReset()
        Dim customers As New GalveFen.CustomerFile
        customers.SetupFile(Path.Combine(DataRoot, "rules_customers.xml"))
        Dim results As New GalveFen.ResultFile
        results.SetupFile(Path.Combine(DataRoot, "rules_counts.xml"))
        For Each name As String In {"weekend", "fallen", "reset"}
            customers.AddRow(name, name, name)
        Next
        ' Friday 4 Dec to Monday 7 Dec counts as 2 days, with the weekend skipped. The test
        ' expects 30 / 2 = 15 logins, 2 jobs and 6 / 2 = 3 modules per day.
        AddSnapshot(results, "weekend", #12/4/2026 10:00:00 AM#, 0, 0, 0)
        AddSnapshot(results, "weekend", #12/7/2026 11:00:00 AM#, 30, 3, 6)
        ' Jobs and modules fall from 9 to 3 while logins rise from 10 to 20. The test expects 5
        ' logins per day and 0, not a negative, for jobs and modules.
        AddSnapshot(results, "fallen", #12/7/2026 10:00:00 AM#, 10, 9, 9)
        AddSnapshot(results, "fallen", #12/8/2026 10:00:00 AM#, 20, 3, 3)
        AddSnapshot(results, "reset", #12/7/2026 10:00:00 AM#, 10, 1, 1)
        AddSnapshot(results, "reset", #12/8/2026 10:00:00 AM#, 30, 5, 5)
        Run(Sub()
                results.UpdateCustomerCounts(customers.Data.Rows(0), False)
                results.UpdateCustomerCounts(customers.Data.Rows(1), False)
                ' With the reset flag set, the test expects InitLogin to take the latest login
                ' count, 30, over 1 day with every per-day figure at 0.
                results.UpdateCustomerCounts(customers.Data.Rows(2), True)
            End Sub)
        Assert.Equal("0 30 2 15 2 3", Figures(customers.Data.Rows(0)))
        Assert.Equal("10 20 2 5 0 0", Figures(customers.Data.Rows(1)))
        Assert.Equal("30 30 1 0 0 0", Figures(customers.Data.Rows(2)))
    End Sub

    <Fact>
    Public Sub ChartShowsOneGroupPerGraphedCustomerCappedAtMax()
        ResetData("shown", "1", True, "notGraphed", "2", True, "noLogins", "3", True, "failed", "4", True)
        Dim values = Run(
            Sub()
                For Each row As DataRow In GalveFen.EntryPoint._CustomerFile.Data.Rows
                    ' Only "shown" is successful, graphed and has logins. The test expects failed,
                    ' notGraphed and noLogins to be left out of the chart.
                    row("Success") = row("Name").ToString <> "failed" : row("Graph") = row("Name").ToString <> "notGraphed"
                    row("LoginsPerDay") = If(row("Name").ToString = "noLogins", 0, 8) : row("JobsPerDay") = 2 : row("ModulesPerDay") = 150
                Next
                Form.TabControl1.SelectedTab = Form.tpResults
                Form.cbShowModules.Checked = True
                Form.cbShowJobs.Checked = True
                ' Focus is put into the Max box and then moved off it, as a user would do, before
                ' the chart is read.
                Form.txtMax.Focus()
                Form.txtMax.Text = "120"
                Form.cbShowJobs.Focus()
            End Sub)
        Dim chart = Eval(Function() Form.AxMSChart1)
        Dim cell = Function(r As Short, c As Short) Eval(Function()
                                                             chart.Row = r : chart.Column = c
                                                             Return chart.Data & "@" & chart.RowLabel
                                                         End Function)
        Assert.Equal({1S, 3S}, {Eval(Function() chart.RowCount), Eval(Function() chart.ColumnCount)})
        ' The one row's columns are logins 8, modules 150 capped to 120, and jobs 2.
        Assert.Equal({"8@shown", "120@shown", "2@shown"}, {cell(1, 1), cell(1, 2), cell(1, 3)})
        Run(Sub() Form.cbShowJobs.Checked = False)
        ' Unchecking Show Jobs removes that column, leaving 2.
        Assert.Equal(2S, Eval(Function() chart.ColumnCount))
    End Sub

    <Fact>
    Public Sub LogInfoCountsPerDocumentDestinationAndUser()
        ResetData()
        Dim lines As New List(Of String)
        For i As Integer = 1 To 10
            lines.Add("ShowPDF Name:a.pdf User:ANN CID:ab When:20261201 101010")
        Next
        For i As Integer = 1 To 9
            lines.Add("ShowPDF Name:b.pdf User:BOB CID:cd When:20261201 101010")
        Next
        lines.AddRange({"ShowPDF Name:c.pdf NamedDest:Ch1 User:ANN CID:ab When:20261201 101010",
                        "ShowPDF Name:c.pdf NamedDest:Ch1 User:BOB CID:ab When:20261201 101010",
                        "ShowPDF Name:c.pdf NamedDest:Ch2 User:BOB CID:ab When:20261201 101010",
                        "NOAdobeReader Name:a.pdf User:ANN CID:ab When:20261201 101010",
                        "NOAdobeReader Name:b.pdf User:ANN CID:cd When:20261201 101010"})
        File.WriteAllText(Path.Combine(DataDir, "GalveFen_0Doc.xml"), HelpLogXml("29624", lines.ToArray))
        ' Joins the first three cells of each Log Info row, followed by the Total box.
        Dim grid = Function() String.Join(";", Form.qgLog.Rows.Cast(Of DataGridViewRow).Select(
                                              Function(r) r.Cells(0).Value & "," & r.Cells(1).Value & "," & r.Cells(2).Value)) & " total " & Form.txtTotal.Text
        Run(Sub() Form.TabControl1.SelectedTab = Form.tpLog)
        ' The CID list starts with "* All *" and then lists each CID:port found in the log.
        Assert.Equal({"* All *", "ab:29624", "cd:29624"}, Eval(Function() Form.cbCID.Items.Cast(Of String).ToArray))
        Run(Sub() Form.cboLogType.SelectedItem = "showpdf")
        ' The showpdf counts are grouped per document and user; the NamedDest lines count only
        ' under showpdf_nd.
        Assert.Equal("a.pdf,ANN,10;b.pdf,BOB,9 total 19", Eval(grid))
        Run(Sub() Form.qgLog.Sort(Form.qgLog.Columns(2), ComponentModel.ListSortDirection.Ascending))
        ' Sorting by the count column ascending puts b.pdf's 9 before a.pdf's 10.
        Assert.Equal("b.pdf,BOB,9;a.pdf,ANN,10 total 19", Eval(grid))
        Run(Sub() Form.cboLogType.SelectedItem = "showpdf_nd")
        ' showpdf_nd groups by destination: Ch1's two lines give 2, and Ch2's one line gives 1.
        Assert.Equal("Ch1,ANN,2;Ch2,BOB,1 total 3", Eval(grid))
        Run(Sub() Form.cboLogType.SelectedItem = "noadobe")
        Assert.Equal("ab,ANN,2 total 2", Eval(grid))
        Run(Sub()
                Form.cbCID.SelectedItem = "cd:29624"
                Form.cboLogType.SelectedItem = "showpdf"
            End Sub)
        ' With CID cd selected, only cd's b.pdf lines remain.
        Assert.Equal("b.pdf,BOB,9 total 9", Eval(grid))
        Run(Sub()
                Form.dtpLog.Value = Today.AddDays(1)
                Form.cbUseDate.Checked = True
                Form.cboLogType.SelectedItem = "noadobe"
            End Sub)
        ' Filtering on tomorrow's date leaves no rows and a total of 0.
        Assert.Equal(" total 0", Eval(grid))
        ' The date filter is turned off again so later tests see the whole log.
        Run(Sub() Form.cbUseDate.Checked = False)
    End Sub

    <Fact>
    Public Sub ClearSelectionEmptiesTheProcessInfoBoxes()
        ResetData()
        Run(Sub()
                ' All three boxes are filled so the test can show that Clear empties each of them
                ' and the chart.
                Form.txtEvent.Text = "event" : Form.txtSite.Text = "site" : Form.txtLines.Text = "lines"
            End Sub)
        Click(Form.tsbClear)
        Assert.Equal({"", "", ""}, Eval(Function() {Form.txtEvent.Text, Form.txtSite.Text, Form.txtLines.Text}))
        Assert.Equal(0S, Eval(Function() Form.AxMSChart1.RowCount))
    End Sub
End Class
