' Handles the main form's commands: menu and toolbar clicks are sent by their caption text to one
' dispatcher, which drops clicks while another command runs and calls the matching handler.
' Customer rows live in _CustomerFile.Data, which is bound to qgCustomer; getting data turns the
' chosen grid rows into _ArrOfCust and passes them to ProcessCustList, while updating recounts
' from _ResultFile and redraws the chart. ShowGraph reads that same table to fill the chart.
' Progress events from _ServerStatusCallBack attach and detach in a start/close cycle.
Imports TELTANORSystem.GUI.Tools
Imports System.Net.NetworkInformation
Imports System.Data.SqlClient
Imports System.IO

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetBase

Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Application.EnableVisualStyles()
    End Sub
    Private _HaveHeader As Boolean = False
    Private _ProcessHelpLog As Boolean = False
    ''' <summary>
    ''' Shows the reason in a critical message box and then closes the form. _IsForcedTermination is
    ''' set before Close, so it is already true while the form's closing events run.
    ''' </summary>
    Public Sub TerminateApplication(ByVal sender As Object, ByVal reason As System.String) Implements TELTANORSystem.TELTANORNetBase.ITerminator.TerminateApplication
        ' {0} and {1} both become line breaks and {2} is the reason, so the cause appears on its
        ' own line below "The reported cause is:".
        Dim msg As String = String.Format("QSSNETBase is about to terminate this application. {0} The reported cause is:{1}{2}", vbCrLf, vbCrLf, reason)
        MsgBox(msg, MsgBoxStyle.Critical)

        _IsForcedTermination = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Puts the application name and the user's district number and name into the caption, and
    ''' shows the current cutoff date.
    ''' </summary>
    Private Sub Main()

        CoreRoutines.SetupFormCaption(Me, ApplicationFriendlyName, UserDiNo & " - " & UserDiName, "TELTANOR/OASIS")
        txtDataCutoff.Text = _DataCutoffDate

    End Sub
    Private _ds As New DataSet
    Private _DTFiles As New DataTable("Files")
    ''' <summary>
    ''' ToolStripItem.ToString returns the item's Text, so each menu caption must match a Case label
    ''' in cmdCentral exactly (after Trim) or the click does nothing.
    ''' </summary>
    Private Sub MenuItemClicked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsmImport.Click, tsmGetOne.Click, tsmGetAll.Click, tsmUpdate.Click, AboutToolStripMenuItem.Click, tsmGridOutput.Click
        cmdCentral(sender.ToString)
    End Sub
    ''' <summary>
    ''' Toolbar buttons are dispatched by their Text in the same way, so renaming a button means
    ''' changing the Case labels too.
    ''' </summary>
    Private Sub tsMain_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMain.ItemClicked
        cmdCentral(e.ClickedItem.Text)
    End Sub
    ''' <summary>
    ''' True while a command runs. Clicks that arrive then, for example while a message box or
    ''' dialog is pumping messages, are dropped, not queued.
    ''' </summary>
    Private CommandBusy As Boolean
    Private Sub cmdCentral(ByVal strCommand As String)
        If CommandBusy = True Then Exit Sub
        CommandBusy = True

        ' Finally frees the command even when it throws, so later clicks are not all dropped.
        Try
            ' Each Case lists both the menu caption and the toolbar caption, including the forms
            ' with a shortcut suffix. Any other text matches no Case and falls through to Finally.
            Select Case strCommand.Trim
                Case "Get Selected Customer", "Get One"

                    cmdGetData()
                Case "Get All Customers", "Get All"

                    cmdGetData(True)
                Case "Update [F9]", "Update"

                    cmdUpdate()
                Case "Print Screen", "Print Screen [F11]"

                    cmdPrintScreen()

                Case "Import Host Data"
                    cmdImport()
                Case "About"
                    ShowAbout()
                Case "Grid Output [Shift+F11]", "Grid Output"
                    ' The grid export goes to the temp subfolder under the user's data path; the
                    ' trailing backslash is part of the folder value.
                    qgCustomer.FileSaveLocation = TELTANORPathDataQCCUser & "\temp\"
                    qgCustomer.OutputGrid()
                ' Empties the three selection boxes and then redraws the chart from the customer
                ' table.
                Case "Clear Selection [Ctrl+F1]"
                    txtEvent.Text = ""
                    txtSite.Text = ""
                    txtLines.Text = ""
                    ShowGraph()
                Case "Clear Selected Customer Logs"
                    ' Needs a current grid row. Customer logs are cleared by that row's Server and
                    ' Port, result logs by its CustomerName and Port, and each file is reloaded
                    ' from disk first and written back after.
                    If MsgBox("Clear selected Customer logs", MsgBoxStyle.YesNo, "Confirm Clear logs") = vbYes Then
                        _CustomerFile.SetupFile(TELTANORPathDataRoot & "\GalveFenData\GalveFen_1Customer.xml")
                        _CustomerFile.ClearOldLogInfo(qgCustomer.Rows(qgCustomer.CurrentRow.Index).Cells(qgCustomer.Columns("Server").Index).Value.ToString, qgCustomer.Rows(qgCustomer.CurrentRow.Index).Cells(qgCustomer.Columns("Port").Index).Value.ToString)
                        _CustomerFile.WriteFile()
                        _ResultFile.SetupFile(TELTANORPathDataRoot & "\GalveFenData\GalveFen_2Result.xml")
                        _ResultFile.ClearOldLogInfo(qgCustomer.Rows(qgCustomer.CurrentRow.Index).Cells(qgCustomer.Columns("CustomerName").Index).Value.ToString, qgCustomer.Rows(qgCustomer.CurrentRow.Index).Cells(qgCustomer.Columns("Port").Index).Value.ToString)
                        _ResultFile.WriteFile()
                        ' SetupFile made a new table, so the grid is rebound to show the cleared row.
                        qgCustomer.DataSource = _CustomerFile.Data
                    End If
            End Select
        Finally
            CommandBusy = False
        End Try
    End Sub

    ''' <summary>
    ''' With All, every grid row whose bound "Selected" value is true goes into _ArrOfCust;
    ''' otherwise only the current row does. ProcessCustList runs even when there is no current row,
    ''' and then it sees whatever _ArrOfCust already held. With All and an empty grid, the method
    ''' exits before that call.
    ''' </summary>
    Private Sub cmdGetData(Optional ByVal All As Boolean = False)

        If All Then
            If qgCustomer.Rows Is Nothing Then Exit Sub
            If qgCustomer.Rows.Count = 0 Then Exit Sub
            ' The array is sized to all grid rows, not to the selected ones. With 5 rows and 2
            ' selected, ctr ends at 2 and entries 2 to 4 stay as ReDim left them.
            ReDim _ArrOfCust(qgCustomer.Rows.Count - 1)
            Dim ctr As Integer = 0
            For Each row As DataGridViewRow In qgCustomer.Rows
                ' Get the underlying DataRow from the DataGridViewRow.
                Dim boundRow As DataRow = Nothing
                ' A row with no DataRowView behind it, such as the new-row placeholder, makes
                ' DirectCast yield Nothing and .Row throw. The empty Catch leaves boundRow as
                ' Nothing, so that row is skipped.
                Try
                    Dim rowView As DataRowView = DirectCast(row.DataBoundItem, DataRowView)
                    boundRow = rowView.Row
                Catch ex As Exception

                End Try
                If boundRow IsNot Nothing Then
                    If CBool(boundRow("Selected")) Then
                        _ArrOfCust(ctr).Cust = boundRow("Name").ToString
                        _ArrOfCust(ctr).Port = boundRow("Port").ToString
                        ctr += 1
                    End If
                End If
            Next
        ElseIf qgCustomer.CurrentRow IsNot Nothing Then
            'Get one
            Dim row As DataGridViewRow = qgCustomer.CurrentRow
            Dim boundRow As DataRow = Nothing
            ' Unlike the All branch, there is no Try here, so a current row without a bound
            ' DataRowView throws out to cmdCentral.
            Dim rowView As DataRowView = DirectCast(row.DataBoundItem, DataRowView)
            boundRow = rowView.Row
            ReDim _ArrOfCust(0)
            _ArrOfCust(0).Cust = boundRow("Name").ToString
            _ArrOfCust(0).Port = boundRow("Port").ToString
        End If
        ProcessCustList()
    End Sub
    ''' <summary>
    ''' Recomputes the customer counts from the result file while the grid is hidden, shows the grid
    ''' again, then redraws the chart from the updated table.
    ''' </summary>
    Private Sub cmdUpdate()
        tslStatus.Text = "Start Update of Stats"
        qgCustomer.Visible = False
        _CustomerFile.UpdateCustomerCounts(_ResultFile)
        qgCustomer.Visible = True
        tslStatus.Text = "End Update of Stats"
        ShowGraph()
    End Sub
    ''' <summary>
    ''' Makes two passes over the customer table with the same filter. A row counts only if Success
    ''' and Graph are not DBNull, Selected, Graph and Success are true, and LoginsPerDay is above
    ''' zero. The first pass sizes the chart, the second fills it.
    ''' </summary>
    Private Sub ShowGraph()
        Dim maxLogin As Integer = 0
        Dim dt As DataTable = _CustomerFile.Data
        Dim rowcount As Integer = 0
        For Each dr As DataRow In dt.Rows
            If dr Is Nothing Then Continue For
            'Screen for just successful, graph, selected
            If dr.Item("Success") IsNot System.DBNull.Value And dr.Item("Graph") IsNot System.DBNull.Value Then

                If CBool(dr.Item("Selected")) And CBool(dr.Item("Graph")) And CBool(dr.Item("Success")) And Val(dr.Item("LoginsPerDay")) > 0.0 Then
                    If Val(dr.Item("LoginsPerDay")) > maxLogin Then maxLogin = CInt(Val(dr.Item("LoginsPerDay")))
                    rowcount += 1
                End If
            End If
        Next
        ' CShort throws an OverflowException if more than 32767 rows pass the filter.
        AxMSChart1.RowCount = CShort(rowcount)
        ' Three columns, minus one for each unchecked box. With Jobs unchecked and Modules
        ' checked, it is 3 to 2, leaving logins and modules; with both unchecked it is 2 and then
        ' 1.
        AxMSChart1.ColumnCount = CShort(3)

        'Check box for Jobs and modules existing 
        If Not cbShowJobs.Checked Then AxMSChart1.ColumnCount = CShort(2)
        If Not cbShowModules.Checked Then AxMSChart1.ColumnCount -= CShort(1)
        ' Reset so the second pass numbers rows from 1, as the chart's Row property expects, and
        ' ends at the count set above.
        rowcount = 0
        For Each dr As DataRow In dt.Rows
            If dr Is Nothing Then Continue For
            'Screen for just successful, graph, selected
            If dr.Item("Success") IsNot System.DBNull.Value And dr.Item("Graph") IsNot System.DBNull.Value Then
                If CBool(dr.Item("Selected")) And CBool(dr.Item("Graph")) And CBool(dr.Item("Success")) And Val(dr.Item("LoginsPerDay")) > 0.0 Then
                    rowcount += 1
                    ' Column 1 always holds logins, then modules, then jobs, each only if its box
                    ' is checked. This matches the column count worked out above.
                    AxMSChart1.Row = CShort(rowcount)
                    AxMSChart1.Column = CShort(1)
                    ' Values above txtMax are drawn at txtMax. If txtMax is empty or not numeric,
                    ' Val returns 0 and no value is capped.
                    If Val(txtMax.Text) > 0 And Val(dr.Item("LoginsPerDay").ToString) > Val(txtMax.Text) Then
                        AxMSChart1.Data = txtMax.Text
                    Else
                        AxMSChart1.Data = dr.Item("LoginsPerDay").ToString
                    End If

                    If cbShowModules.Checked Then
                        AxMSChart1.Column += CShort(1)
                        ' Modules and jobs are capped at txtMax the same way as logins.
                        If Val(txtMax.Text) > 0 And Val(dr.Item("ModulesPerDay")) > Val(txtMax.Text) Then
                            AxMSChart1.Data = txtMax.Text
                        Else
                            AxMSChart1.Data = dr.Item("ModulesPerDay").ToString
                        End If

                    End If
                    If cbShowJobs.Checked Then
                        AxMSChart1.Column += CShort(1)
                        If Val(txtMax.Text) > 0 And Val(dr.Item("JobsPerDay")) > Val(txtMax.Text) Then
                            AxMSChart1.Data = txtMax.Text
                        Else
                            AxMSChart1.Data = dr.Item("JobsPerDay").ToString
                        End If

                    End If
                    ' Each chart row is labelled with the customer's Name.
                    AxMSChart1.RowLabel = dr.Item("Name").ToString
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Prints the form, reports it in the status bar, and repaints.
    ''' </summary>
    Private Sub cmdPrintScreen()

        PrintForm()
        tslStatus.StatusBarSetMSG("Screen print has been routed to local printer")
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' The dialog starts at the system drivers\etc folder with "hosts" preselected. Its result is
    ''' not checked: only File.Exists on the chosen name decides whether the import goes on.
    ''' </summary>
    Private Sub cmdImport()
        OpenFileDialog1.Title = "Please Select Host File to Import"
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\drivers\etc"
        OpenFileDialog1.FileName = "hosts"
        OpenFileDialog1.ShowDialog()
        If Not File.Exists(OpenFileDialog1.FileName) Then
            MsgBox("No Host file found with this name:" & OpenFileDialog1.FileName)
            Exit Sub
        End If
        ' Open the file to read from.  
        Using sr As StreamReader = File.OpenText(OpenFileDialog1.FileName)
            Dim linefrommap As String
            linefrommap = sr.ReadLine()
            While (Not linefrommap Is Nothing)
                If linefrommap IsNot Nothing Then
                    Dim arrString() As String
                    arrString = Split(linefrommap, vbTab)

                    If arrString.GetUpperBound(0) > 2 Then
                        If arrString(3) IsNot Nothing Then
                            If arrString(3).Length > 0 Then
                                _CustomerFile.AddRow(arrString(3), arrString(3), arrString(0), "29624", True)
                            End If
                        End If
                    End If


                End If
                linefrommap = sr.ReadLine()
            End While
        End Using
        ' Rebinds the grid so the imported rows appear.
        qgCustomer.DataSource = _CustomerFile.Data
    End Sub

    Private Sub tmrStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick
        UpdateDateTimeInfo()
    End Sub

    Private Sub UpdateDateTimeInfo()
        tslDate.Text = Now.ToShortDateString
        tslTime.Text = Date.Now.ToLongTimeString
        ' Shows the full year, the district and the processed site number; it is refreshed on
        ' every timer tick along with the date and time.
        tslInfo.Text = "Yr: " & getFullYear(UserYear) & " Dist: " & UserDiNo & " Site: " & ProcessSiteNumber(UserSite)
    End Sub
    ''' <summary>
    ''' Only StartProgress is attached at first; the other progress handlers join when a start event
    ''' arrives.
    ''' </summary>
    Private Sub RegisterEventDelegates()
        AddHandler _ServerStatusCallBack.StartProgress, AddressOf StartProgressInStatusBar
    End Sub
    ''' <summary>
    ''' ToolStripProgressBar.Value throws ArgumentOutOfRangeException if progress is outside the
    ''' bar's Minimum to Maximum range.
    ''' </summary>
    Private Sub UpdateProgressinStatusBar(ByVal sender As Object, ByVal progress As Integer)
        tspStatus.Value = progress
    End Sub
    ''' <summary>
    ''' Swaps itself out for the Close and Progress handlers, so each is attached once per cycle. A
    ''' second StartProgress before CloseProgress finds no handler attached.
    ''' </summary>
    Private Sub StartProgressInStatusBar(ByVal sender As Object)
        RemoveHandler _ServerStatusCallBack.StartProgress, AddressOf StartProgressInStatusBar
        AddHandler _ServerStatusCallBack.CloseProgress, AddressOf CloseProgressInStatusBar
        AddHandler _ServerStatusCallBack.Progress, AddressOf UpdateProgressinStatusBar
        tspStatus.Visible = True
    End Sub

    ''' <summary>
    ''' Reverses the swap: it detaches the Close and Progress handlers, hides the bar, and attaches
    ''' StartProgress again for the next run.
    ''' </summary>
    Private Sub CloseProgressInStatusBar(ByVal sender As Object)
        RemoveHandler _ServerStatusCallBack.CloseProgress, AddressOf CloseProgressInStatusBar
        RemoveHandler _ServerStatusCallBack.Progress, AddressOf UpdateProgressinStatusBar
        AddHandler _ServerStatusCallBack.StartProgress, AddressOf StartProgressInStatusBar
        tspStatus.Visible = False
    End Sub
    ''' <summary>
    ''' Loads each menu and toolbar image by icon name and converts it to a bitmap, then makes the
    ''' toolbar buttons visible and enables Print.
    ''' </summary>
    Private Sub SetupIcons()
        With Me
            .mnuClearSettings.Image = TELTANORGlobal.GetTELTANORIcon("icoTRASH24").ToBitmap
            .mnuShowStatus.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSSTUDENTINFO24").ToBitmap
            .mnuExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
            .tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
            .tsmUpdate.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSPERPAYQUERY24").ToBitmap
        End With

        tsbGetAll.Image = TELTANORGlobal.GetTELTANORIcon("icoPENCILSMALL24").ToBitmap
        tsbUpdate2.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbUpdate.Image = TELTANORGlobal.GetTELTANORIcon("icoFLOPPY24").ToBitmap
        tsbImport.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATERAW24").ToBitmap
        tsbInspect.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap
        tsbChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap

        tsbDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsbDeleteAll.Image = TELTANORGlobal.GetTELTANORIcon("icoCANCEL24").ToBitmap
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap

        tsbClearCustomer.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap

        tsbPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbAdd.ToolTipText = "Add [Ctrl+F6]"
        tsbAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        tsbGetOne.ToolTipText = "Get One Site"
        tsbGetOne.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDEROPTION24").ToBitmap

        tsbGetAll.ToolTipText = "Get All Sites"
        ' Replaces the tsbGetAll image set earlier in this method, so this icon is the one shown.
        tsbGetAll.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDEROPTIONS24").ToBitmap
        ToolStripSeparator3.Visible = True

        tsbUpdate.Visible = True
        tsbInspect.Visible = True
        tsbChange.Visible = True

        tsbDelete.Visible = True
        tsbDeleteAll.Visible = True
        tsbClear.Visible = True

        tsbImport.Visible = True
        tsbGridOutput.Visible = True
        tsbPrint.Visible = True
        tsbPrint.Enabled = True
    End Sub


    Private Sub HandleMenu(ByVal sender As Object, ByVal e As System.EventArgs, ByVal Tag As String)
        'Clear for now
    End Sub
End Class
