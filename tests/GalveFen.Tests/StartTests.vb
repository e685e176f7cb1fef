' J1 and J2: the start, through EntryPoint.main as the program runs it (see Ui.Start).
Public Class StartTests
    Public Sub New()
        Ui.Start()
    End Sub

    <Fact>
    Public Sub StartShowsSavedCustomersAtSavedSize()
        Assert.Equal("Clear old log files?", StartPrompts(0))
        Assert.Equal(New List(Of String) From {"saved1", "saved2"}, StartNames)
        Assert.Equal(New Drawing.Size(900, 700), StartSize)
        Assert.Equal(New Drawing.Point(40, 30), StartLocation)
        Assert.Equal("QCC Customer Info - 3 - North - TELTANOR/OASIS", Eval(Function() Form.Text))
        Assert.Equal(Format(Now, "MM/dd/yyyy"), Eval(Function() Form.txtDataCutoff.Text))
        Assert.Equal("Yr: 2026 Dist: 3 Site: 7", Eval(Function() Form.tslInfo.Text))
    End Sub
End Class
