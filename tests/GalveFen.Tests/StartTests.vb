' J1 and J2: the start, through EntryPoint.main as the program runs it (see Ui.Start).
Public Class StartTests
    ''' <summary>
    ''' Ui.Start runs the program only on its first call; later calls return at once, so every test
    ''' sees the state left by that one start.
    ''' </summary>
    Public Sub New()
        Ui.Start()
    End Sub

    <Fact>
    Public Sub StartShowsSavedCustomersAtSavedSize()
        ' The first box is the clear question, which Ui answers Yes.
        Assert.Equal("Clear old log files?", StartPrompts(0))
        Assert.Equal(New List(Of String) From {"saved1", "saved2"}, StartNames)
        Assert.Equal(New Drawing.Size(900, 700), StartSize)
        Assert.Equal(New Drawing.Point(40, 30), StartLocation)
        Assert.Equal("QCC Customer Info - 3 - North - TELTANOR/OASIS", Eval(Function() Form.Text))
        ' With DataCutoffDate saved as empty, the cutoff box shows today's date.
        Assert.Equal(Format(Now, "MM/dd/yyyy"), Eval(Function() Form.txtDataCutoff.Text))
        ' The YEAR=26 and SITE=007 arguments appear as 2026 and 7.
        Assert.Equal("Yr: 2026 Dist: 3 Site: 7", Eval(Function() Form.tslInfo.Text))
    End Sub

    <Fact>
    Public Sub ClearAtStartEmptiesHelpLogAndResultsAndFirstCustomersCounters()
        ' After Yes and No, five OK boxes report the clearing: 2 customer rows, and 1 row deleted
        ' from each of the help log and the results.
        Assert.Equal(New List(Of String) From {"Clear old log files?", "Click 'NO' to continue - remember to clear old data files by deleting them",
                     "ClearOldLogInfo CustomerFile rows>2", "ClearOldLogInfo Logfile rows>1", "ClearOldLogInfo rows deleted>1<remaining>0",
                     "ClearOldLogInfo Resultfile rows>1", "ClearOldLogInfo rows deleted>1<remaining>0"}, StartPrompts)
        Assert.Equal(0, Help(Path.Combine(StartCopy, "GalveFen_0Doc.xml")).Rows.Count)
        Assert.Equal(0, Results(Path.Combine(StartCopy, "GalveFen_2Result.xml")).Rows.Count)
        Dim customers As DataTable = Ui.Customers(Path.Combine(StartCopy, "GalveFen_1Customer.xml"))
        ' The first customer's counters are zeroed, while the second keeps its saved 5, 9 and 2.
        Assert.Equal({"0", "0", "0"}, {customers.Rows(0)("InitLogin"), customers.Rows(0)("LastLogin"), customers.Rows(0)("LoginsPerDay").ToString})
        Assert.Equal({"5", "9", "2"}, {customers.Rows(1)("InitLogin"), customers.Rows(1)("LastLogin"), customers.Rows(1)("LoginsPerDay").ToString})
    End Sub

    <Fact>
    Public Sub UserSecurityLetsTheUserChangeOnlyToOwnDistrict()
        Dim chgdi As String = Eval(Function() GalveFen.EntryPoint._SecuritySettings("CHGDI"))
        Assert.Equal(180, chgdi.Length)
        ' With DI=3, the 180-character CHGDI string has its only Y at zero-based index 2.
        Assert.Equal(2, chgdi.IndexOf("Y"c))
        Assert.Equal(2, chgdi.LastIndexOf("Y"c))
    End Sub
End Class
