' Turns text received on ClientSocket1 into stored rows and drives the form's customer and log
' grids. Incoming data is split on the socket's SentinelBegin marker. Each record that is long
' enough and lacks three marker strings loses a fixed head and tail, and its payload is cut into
' 256-character slices that become rows in _LogFile (CID help data) or _DataFile (customer data).
' Both paths send a line count and the slices to ShowData, write the file and clear the socket's
' timeout flag; customer data also writes results and stamps the matching customer row. The log
' tab reloads _LogFile from a fixed path, fills cbCID with CID:Port pairs, and BuildLogGrid counts
' the rows chosen by CID, date and process in groups.
#Region " Imports "

Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.GUI
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Timers

#End Region


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

#Region " Functions "

    ''' <summary>
    ''' Acts only when the data contains "CID:". The two characters after the first "CID:" name the
    ''' CID whose rows are first removed from _LogFile for this port, and the new slices are then
    ''' added with that port. With the QDBI data type a record needs more than 200 characters,
    ''' otherwise more than 255. Both paths also need more than 114 characters and skip any record
    ''' containing one of the three marker strings.
    ''' </summary>
    Private Sub AddHelpData(ByVal data As String)
        Dim records() As String
        Dim strLine As String
        Dim bDataServer As Boolean
        Dim payload As String
        Dim slice As String
        Dim intlenstring As Integer
        Dim intLinesProcessed As Integer
        Dim i, j As Integer
        Me.BeginInvoke(New UpdateUIHandler(AddressOf Me.ShowEvent), New Object() {" AddHelpData - Have Data:", data.Length.ToString()})
        records = Strings.Split(data, ClientSocket1.SentinelBegin)
        strLine = ""
        payload = ""
        slice = ""
        intlenstring = 0
        bDataServer = (_MySocketProxy.ServerDataType = "QDBI")
        If data.Contains("CID:") Then
            _LogFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_0Doc")
            ' Substring(IndexOf + 4, 2) takes the two characters after the first "CID:", so
            ' "xxCID:AB..." yields "AB". Data ending less than two characters after the marker
            ' makes this throw, and this line sits outside every Try.
            _LogFile.RemoveCIDFromFile(data.Substring(data.IndexOf("CID:") + 4, 2), ClientSocket1.Port)

            Try
                If bDataServer Then
                    For i = 0 To records.Length - 1
                        If records(i) <> Nothing And records(i).Length > 114 Then
                            ' InStr returns 0 when the text is absent, so "< 1" keeps only records
                            ' that contain none of the three markers.
                            If InStr(records(i), "010100NN") < 1 And InStr(records(i), "810101NN") < 1 And InStr(records(i), "810103NN") < 1 Then
                                If records(i).Length > 200 Then
                                    Try
                                        ' The payload starts at index 106 and runs Length - 110
                                        ' characters, so it drops the first 106 and the last 4: a
                                        ' 300-character record gives a 190-character payload
                                        ' covering indexes 106 to 295.
                                        payload = records(i).Substring(106, records(i).Length - 110)
                                        ' Any payload produces rows, so a record just over the
                                        ' threshold above is kept too.
                                        If payload.Length > 0 Then
                                            ' Walks the payload in 256-character steps, and the
                                            ' last slice takes what remains: a 490-character
                                            ' payload gives slices of 256 and 234.
                                            For j = 0 To payload.Length - 1 Step 256
                                                intlenstring = 256
                                                If j + 256 > payload.Length Then
                                                    intlenstring = payload.Length - j
                                                End If
                                                slice = payload.Substring(j, intlenstring)
                                                If InStr(slice, vbCrLf) > 0 Then
                                                    ' Each line break becomes two spaces, which keeps
                                                    ' the slice length and keeps every slice on one line
                                                    ' of strLine, where vbCrLf separates slices.
                                                    slice = slice.Replace(vbCrLf, "  ")
                                                End If
                                                ' Slices holding only whitespace are neither stored
                                                ' nor counted.
                                                If slice.Trim.Length > 0 Then
                                                    _LogFile.AddRow(slice, ClientSocket1.Port)
                                                    strLine = strLine & slice & vbCrLf
                                                    intLinesProcessed += 1
                                                End If
                                            Next
                                        End If
                                    Catch x1 As Exception
                                        ' Shows a message for the failing record only. The loop
                                        ' goes on with the next record, and slices already added
                                        ' stay.
                                        MsgBox("error found")
                                    End Try
                                End If
                            End If
                        End If
                    Next
                Else
                    ' Repeats the QDBI path, except that a record needs more than 255 characters.
                    For i = 0 To records.Length - 1
                        If records(i) <> Nothing And records(i).Length > 114 Then
                            If InStr(records(i), "010100NN") < 1 And InStr(records(i), "810101NN") < 1 And InStr(records(i), "810103NN") < 1 Then
                                If records(i).Length > 255 Then
                                    Try
                                        payload = records(i).Substring(106, records(i).Length - 110)
                                        If payload.Length > 0 Then
                                            For j = 0 To payload.Length - 1 Step 256
                                                intlenstring = 256
                                                If j + 256 > payload.Length Then
                                                    intlenstring = payload.Length - j
                                                End If
                                                slice = payload.Substring(j, intlenstring)
                                                If InStr(slice, vbCrLf) > 0 Then
                                                    slice = slice.Replace(vbCrLf, "  ")
                                                End If
                                                If slice.Trim.Length > 0 Then
                                                    _LogFile.AddRow(slice, ClientSocket1.Port)
                                                    strLine = strLine & slice & vbCrLf
                                                    intLinesProcessed += 1
                                                End If
                                            Next
                                        End If
                                    Catch x1 As Exception
                                        MsgBox("error found")
                                    End Try
                                End If
                            End If
                        End If
                    Next
                End If
            Catch x As Exception
                ' An error outside the per-record Try ends the loop early, but the block below
                ' still reports and writes whatever was gathered.
                MsgBox("error found")
            End Try
            Try
                ' The count header goes before the slices, so ShowData receives "Lines:N", a line
                ' break, then one slice per line.
                strLine = "Lines:" + intLinesProcessed.ToString & vbCrLf & strLine
                ' BeginInvoke queues ShowData on the form's thread and returns at once, so the
                ' display may update after the file write below.
                Me.BeginInvoke(New UpdateUIHandler(AddressOf Me.ShowData), New Object() {"Event", strLine})
                _LogFile.WriteFile()
                tslStatus.Text = "ProcessCustList DONE Cust:" + ClientSocket1.CurrentCustomerName
                ' The steps of this Try run in order and stop at the first exception, so a failed
                ' write leaves the status text and the timeout flag unchanged.
                ClientSocket1.TimeOutEnabled = False
            Catch x1 As Exception
                MsgBox("error found")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Handles customer data like the non-QDBI path of AddHelpData: records over 255 characters, a
    ''' 106-character head and 4-character tail removed, and 256-character slices. The slices go
    ''' into _DataFile, whose path comes from the current customer name and port, and there is no
    ''' CID check. After writing, it records results in _ResultFile and stamps the customer's grid
    ''' row as successful.
    ''' </summary>
    Private Sub ProcessData(ByVal data As String)
        Dim records() As String
        Dim strLine As String
        Dim slice As String
        Dim payload As String

        Dim i, j, intLinesProcessed As Integer
        Dim intlenstring As Integer
        Me.BeginInvoke(New UpdateUIHandler(AddressOf Me.ShowEvent), New Object() {" ProcessData - Have Data:", data.Length.ToString()})
        records = Strings.Split(data, ClientSocket1.SentinelBegin)
        strLine = ""
        slice = ""
        payload = ""
        intlenstring = 0
        ' The file is set up before parsing, so each customer and port pair gets its own file:
        ' customer X on port 5000 uses GalveFen_3Data_X_5000 under the data root.
        _DataFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_3Data_" & ClientSocket1.CurrentCustomerName & "_" & ClientSocket1.CurrentPort.ToString())

        Try
            For i = 0 To records.Length - 1
                If records(i) <> Nothing And records(i).Length > 114 Then
                    If InStr(records(i), "010100NN") < 1 And InStr(records(i), "810101NN") < 1 And InStr(records(i), "810103NN") < 1 Then
                        If records(i).Length > 255 Then
                            Try
                                payload = records(i).Substring(106, records(i).Length - 110)
                                If payload.Length > 0 Then
                                    For j = 0 To payload.Length - 1 Step 256
                                        intlenstring = 256
                                        If j + 256 > payload.Length Then
                                            intlenstring = payload.Length - j
                                        End If
                                        slice = payload.Substring(j, intlenstring)
                                        If InStr(slice, vbCrLf) > 0 Then
                                            slice = slice.Replace(vbCrLf, "  ")
                                        End If
                                        If slice.Trim.Length > 0 Then
                                            _DataFile.AddRow(slice)
                                            strLine = strLine & slice & vbCrLf
                                            intLinesProcessed += 1
                                        End If
                                    Next
                                End If
                            Catch x As Exception
                                MsgBox("error found")
                            End Try
                        End If

                    End If

                End If

            Next
        Catch x As Exception
            MsgBox("error found")
        End Try
        Try
            strLine = "Lines:" + intLinesProcessed.ToString & vbCrLf & strLine
            Me.BeginInvoke(New UpdateUIHandler(AddressOf Me.ShowData), New Object() {"Event", strLine})
            _DataFile.WriteFile()
            ' WriteResults takes the port as text, while UpdateCustomer below takes the integer
            ' and compares its text form.
            _DataFile.WriteResults(_ResultFile, ClientSocket1.CurrentCustomerName, ClientSocket1.CurrentPort.ToString())
            tslStatus.Text = "ProcessCustList DONE Cust:" + ClientSocket1.CurrentCustomerName
            ' Runs only if every earlier step of this Try succeeded, and leaves Success at its
            ' default of True.
            UpdateCustomer(ClientSocket1.CurrentCustomerName, ClientSocket1.CurrentPort)
            ClientSocket1.TimeOutEnabled = False
        Catch x As Exception
            MsgBox("error found")
        End Try

    End Sub
    ''' <summary>
    ''' Collects the lowercased names of entries in Directory whose names contain Prefix anywhere,
    ''' in enumeration order, then walks back from the last. For a name with more than three
    ''' underscore-separated fields, it finds the first earlier name sharing the third field. It
    ''' then deletes the names in the run after that one and before the current one, keeping both
    ''' ends of the run. Any exception ends the whole pass silently, such as a compared name with
    ''' fewer than three fields.
    ''' </summary>
    Private Sub ClearOldDataFiles(ByVal Directory As String, ByVal Prefix As String)
        Dim objDI As New DirectoryInfo(Directory)
        Dim fileCount As Integer
        Dim strFiles() As String
        Dim i As Integer
        Dim nameFields() As String
        Dim otherFields() As String
        Dim n As Integer
        Dim j As Integer
        Try
            ' VB array sizes are upper indexes, so this holds one slot more than there are
            ' entries; only slots 0 to fileCount are filled.
            strFiles = New String(objDI.GetFileSystemInfos.Length) {}
            fileCount = -1
            ' This loop leaves _fileObject holding the last entry enumerated. AddFileRow reads that
            ' value.
            For Each _fileObject In objDI.GetFileSystemInfos
                If _fileObject.Name.Contains(Prefix) Then
                    fileCount += 1
                    strFiles(fileCount) = _fileObject.Name.ToLower
                End If
            Next

            '''' Working Loops For Array
            For i = fileCount To 1 Step -1
                nameFields = strFiles(i).Split("_"c)
                If nameFields.GetUpperBound(0) > 2 Then
                    ' Example: a_b_K_1, a_b_K_2 and a_b_K_3 at indexes 0 to 2. With i = 2, n = 0
                    ' matches and index 1 is deleted. j stops at 2 because j < i fails, so indexes
                    ' 0 and 2 remain.
                    For n = 0 To i - 1
                        otherFields = strFiles(n).Split("_"c)
                        If nameFields(2) = otherFields(2) Then
                            j = n + 1
                            otherFields = strFiles(j).Split("_"c)
                            Do While nameFields(2) = otherFields(2) And j < i
                                ' The path is Directory followed directly by the name, so
                                ' Directory must end with a path separator.
                                File.Delete(Directory & strFiles(j))
                                j += 1
                                otherFields = strFiles(j).Split("_"c)
                            Loop
                            ' Setting the counter to n makes Next continue from n - 1, so names
                            ' inside the handled run are not visited again.
                            i = n
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Finds the first grid row whose bound Name and Port match as text, stamps LastCheckedDateTime
    ''' with the current time and Success with the flag, then commits the edit and stops. Rows not
    ''' bound to a DataRowView throw inside the Try and are skipped. If no row matches, nothing
    ''' changes.
    ''' </summary>
    Private Sub UpdateCustomer(ByVal CustomerName As String, ByVal Port As Integer, Optional ByVal Success As Boolean = True)
        Dim myRow As DataGridViewRow
        Dim myDR As DataRow
        Dim myDRV As DataRowView

        If Not qgCustomer.Rows Is Nothing Then
            If qgCustomer.Rows.Count = 0 Then Exit Sub
            For Each myRow In qgCustomer.Rows
                myDR = Nothing
                Try
                    myDRV = CType(myRow.DataBoundItem, DataRowView)
                    myDR = myDRV.Row
                    If Not myDR Is Nothing Then
                        If myDR("Name").ToString = CustomerName And myDR("Port").ToString = Port.ToString Then
                            myDR("LastCheckedDateTime") = Now
                            If Success Then
                                myDR("Success") = True
                            Else
                                myDR("Success") = False
                            End If

                            qgCustomer.EndEdit()
                            Exit Sub
                        End If
                    End If
                Catch x As Exception

                End Try
            Next
        End If
    End Sub
    Private Sub AddToMessages(ByVal value As String)
    End Sub
#End Region
    Private Structure Cust_Port
        Public Cust As String
        Public Port As String
    End Structure
    ''' <summary>
    ''' Matches the two-string signature of ShowEvent and ShowData so BeginInvoke can queue them;
    ''' the object array supplies the two arguments in order.
    ''' </summary>
    Private Delegate Sub UpdateUIHandler(ByVal EventIn As String, ByVal Value As String)
    ''' <summary>
    ''' Adds four columns, then one row for _fileObject's full path with HASH empty and both flags
    ''' False. The columns are added outside the Try, and DataColumnCollection.Add throws on a name
    ''' that already exists. A table that already has these columns therefore makes the method throw
    ''' before any row is added.
    ''' </summary>
    Public Sub AddFileRow()
        _DTFiles.Columns.Add("FileName", System.Type.GetType("System.String"))
        _DTFiles.Columns.Add("DeleteMe", System.Type.GetType("System.Boolean"))
        _DTFiles.Columns.Add("HASH", System.Type.GetType("System.String"))
        _DTFiles.Columns.Add("Processed", System.Type.GetType("System.Boolean"))
        Try
            _Row = _DTFiles.NewRow
            _Row.Item("FileName") = _fileObject.FullName
            _Row.Item("HASH") = ""
            _Row.Item("DeleteMe") = False
            _Row.Item("Processed") = False
            _DTFiles.Rows.Add(_Row)
            ' DoEvents lets the form process pending messages, such as repaints, before returning.
            Application.DoEvents()
        Catch x As Exception
        End Try
    End Sub


    ''' <summary>
    ''' "{0:0}" shows a numeric value as a whole number, so 3.6 shows as 4. Setting
    ''' FormattingApplied stops the grid from formatting the value further.
    ''' </summary>
    Private Sub qgCustomer_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgCustomer.CellFormatting
        If qgCustomer.Columns(e.ColumnIndex).Name = "TotalDays" Or qgCustomer.Columns(e.ColumnIndex).Name = "LoginsPerDay" Or _
            qgCustomer.Columns(e.ColumnIndex).Name = "JobsPerDay" Or qgCustomer.Columns(e.ColumnIndex).Name = "ModulesPerDay" Then
            e.FormattingApplied = True
            e.Value = String.Format("{0:0}", e.Value)
        End If
    End Sub

    Private Sub qgCustomer_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgCustomer.DataError
        MsgBox("Have grid data error>" + e.Exception.Message)
    End Sub

    ''' <summary>
    ''' Changing either checkbox, or leaving txtMax, redraws the graph through ShowGraph.
    ''' </summary>
    Private Sub cbShowJobs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowJobs.CheckedChanged
        ShowGraph()
    End Sub

    Private Sub cbShowmodules_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowModules.CheckedChanged
        ShowGraph()
    End Sub

    Private Sub txtMax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMax.LostFocus
        ShowGraph()

    End Sub

    ''' <summary>
    ''' Handles both combo boxes. The grid is built only when both have items and a log type is
    ''' selected; the CID is read from cbCID's text, not its selected index.
    ''' </summary>
    Private Sub cboLogType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLogType.SelectedIndexChanged, cbCID.SelectedIndexChanged
        If (cboLogType.Items.Count > 0 And cbCID.Items.Count > 0 And cboLogType.SelectedIndex > -1) Then
            BuildLogGrid(cboLogType.Items(cboLogType.SelectedIndex).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Reloads _LogFile and selects the rows of the given process that are newer than the chosen
    ''' date, or a fixed early default, for one CID or all CIDs. It counts them by a key that
    ''' depends on the log type: Named_Dest for showpdf_nd, User for noadobe and Name otherwise.
    ''' Groups live in three parallel arrays in first-seen order, each row searches them linearly,
    ''' and a group's first row supplies the second column.
    ''' </summary>
    Private Sub BuildLogGrid(ByVal LogType As String)
        Dim myString As String
        Dim mydataRows() As DataRow
        Dim groupNames(0) As String
        Dim groupUsers(0) As String
        Dim iIndex As Integer
        Dim iCount(0) As Integer
        Dim iFound As Boolean
        Dim i, j As Integer
        Dim dTotal As Integer
        Dim myDate As String
        _LogFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_0Doc")
        qgLog.ClearGrid()
        iIndex = -1
        iFound = False
        myDate = "#1/1/00#"
        If cbUseDate.Checked Then
            ' DataTable Select reads # date literals in month/day/year order with "/", whatever
            ' the user's culture, so the date is written in the invariant culture.
            myDate = "#" + dtpLog.Value.ToString("MM/dd/yy", Globalization.CultureInfo.InvariantCulture) + "#"
        End If

        ' Takes the first two characters of the cbCID entry, which BuildCIDList writes as
        ' CID:Port, so a CID is expected to be two characters, as AddHelpData extracts it. For "*
        ' All *" the substring still succeeds, and the next line replaces the filter.
        myString = "CID= '" + cbCID.Text.Substring(0, 2) + "' and DateTime > " + myDate + _
            "  and Process='" + LogType + "'"
        If cbCID.Text = "* All *" Then myString = "DateTime > " + myDate + " and Process='" + LogType + "'"
        mydataRows = _LogFile.Data.Select(myString)
        For j = 0 To mydataRows.GetUpperBound(0)
            iFound = False
            For i = 0 To iIndex
                Select Case LogType
                    Case "showpdf_nd"
                        If groupNames(i) = mydataRows(j)("Named_Dest").ToString Then
                            iFound = True
                            iCount(i) += 1
                            Exit For
                        End If
                    Case "noadobe"
                        If groupUsers(i) = mydataRows(j)("User").ToString Then
                            iFound = True
                            iCount(i) += 1
                            Exit For
                        End If
                    Case Else
                        If groupNames(i) = mydataRows(j)("Name").ToString Then
                            iFound = True
                            iCount(i) += 1
                            Exit For
                        End If
                End Select

            Next
            If iFound = False Then
                iIndex += 1
                ' The arrays start with one slot, so group 0 fits without resizing. Each later
                ' group grows all three arrays together to keep them aligned.
                If iIndex > 0 Then
                    ReDim Preserve groupNames(iIndex)
                    ReDim Preserve groupUsers(iIndex)
                    ReDim Preserve iCount(iIndex)
                End If
                Select Case LogType
                    Case "showpdf_nd"
                        groupNames(iIndex) = mydataRows(j)("Named_Dest").ToString
                        groupUsers(iIndex) = mydataRows(j)("User").ToString
                    Case "noadobe"
                        ' The User value is matched against groupUsers, which is why the CID
                        ' goes into the first column here.
                        groupNames(iIndex) = mydataRows(j)("CID").ToString
                        groupUsers(iIndex) = mydataRows(j)("User").ToString
                    Case Else
                        groupNames(iIndex) = mydataRows(j)("Name").ToString
                        groupUsers(iIndex) = mydataRows(j)("User").ToString
                End Select

                ' A new group starts at a count of 1 for the row that created it.
                iCount(iIndex) += 1
            End If
        Next
        qgLog.Columns(2).ValueType = GetType(System.Int32)
        dTotal = 0
        ' The grid stays hidden while rows are added. Because each selected row adds to exactly
        ' one count, txtTotal shows the number of selected rows.
        qgLog.Visible = False
        For j = 0 To iIndex
            qgLog.AddRow()
            qgLog.SetCellValue(0, j, groupNames(j))
            qgLog.SetCellValue(2, j, iCount(j))
            dTotal += iCount(j)
            qgLog.SetCellValue(1, j, groupUsers(j))
        Next
        qgLog.Visible = True
        txtTotal.Text = dTotal.ToString

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Index 3 is the fourth tab; opening it rebuilds the CID list.
        If TabControl1.SelectedIndex = 3 Then
            BuildCIDList()
        End If
    End Sub

    ''' <summary>
    ''' Reloads _LogFile and fills cbCID with "* All *" followed by each distinct CID:Port pair, in
    ''' row order, from rows whose CID is not empty.
    ''' </summary>
    Private Sub BuildCIDList()
        Dim myString As String
        Dim mydataRows() As DataRow
        Dim j As Integer
        _LogFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_0Doc")
        myString = ""
        mydataRows = _LogFile.Data.Select(myString)
        cbCID.Items.Clear()
        cbCID.Items.Add("* All *")
        For j = 0 To mydataRows.GetUpperBound(0)
            ' Contains prevents duplicates: a CID seen on two ports gives two entries, and one
            ' pair repeated over many rows gives one.
            If (mydataRows(j)("CID").ToString.Length > 0) AndAlso Not cbCID.Items.Contains(mydataRows(j)("CID").ToString & ":" & mydataRows(j)("Port").ToString) Then
                cbCID.Items.Add(mydataRows(j)("CID").ToString & ":" & mydataRows(j)("Port").ToString)
            End If
        Next
        ' "* All *" is always present, so this always selects it. The change from no selection
        ' raises SelectedIndexChanged, so BuildLogGrid runs for all CIDs when a log type is
        ' already chosen.
        If cbCID.Items.Count > 0 Then cbCID.SelectedIndex = 0
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
    End Sub

    Private Sub txtDataCutoff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataCutoff.TextChanged

    End Sub

    Private Sub txtDataCutoff_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDataCutoff.Validating
        ' IsDate parses with the current culture. An invalid entry cancels validation, which keeps
        ' focus in the box.
        If Not IsDate(txtDataCutoff.Text) Then
            e.Cancel = True
            MsgBox("Please enter a valid Cutoff date.", MsgBoxStyle.Critical, "Cutoff Date?")
        Else
            ' Set only while still empty, so later valid edits pass validation without changing
            ' it. The "/" in the format becomes the current culture's date separator.
            If _DataCutoffDate = "" Then
                _DataCutoffDate = String.Format("{0:MM/dd/yyyy}", CDate(txtDataCutoff.Text))
            End If
        End If

    End Sub

    Private Sub tsbClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClear.Click

    End Sub

    Private Sub qgLog_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles qgLog.SortCompare
        ' Only the count column is compared numerically: values 9 and 10 give -1, so 9 sorts
        ' before 10 in ascending order.
        If e.Column.Index = 2 Then
            Try
                ' Equal counts yield 0. A non-numeric cell makes CInt throw, which leaves Handled
                ' False so the grid falls back to its default comparison.
                e.SortResult = CInt(e.CellValue1).CompareTo(CInt(e.CellValue2))
                e.Handled = True
            Catch
            End Try
        End If
    End Sub

End Class
