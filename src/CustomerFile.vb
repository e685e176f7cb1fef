''' <summary>
''' Keeps a list of customer servers in a one-table DataSet saved as XML, with check results and
''' usage counts for each customer. SetupFile must run first: it sets the file name, builds the
''' "Data" schema and calls ReadFile, which swaps in the stored DataSet when the file exists and
''' then adds columns that older files lack. AddRow, UpdateCustomerCounts and ClearOldLogInfo all
''' change _ds, and WriteFile saves it after copying the previous file to a time-stamped backup.
''' Most errors are caught and ignored, so a step that fails leaves the table as it was.
''' </summary>
Public Class CustomerFile
    Private _FileName As String = ""
    ''' <summary>
    ''' Stays Nothing until SetupFile runs, so every member except FileName needs SetupFile called
    ''' first.
    ''' </summary>
    Private _ds As DataSet

    Public ReadOnly Property FileName() As String
        Get
            Return _FileName
        End Get
    End Property

    ''' <summary>
    ''' Returns the live table, so edits made by callers are what WriteFile saves.
    ''' </summary>
    Public ReadOnly Property Data() As Data.DataTable
        Get
            Return _ds.Tables("Data")
        End Get
    End Property

    Public Sub SetupFile(ByVal pFileName As String)
        Dim _dt As DataTable

        _FileName = pFileName
        _ds = New DataSet
        _dt = New DataTable("Data")

        With _dt.Columns
            .Add(New DataColumn("Name", System.Type.GetType("System.String")))
            .Add(New DataColumn("Desc", System.Type.GetType("System.String")))
            .Add(New DataColumn("Server", System.Type.GetType("System.String")))
            .Add(New DataColumn("Port", System.Type.GetType("System.String")))
            .Add(New DataColumn("Selected", System.Type.GetType("System.Boolean")))
            Try
                .Add(New DataColumn("Success", System.Type.GetType("System.Boolean")))
                .Add(New DataColumn("LastCheckedDateTime", System.Type.GetType("System.DateTime")))
                .Add(New DataColumn("InitDate", System.Type.GetType("System.DateTime")))
                .Add(New DataColumn("InitLogin", System.Type.GetType("System.String")))
                .Add(New DataColumn("InitJob", System.Type.GetType("System.String")))
                .Add(New DataColumn("InitModule", System.Type.GetType("System.String")))
                .Add(New DataColumn("LastDate", System.Type.GetType("System.DateTime")))
                .Add(New DataColumn("LastLogin", System.Type.GetType("System.String")))
                .Add(New DataColumn("LastJob", System.Type.GetType("System.String")))
                .Add(New DataColumn("LastModule", System.Type.GetType("System.String")))
                .Add(New DataColumn("TotalDays", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("LoginsPerDay", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("JobsPerDay", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("ModulesPerDay", System.Type.GetType("System.Int32")))
                .Add(New DataColumn("Graph", System.Type.GetType("System.Boolean")))

            Catch ex As Exception

            End Try

        End With
        _ds.Tables.Add(_dt)

        ' If the file exists, the table built above is replaced by the stored one and its schema;
        ' otherwise the empty table stays.
        ReadFile()
    End Sub
    ''' <summary>
    ''' A new row starts unchecked, with null check time, result, dates and Graph and zero counts.
    ''' The Init and Last login, job and module columns hold strings, so 0 is stored as "0". A row
    ''' that can't be filled or added is dropped without notice.
    ''' </summary>
    Public Sub AddRow(ByVal pName As String, ByVal pDesc As String, ByVal pServer As String, Optional ByVal pPort As String = "29624", Optional ByVal pSelected As Boolean = True)
        Dim row As Data.DataRow
        row = _ds.Tables("Data").NewRow
        Try
            row("Name") = pName
            row("Desc") = pDesc
            row("Server") = pServer
            row("Port") = pPort
            row("Selected") = pSelected
            row("LastCheckedDateTime") = DBNull.Value
            row("Success") = DBNull.Value
            Try
                row("InitDate") = DBNull.Value
                row("InitLogin") = 0
                row("InitJob") = 0
                row("InitModule") = 0
                row("LastDate") = DBNull.Value
                row("LastLogin") = 0
                row("LastJob") = 0
                row("LastModule") = 0
                row("TotalDays") = 0
                row("LoginsPerDay") = 0
                row("JobsPerDay") = 0
                row("ModulesPerDay") = 0
                row("Graph") = DBNull.Value
            Catch ex As Exception
            End Try

            _ds.Tables("Data").Rows.Add(row)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub WriteFile()
        Try
            '' save copy
            Try
                ' The suffix is "_", the date as yyyyMMdd, "_", then hour, minute and second as
                ' two digits each, so at 9:05:03 the time part reads "090503". A failed copy, such
                ' as when no file exists yet, is ignored so the save still goes ahead.
                FileSystem.FileCopy(_FileName, _FileName + "_" + String.Format("{0:yyyyMMdd}", Now.Date) + "_" + String.Format("{0:00}", Now.Hour) + String.Format("{0:00}", Now.Minute) + String.Format("{0:00}", Now.Second) + ".bak")
            Catch ex As Exception

            Finally
            End Try

            Using writer As New System.IO.StreamWriter(Me._FileName)
                Dim oByXml As New System.Xml.Serialization.XmlSerializer(_ds.GetType)
                oByXml.Serialize(writer, _ds)
            End Using
        Catch ex As Exception
            MsgBox("Could not save " & _FileName & ">" & ex.Message)
        End Try
    End Sub
    Public Sub ReadFile()
        ''http://support.microsoft.com/kb/816662
        Try

            If System.IO.File.Exists(Me._FileName) Then

                Dim oByXml As New System.Xml.Serialization.XmlSerializer(_ds.GetType)
                ' A file that exists but can't be opened or parsed raises an error that is
                ' swallowed, and the table from SetupFile is kept.
                Using oFs As New System.IO.FileStream(Me._FileName, System.IO.FileMode.Open)
                    _ds = CType(oByXml.Deserialize(oFs), DataSet)
                End Using

                AddNewColumns()

            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub AddNewColumns()
        ' IndexOf gives -1 when InitDate is missing, so only files without it get these columns.
        ' If one of them already exists, Add throws and the ones after it are not added.
        If _ds.Tables("Data").Columns.IndexOf("InitDate") < 1 Then
            Try
                ' we need to add new columns
                With _ds.Tables("Data").Columns
                    .Add(New DataColumn("InitDate", System.Type.GetType("System.DateTime")))
                    .Add(New DataColumn("InitLogin", System.Type.GetType("System.String")))
                    .Add(New DataColumn("InitJob", System.Type.GetType("System.String")))
                    .Add(New DataColumn("InitModule", System.Type.GetType("System.String")))
                    .Add(New DataColumn("LastDate", System.Type.GetType("System.DateTime")))
                    .Add(New DataColumn("LastLogin", System.Type.GetType("System.String")))
                    .Add(New DataColumn("LastJob", System.Type.GetType("System.String")))
                    .Add(New DataColumn("LastModule", System.Type.GetType("System.String")))
                    .Add(New DataColumn("TotalDays", System.Type.GetType("System.Int32")))
                    .Add(New DataColumn("LoginsPerDay", System.Type.GetType("System.Int32")))
                    .Add(New DataColumn("JobsPerDay", System.Type.GetType("System.Int32")))
                    .Add(New DataColumn("ModulesPerDay", System.Type.GetType("System.Int32")))
                    .Add(New DataColumn("Graph", System.Type.GetType("System.Boolean")))
                End With

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Passes each row to the result file with ForceRefresh False, then accepts all changes on the
    ''' table. A row whose update throws is skipped and the loop goes on.
    ''' </summary>
    Public Sub UpdateCustomerCounts(ByVal pRF As GalveFen.ResultFile)
        Dim ForceRefresh As Boolean = False

        Dim row As DataRow
        For Each row In _ds.Tables("Data").Rows
            Try
                pRF.UpdateCustomerCounts(row, ForceRefresh)
            Catch ex As Exception

            End Try

        Next
        _ds.Tables("data").AcceptChanges()
    End Sub
    ''' <summary>
    ''' "*NONE*" matches any server or port. The loop stops after the first matching row is reset,
    ''' so with both defaults only the first row is cleared, and Graph is left unchanged. The
    ''' changes are then accepted and saved through WriteFile, which also makes a backup.
    ''' </summary>
    Public Sub ClearOldLogInfo(Optional ByVal cusserver As String = "*NONE*", Optional ByVal cusport As String = "*NONE*")
        MsgBox("ClearOldLogInfo CustomerFile rows>" & _ds.Tables("Data").Rows.Count)
        Dim mrow As DataRow
        For Each mrow In _ds.Tables("Data").Rows
            Try
                If (mrow("Server").ToString = cusserver Or cusserver = "*NONE*") And (mrow("Port").ToString = cusport Or cusport = "*NONE*") Then
                    Try


                        mrow("LastCheckedDateTime") = DBNull.Value
                        mrow("Success") = DBNull.Value
                        mrow("InitDate") = DBNull.Value
                        mrow("InitLogin") = 0
                        mrow("InitJob") = 0
                        mrow("InitModule") = 0
                        mrow("LastDate") = DBNull.Value
                        mrow("LastLogin") = 0
                        mrow("LastJob") = 0
                        mrow("LastModule") = 0
                        mrow("TotalDays") = 0
                        mrow("LoginsPerDay") = 0
                        mrow("JobsPerDay") = 0
                        mrow("ModulesPerDay") = 0
                        Exit For ' quit looping once a customer has been cleared
                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception

            End Try

        Next
        _ds.AcceptChanges()
        Me.WriteFile()

    End Sub
End Class
