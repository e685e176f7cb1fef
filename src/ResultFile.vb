' Keeps dated snapshots of login, job and module totals for each server and port in a DataSet
' table named Data, and saves them as XML. SetupFile must run first: it builds the empty table,
' and then ReadFile swaps in the stored DataSet. AddRow appends snapshots, and WriteFile
' serializes the whole set back to the file. UpdateCustomerCounts scans the snapshots for one
' server and port to fill a caller's row with baseline and latest totals and per-weekday rates.
' ClearOldLogInfo deletes snapshots by server and port.
Imports System.IO
Imports System.Xml.Serialization

Public Class ResultFile
    Private _FileName As String = ""
    ''' <summary>
    ''' Nothing until SetupFile runs, so every other member needs SetupFile called first; ReadFile
    ''' may replace it with a deserialized instance.
    ''' </summary>
    Private _ds As DataSet
    Public ReadOnly Property FileName() As String
        Get
            Return _FileName
        End Get
    End Property

    Public ReadOnly Property Data() As DataTable
        Get
            ' The table is looked up by name on each call, so it reflects whichever DataSet
            ' ReadFile left in place.
            Return _ds.Tables("Data")
        End Get
    End Property

    Public Sub SetupFile(ByVal pFileName As String)
        _FileName = pFileName
        _ds = New DataSet
        Dim dt As New DataTable("Data")
        ' Server and Port are stored as strings, so matching elsewhere compares text, not numbers.
        dt.Columns.Add(New DataColumn("Server", System.Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("Port", System.Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("DateTime", System.Type.GetType("System.DateTime")))
        dt.Columns.Add(New DataColumn("TotalLogins", System.Type.GetType("System.Int32")))
        dt.Columns.Add(New DataColumn("TotalJobs", System.Type.GetType("System.Int32")))
        dt.Columns.Add(New DataColumn("TotalModules", System.Type.GetType("System.Int32")))
        Try
        Catch ex As Exception

        End Try
        _ds.Tables.Add(dt)
        ' A file that loads replaces the DataSet just built. If loading fails, the empty table
        ' stays and is not saved over the file.
        ReadFile()
    End Sub

    Public Sub AddRow(ByVal pServer As String,
                          ByVal pPort As String,
                          ByVal pTotalLogins As Int32,
                          ByVal pTotalJobs As Int32,
                          ByVal pTotalModules As Int32)

        ' An exception here, such as SetupFile not having run, drops the row without any message.
        Try
            Dim dr As DataRow
            dr = _ds.Tables("Data").NewRow
            dr("Server") = pServer
            dr("Port") = pPort
            ' The snapshot time comes from the local clock when the row is added, not from the
            ' caller; UpdateCustomerCounts orders snapshots by it.
            dr("DateTime") = Now
            dr("TotalLogins") = pTotalLogins
            dr("TotalJobs") = pTotalJobs
            dr("TotalModules") = pTotalModules
            _ds.Tables("Data").Rows.Add(dr)
        Catch ex As Exception

        End Try

    End Sub

    Public Sub WriteFile()
        Try
            ' Overwrites the whole file. Write errors are shown in a box.
            Using sw As New StreamWriter(_FileName)
                ' The serializer is built from the runtime DataSet type, so the schema and rows
                ' are written together and ReadFile can rebuild the same shape.
                Dim xmlWrite As New XmlSerializer(_ds.GetType)
                xmlWrite.Serialize(sw, _ds)
            End Using
        Catch ex As Exception
            MsgBox("Could not save " & _FileName & ">" & ex.Message)
        End Try
    End Sub

    Public Sub ReadFile()
        Try
            If File.Exists(_FileName) Then
                ' The serializer is built from the current DataSet's type before that DataSet is
                ' replaced, so SetupFile must have created _ds first.
                Dim xmlRead As New XmlSerializer(_ds.GetType)
                Using fs As FileStream = New FileStream(_FileName, FileMode.Open)
                    ' Deserialize returns Object, and the implicit conversion replaces the whole
                    ' DataSet, so the table built in SetupFile is discarded.
                    _ds = xmlRead.Deserialize(fs)
                End Using
                AddNewColumns()
            End If

        Catch ex As Exception
            ' The name is dropped so that WriteFile fails instead of writing the empty table over
            ' the stored snapshots.
            MsgBox("Could not read " & _FileName & ">" & ex.Message)
            _FileName = ""
        End Try
    End Sub

    Public Sub AddNewColumns()
    End Sub

    ''' <summary>
    ''' Fills the caller's row dr with the baseline (Init*) and latest (Last*) totals, the weekday
    ''' count and the per-weekday rates. Snapshots are matched on dr's Name and Port against their
    ''' Server and Port. dr must already have all those columns, plus Server. InitCounts True resets
    ''' the baseline to the latest snapshot.
    ''' </summary>
    Public Sub UpdateCustomerCounts(ByRef dr As DataRow, ByVal InitCounts As Boolean)

        ' dr_lastdate stays a detached row and only receives copies of values. dr_intdate is later
        ' pointed at a row inside the table, so edits to it change the stored snapshot.
        Dim dr_lastdate As DataRow = _ds.Tables("Data").NewRow
        Dim dr_intdate As DataRow = _ds.Tables("Data").NewRow

        For Each mydr As DataRow In _ds.Tables("Data").Rows
            Try
                Dim dttest As Date = CDate(mydr("DateTime")).Date
                If mydr("Server").ToString = dr("Name").ToString And
                    mydr("Port").ToString = dr("Port").ToString Then
                    If dr_intdate Is Nothing Then dr_intdate = mydr
                    If dr_lastdate Is Nothing Then dr_lastdate.ItemArray = mydr.ItemArray.Clone()
                    'find the oldest set of counts if there is more then one-->dr_intdate
                    If dr_intdate.IsNull("DateTime") Then
                        dr_intdate = mydr
                    ElseIf CDate(mydr("DateTime")) < CDate(dr_intdate("DateTime")) Or
                        CInt(dr_intdate("TotalLogins")) > CInt(mydr("TotalLogins")) Or
                        dr_intdate("TotalLogins") Is DBNull.Value Then

                        dr_intdate = mydr
                    End If
                    'find the most recent set of counts in there are mulitple- dr_lastdate
                    If dr_lastdate.IsNull("DateTime") Then
                        dr_lastdate.ItemArray = mydr.ItemArray.Clone()
                    ElseIf CDate(mydr("DateTime")) > CDate(dr_lastdate("DateTime")) Then
                        dr_lastdate.ItemArray = mydr.ItemArray.Clone()
                    End If
                End If
            Catch ex As Exception
                If mydr.RowState <> DataRowState.Deleted Then MsgBox("here")
            End Try
        Next
        ' Commits pending changes, which also drops any rows already marked deleted.
        _ds.AcceptChanges()
        ' Any failure from here on is shown in a box, leaving dr with whichever fields were
        ' already set.
        Try
            ' With no matching snapshot, dr_intdate is still the detached blank row, so dr is left
            ' untouched.
            If dr_intdate("DateTime") Is DBNull.Value Then Exit Sub 'no counts yet

            ' Lowers stored baseline totals that exceed the latest ones, so a counter that went
            ' down gives a rate of zero rather than a negative one. For example, a baseline of 900
            ' logins and a latest of 850 sets the baseline to 850.
            If Not InitCounts Then
                'check to see if the counts were decremented
                If Val(dr_intdate("TotalLogins")) > Val(dr_lastdate("TotalLogins")) Then _
                    dr_intdate("TotalLogins") = dr_lastdate("TotalLogins")
                If Val(dr_intdate("TotalJobs")) > Val(dr_lastdate("TotalJobs")) Then _
                    dr_intdate("TotalJobs") = dr_lastdate("TotalJobs")
                If Val(dr_intdate("TotalModules")) > Val(dr_lastdate("TotalModules")) Then _
                    dr_intdate("TotalModules") = dr_lastdate("TotalModules")
            End If
            ' Resetting copies the latest snapshot's date and totals into the stored baseline row,
            ' so later non-init calls measure growth from this point and the rates below come out
            ' zero.
            If InitCounts Then
                dr("InitDate") = dr_lastdate("DateTime")
                dr("InitLogin") = dr_lastdate("TotalLogins")
                dr("InitJob") = dr_lastdate("TotalJobs")
                dr("InitModule") = dr_lastdate("TotalModules")

                dr_intdate("DateTime") = dr_lastdate("DateTime")
                dr_intdate("TotalLogins") = dr_lastdate("TotalLogins")
                dr_intdate("TotalJobs") = dr_lastdate("TotalJobs")
                dr_intdate("TotalModules") = dr_lastdate("TotalModules")
            Else
                dr("InitDate") = dr_intdate("DateTime")
                dr("InitLogin") = dr_intdate("TotalLogins")
                dr("InitJob") = dr_intdate("TotalJobs")
                dr("InitModule") = dr_intdate("TotalModules")
            End If

            ' Accepts the edits to the stored baseline row, so they become its current, unchanged
            ' values.
            dr_intdate.AcceptChanges()
            dr("LastDate") = dr_lastdate("DateTime")
            dr("LastLogin") = dr_lastdate("TotalLogins")
            dr("LastJob") = dr_lastdate("TotalJobs")
            dr("LastModule") = dr_lastdate("TotalModules")

            Dim weekDays As Integer = 0
            Dim iDayDiff As Integer
            ' Counts calendar days including both ends, so a baseline and latest snapshot on the
            ' same day give 1.
            iDayDiff = (CDate(dr_lastdate("DateTime")) - CDate(dr_intdate("DateTime"))).Days + 1
            'If dr_lastdate date is equal to today and the time is less than 0800- subtract one day
            If CDate(dr_lastdate("DateTime")).Date = Now.Date And
                String.Format("{0:HHmm}", Now) < "0800" Then
                iDayDiff -= 1
            End If
            ' iDayDiff already counts both ends, so the loop checks iDayDiff calendar days. Oldest
            ' Monday 10:00 and latest Wednesday 11:00 give Days 2 and iDayDiff 3, and Monday to
            ' Wednesday counts as 3 weekdays.
            For iLoopDate As Integer = 0 To iDayDiff - 1
                Dim loopDay As DayOfWeek = CDate(dr_intdate("DateTime")).AddDays(iLoopDate).DayOfWeek
                If loopDay <> DayOfWeek.Saturday And loopDay <> DayOfWeek.Sunday Then
                    weekDays += 1
                End If
            Next
            ' Guards the divisions below when the span holds only Saturday and Sunday or iDayDiff
            ' fell to zero.
            If weekDays = 0 Then weekDays = 1
            dr("TotalDays") = weekDays
            ' Growth is divided by weekdays and rounded: latest 1200 logins, baseline 1000 and 4
            ' weekdays give 50. Math.Round rounds halves to even, so 2.5 becomes 2.
            dr("LoginsPerDay") = Math.Round((CInt(dr_lastdate("TotalLogins")) - CInt(dr_intdate("TotalLogins"))) / weekDays)
            ' Values outside 0 to 5000 are only reported; the rate stays in dr.
            If Val(dr("LoginsPerDay").ToString()) > 5000 Or Val(dr("LoginsPerDay").ToString()) < 0 Then MsgBox("LoginsPerDay out of range>" & dr("LoginsPerDay").ToString() & " for " & dr("Server").ToString & ". LastDR TotalLogins:" & dr_lastdate("TotalLogins").ToString & ". IDR TotalLogins:" & dr_intdate("TotalLogins").ToString & ". days:" & weekDays)
            dr("JobsPerDay") = Math.Round((CInt(dr_lastdate("TotalJobs")) - CInt(dr_intdate("TotalJobs"))) / weekDays)
            If Val(dr("JobsPerDay").ToString()) > 5000 Or Val(dr("JobsPerDay").ToString()) < 0 Then MsgBox("JobsPerDay out of range>" & dr("JobsPerDay").ToString() & " for " & dr("Server").ToString & ". LastDR totaljobs:" & dr_lastdate("TotalJobs").ToString & ". IDR totaljobs:" & dr_intdate("TotalJobs").ToString & ". days:" & weekDays)
            If CInt(dr_lastdate("TotalModules")) < CInt(dr_intdate("TotalModules")) Then MsgBox("crap")
            dr("ModulesPerDay") = Math.Round((CInt(dr_lastdate("TotalModules")) - CInt(dr_intdate("TotalModules"))) / weekDays)
            If Val(dr("ModulesPerDay").ToString()) > 5000 Or Val(dr("ModulesPerDay").ToString()) < 0 Then MsgBox("ModulesPerDay out of range(max?2000>" & dr("ModulesPerDay").ToString() & " for " & dr("Server").ToString)
            dr.AcceptChanges()
        Catch ex As Exception
            MsgBox("UpdateCustomerCounts error for " & dr("Name").ToString & ">" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The *NONE* defaults act as wildcards, so a call with no arguments deletes every snapshot,
    ''' and passing only a server deletes all of its ports.
    ''' </summary>
    Public Sub ClearOldLogInfo(Optional ByVal cusserver As String = "*NONE*", Optional ByVal cusport As String = "*NONE*")
        'delete all entries in the resultfile for the current server and port
        Dim removed As Int32 = 0
        MsgBox("ClearOldLogInfo Resultfile rows>" & _ds.Tables("Data").Rows.Count)
        ' Runs backwards so the indexes of rows not yet visited stay valid while rows are deleted.
        For iDelete As Integer = _ds.Tables("Data").Rows.Count - 1 To 0 Step -1
            Try
                If (_ds.Tables("Data").Rows(iDelete)("Server").ToString = cusserver Or cusserver = "*NONE*") _
                    And (_ds.Tables("Data").Rows(iDelete)("Port").ToString = cusport Or cusport = "*NONE*") Then
                    Try
                        _ds.Tables("Data").Rows(iDelete).Delete()
                        removed += 1
                    Catch ex As Exception

                    End Try
                End If
            Catch ex As Exception

            End Try
        Next
        ' Removes the deleted rows for good, so the count below is the rows left; the file keeps
        ' them until WriteFile runs.
        _ds.AcceptChanges()
        MsgBox("ClearOldLogInfo rows deleted>" & removed & "<remaining>" & _ds.Tables("Data").Rows.Count)
    End Sub

End Class
