' Test helpers: one UI thread runs GalveFen's own start (EntryPoint.main) and then its message loop;
' tests run their steps on that thread, answer the program's message boxes and file dialog there,
' and start the CustomerHost stand-in as a process of its own.
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ui
    Public ReadOnly DataRoot As String = Path.Combine(Path.GetTempPath(), "GalveFenTests_" & Process.GetCurrentProcess.Id)
    Public ReadOnly DataDir As String = Path.Combine(DataRoot, "GalveFenData")
    ''' <summary>A copy of GalveFenData as the start left it, and the prompts the start showed.</summary>
    Public ReadOnly StartCopy As String = Path.Combine(DataRoot, "AtStart")
    Public StartPrompts As List(Of String)
    Public StartSize As Drawing.Size
    Public StartLocation As Drawing.Point
    Public StartNames As List(Of String)

    Private ReadOnly _Answers As New Queue(Of String)
    Private ReadOnly _Prompts As New List(Of String)
    Private _Timer As Windows.Forms.Timer
    Private _Started As Boolean

    Public ReadOnly Property Form As GalveFen.frmMain
        Get
            Return GalveFen.EntryPoint._mainForm
        End Get
    End Property

    ''' <summary>Starts the program once: saved files in the data root, Yes then No to the clear prompts.</summary>
    Public Sub Start()
        If _Started Then Return
        _Started = True
        Directory.CreateDirectory(DataDir)
        Dim customers As New GalveFen.CustomerFile
        customers.SetupFile(Path.Combine(DataDir, "GalveFen_1Customer.xml"))
        customers.AddRow("saved1", "Saved one", "10.0.0.1", "29624", True)
        customers.AddRow("saved2", "Saved two", "10.0.0.2", "29624", True)
        For Each row As DataRow In customers.Data.Rows
            row("InitLogin") = 5 : row("LastLogin") = 9 : row("LoginsPerDay") = 2
        Next
        customers.WriteFile()
        Dim results As New GalveFen.ResultFile
        results.SetupFile(Path.Combine(DataDir, "GalveFen_2Result.xml"))
        results.AddRow("saved1", "29624", 10, 2, 3)
        results.WriteFile()
        File.WriteAllText(Path.Combine(DataDir, "GalveFen_0Doc.xml"), HelpLogXml("29624", "ShowPDF Name:a.pdf User:ANN CID:ab When:20261201 101010"))
        File.WriteAllLines(Path.Combine(DataRoot, "QSSXDS_tester.settings"), {
            "GENERAL" & vbTab & "FRMMAIN-HEIGHT" & vbTab & "700" & vbTab & "h", "GENERAL" & vbTab & "FRMMAIN-WIDTH" & vbTab & "900" & vbTab & "w",
            "GENERAL" & vbTab & "FRMMAIN-TOP" & vbTab & "40" & vbTab & "t", "GENERAL" & vbTab & "FRMMAIN-LEFT" & vbTab & "30" & vbTab & "l"})
        GalveFen.My.Settings.DataCutoffDate = ""
        GalveFen.My.Settings.Save()
        Dim ready As New ManualResetEventSlim
        Dim ui As New Thread(
            Sub()
                Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
                _Timer = New Windows.Forms.Timer With {.Interval = 50}
                AddHandler _Timer.Tick,
                    Sub()
                        AnswerOpenBox()
                        If Not ready.IsSet AndAlso Form.Visible Then
                            StartPrompts = New List(Of String)(_Prompts)
                            StartSize = Form.Size
                            StartLocation = Form.Location
                            StartNames = Form.qgCustomer.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList
                            Directory.CreateDirectory(StartCopy)
                            For Each f As String In Directory.GetFiles(DataDir, "*.xml")
                                File.Copy(f, Path.Combine(StartCopy, Path.GetFileName(f)))
                            Next
                            ready.Set()
                        End If
                    End Sub
                For Each answer As String In {"Yes", "No", "OK", "OK", "OK", "OK", "OK"}
                    _Answers.Enqueue(answer)
                Next
                _Timer.Start()
                GalveFen.EntryPoint.main({"/DATAROOT=" & DataRoot, "USER=tester", "DI=3", "DINAME=North", "YEAR=26", "SITE=007"})
            End Sub)
        ' Mono's finalizers of undisposed double buffers fail once the display is gone: dispose the window first.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            Form.Invoke(Sub() Form.Dispose())
                                                            Directory.Delete(DataRoot, True)
                                                        End Sub
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        If Not ready.Wait(60000) Then Throw New TimeoutException("GalveFen did not show its main window")
    End Sub

    ''' <summary>Runs a step on the UI thread; answers are given in turn to the boxes it opens. Returns their prompts.</summary>
    Public Function Run(ByVal action As Action, ByVal ParamArray answers() As String) As List(Of String)
        Start()
        Dim seen As List(Of String) = Nothing
        Form.Invoke(Sub()
                        _Prompts.Clear()
                        _Answers.Clear()
                        For Each answer As String In answers
                            _Answers.Enqueue(answer)
                        Next
                        action()
                        seen = New List(Of String)(_Prompts)
                    End Sub)
        Return seen
    End Function

    ''' <summary>Clicks a toolbar button as a mouse click does: the toolbar raises ItemClicked (Mono's PerformClick does not).</summary>
    Public Function Click(ByVal button As ToolStripItem, ByVal ParamArray answers() As String) As List(Of String)
        Return Run(Sub() GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).
                           Invoke(button.Owner, {New ToolStripItemClickedEventArgs(button)}), answers)
    End Function

    ''' <summary>The prompts of the boxes opened since the last Run, answered or not.</summary>
    Public Function PromptsSeen() As List(Of String)
        Return Eval(Function() New List(Of String)(_Prompts))
    End Function

    ''' <summary>Runs a step that closes the main window: the program's closing work runs, then the close is
    ''' cancelled (FormClosed would End the test process) and the window shown again.</summary>
    Public Function CloseWithoutEnd(ByVal action As Action, ByVal ParamArray answers() As String) As List(Of String)
        Dim cancel As FormClosingEventHandler = Sub(sender, e) e.Cancel = True
        Return Run(Sub()
                       AddHandler Form.FormClosing, cancel
                       action()
                       RemoveHandler Form.FormClosing, cancel
                       Form.Visible = True
                       Form.tmrStatus.Enabled = True
                   End Sub, answers)
    End Function

    Public Function Eval(Of T)(ByVal f As Func(Of T)) As T
        Start()
        Return CType(Form.Invoke(f), T)
    End Function

    ''' <summary>Lets the UI thread work until the condition holds there.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until Eval(condition)
            If Now > until Then Throw New TimeoutException("condition not met")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Presses the answer's button in an open message box, opens the answer's path (or Cancel) in a file dialog, closes other dialogs.</summary>
    Private Sub AnswerOpenBox()
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Not box.Modal Then Continue For
            Dim answer As String = If(_Answers.Count > 0, _Answers.Dequeue, Nothing)
            Dim buttons = AllControls(box).OfType(Of Button).ToList
            Select Case box.GetType.Name
                Case "MessageBoxForm"
                    _Prompts.Add(CStr(box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    Dim pressed As Button = buttons.FirstOrDefault(Function(b) b.Text = answer)
                    If pressed Is Nothing Then pressed = buttons.Last
                    pressed.PerformClick()
                Case "DialogForm"
                    _Prompts.Add(box.Text)
                    If answer Is Nothing OrElse answer = "Cancel" Then
                        buttons.First(Function(b) b.Text.Replace("&", "") = "Cancel").PerformClick()
                    Else
                        AllControls(box).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                        buttons.First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                    End If
                Case Else
                    _Prompts.Add(box.Text & ": " & String.Join(" ", AllControls(box).Select(Function(c) c.Text)))
                    box.Close()
            End Select
            Return
        Next
    End Sub

    Private Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each inner As Control In AllControls(child)
                Yield inner
            Next
        Next
    End Function

    ''' <summary>Empties GalveFenData and sets the program's files up again, with these customers (name, port, use).</summary>
    Public Sub ResetData(ByVal ParamArray customers() As Object)
        Run(Sub()
                For Each f As String In Directory.GetFiles(DataDir)
                    File.Delete(f)
                Next
                GalveFen.EntryPoint._CustomerFile.SetupFile(Path.Combine(DataDir, "GalveFen_1Customer.xml"))
                GalveFen.EntryPoint._ResultFile.SetupFile(Path.Combine(DataDir, "GalveFen_2Result.xml"))
                GalveFen.EntryPoint._LogFile = New GalveFen.DocFile
                For i As Integer = 0 To customers.Length - 1 Step 3
                    GalveFen.EntryPoint._CustomerFile.AddRow(customers(i), customers(i), "127.0.0.1", customers(i + 1), customers(i + 2))
                Next
                Form.qgCustomer.DataSource = GalveFen.EntryPoint._CustomerFile.Data
                Form.txtEvent.Text = ""
                Form.txtLines.Text = ""
            End Sub)
    End Sub

    ''' <summary>A help-log file as DocFile writes it, holding the rows that AddRow makes of these lines.</summary>
    Public Function HelpLogXml(ByVal port As String, ByVal ParamArray lines() As String) As String
        Dim path As String = IO.Path.Combine(DataRoot, "helplog" & Guid.NewGuid.ToString("N"))
        Dim doc As New GalveFen.DocFile
        doc.SetupFile(path)
        For Each line As String In lines
            doc.AddRow(line, port)
        Next
        doc.WriteFile()
        Return File.ReadAllText(path & ".xml")
    End Function

    ''' <summary>The rows of a file as the program's DocFile, ResultFile or CustomerFile reads it.</summary>
    Public Function Help(ByVal file As String) As DataTable
        Dim doc As New GalveFen.DocFile
        doc.SetupFile(file.Substring(0, file.Length - 4))
        Return doc.Data
    End Function

    Public Function Results(ByVal file As String) As DataTable
        Dim result As New GalveFen.ResultFile
        result.SetupFile(file)
        Return result.Data
    End Function

    Public Function Customers(ByVal file As String) As DataTable
        Dim customer As New GalveFen.CustomerFile
        customer.SetupFile(file)
        Return customer.Data
    End Function

    ''' <summary>A free loopback port.</summary>
    Public Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    ''' <summary>Starts CustomerHost on 127.0.0.1 with a report and help log written from these lines.</summary>
    Public Sub WithHost(ByVal port As Integer, ByVal report() As String, ByVal helpLog() As String, ByVal action As Action)
        Dim reportFile As String = Path.Combine(DataRoot, "report_" & port & ".txt")
        Dim helpFile As String = Path.Combine(DataRoot, "help_" & port & ".txt")
        File.WriteAllLines(reportFile, report)
        File.WriteAllLines(helpFile, helpLog)
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), "CustomerHost.exe")
        Dim info As New ProcessStartInfo(Process.GetCurrentProcess.MainModule.FileName,
                                         String.Format("""{0}"" 127.0.0.1 {1} ""{2}"" ""{3}""", exe, port, reportFile, helpFile)) With {
                                         .UseShellExecute = False, .RedirectStandardOutput = True}
        Dim host As Process = Process.Start(info)
        Try
            host.StandardOutput.ReadLine()
            action()
        Finally
            host.Kill()
        End Try
    End Sub

    ''' <summary>A host that sends the first reply (a header, or nothing) to each connection, each later reply
    ''' once a request has come in, and then stays silent.</summary>
    Public Function SilentHost(ByVal port As Integer, ByVal ParamArray replies() As String) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim accept As New Thread(Sub()
                                     Try
                                         Do
                                             Dim client As TcpClient = listener.AcceptTcpClient
                                             For i As Integer = 0 To replies.Length - 1
                                                 If i > 0 Then client.GetStream.Read(New Byte(4095) {}, 0, 4096)
                                                 Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(replies(i))
                                                 client.GetStream.Write(bytes, 0, bytes.Length)
                                             Next
                                         Loop
                                     Catch ex As Exception
                                     End Try
                                 End Sub) With {.IsBackground = True}
        accept.Start()
        Return listener
    End Function
End Module
