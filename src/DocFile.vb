''' <summary>
''' Stores parsed activity log lines, keyed by customer id and port, in a one-table DataSet saved as
''' XML. SetupFile must run first: it adds ".xml" to the name, builds the "Data" schema and loads
''' any stored file through ReadFile. AddRow turns one raw line into a row by finding keyword
''' markers and cutting out the text between them. RemoveCIDFromFile and ClearOldLogInfo delete
''' rows, and WriteFile saves the whole set without a backup copy.
''' </summary>
Public Class DocFile
    Private _FileName As String = ""
    Private _ds As DataSet

    Public ReadOnly Property FileName() As String
        Get
            Return _FileName
        End Get
    End Property

    Public ReadOnly Property Data() As Data.DataTable
        Get
            Return _ds.Tables("Data")
        End Get
    End Property

    Public Sub SetupFile(ByVal pFileName As String)
        ' A Static local in an instance method lasts as long as the object, so a later call on the
        ' same DocFile returns at once, even with another name.
        Static bdefined As Boolean = False

        If bdefined Then Exit Sub
        bdefined = True

        Dim _dt As DataTable
        If _ds IsNot Nothing Then
            Me._ds.Clear()
        End If

        _FileName = pFileName + ".xml"
        _ds = New DataSet
        _dt = New DataTable("Data")

        With _dt.Columns
            .Add(New DataColumn("CID", System.Type.GetType("System.String")))
            .Add(New DataColumn("Port", System.Type.GetType("System.String")))
            .Add(New DataColumn("User", System.Type.GetType("System.String")))
            .Add(New DataColumn("Process", System.Type.GetType("System.String")))
            .Add(New DataColumn("Name", System.Type.GetType("System.String")))
            .Add(New DataColumn("Named_Dest", System.Type.GetType("System.String")))
            .Add(New DataColumn("MSG", System.Type.GetType("System.String")))
            .Add(New DataColumn("DateTime", System.Type.GetType("System.DateTime")))
            .Add(New DataColumn("DateTimeOfInfo", System.Type.GetType("System.DateTime")))
            .Add(New DataColumn("DL_Size", System.Type.GetType("System.Decimal")))
            .Add(New DataColumn("DL_Speed", System.Type.GetType("System.Decimal")))
            .Add(New DataColumn("DL_Seconds", System.Type.GetType("System.Decimal")))
            .Add(New DataColumn("DL_Proc_Seconds", System.Type.GetType("System.Decimal")))

        End With
        _ds.Tables.Add(_dt)

        ReadFile()
    End Sub
    ''' <summary>
    ''' The entry kind comes from the first keyword found, in the order of the branches below, with
    ''' case ignored. An unknown kind shows a message and adds nothing. User must come before CID in
    ''' the line, or the User length below is negative.
    ''' </summary>
    Public Sub AddRow(ByVal LineIn As String, ByVal port As String)
        Dim pos1 As Integer
        Dim pos2 As Integer
        Dim CID As String = ""
        Dim User As String = ""
        Dim dt As String = ""
        pos1 = LineIn.IndexOf("CID:")
        pos2 = LineIn.IndexOf("User:")
        Dim pos3 As Integer = LineIn.IndexOf("When:")


        ' A marker at index 0 counts as missing, so some text must come before each of these three
        ' keys.
        If pos1 < 1 Or pos2 < 1 Or pos3 < 1 Then Exit Sub
        Dim row As Data.DataRow
        row = _ds.Tables("Data").NewRow
        Dim Process As String = ""
        Dim Name As String
        Dim Named_Dest As String
        Dim MSG As String
        Dim dlsize As String = ""
        Dim dlspeed As String = ""
        Dim dlproc_seconds As String = ""
        Dim dlseconds As String = ""
        dlsize = ""
        dlspeed = ""
        dlproc_seconds = ""
        dlseconds = ""
        Name = ""
        Named_Dest = ""
        MSG = ""

        Dim name_start As Integer = LineIn.IndexOf("Name:")
        Dim named_dest_start As Integer = LineIn.IndexOf("NamedDest:")
        Dim msg_start As Integer = LineIn.IndexOf("MSG:")
        Dim dllocalfilename_start As Integer = LineIn.IndexOf("Loaded:")
        Dim dlspeed_start As Integer = LineIn.IndexOf("Speed:")
        ' The download time key "Seconds:" is looked for with the space before it, so the end of
        ' "ProcessingSeconds:" is never taken for it. A missing key gives 0 and is skipped below.
        Dim dlseconds_start As Integer = LineIn.IndexOf(" Seconds:") + 1
        Dim dlproc_seconds_start As Integer = LineIn.IndexOf("ProcessingSeconds:")

        If LineIn.ToLower.Contains("ShowPDF".ToLower) Then
            If LineIn.ToLower.Contains("NamedDest".ToLower) Then
                Process = "showpdf_nd"
                If name_start > 0 Then
                    ' A value runs from just after its key's colon to one character before the
                    ' next key, so "Name:a.pdf NamedDest:p2 User:" gives Name "a.pdf" and
                    ' Named_Dest "p2". If that next key is absent, the length is negative and
                    ' Substring throws out of AddRow.
                    Name = LineIn.Substring(name_start + 5, named_dest_start - name_start - 6)
                End If
                If named_dest_start > 0 Then
                    Named_Dest = LineIn.Substring(named_dest_start + 10, pos2 - named_dest_start - 11)
                End If

            Else
                Process = "showpdf"
                If name_start > 0 Then
                    Name = LineIn.Substring(name_start + 5, pos2 - name_start - 6)
                End If

            End If
        ElseIf LineIn.ToLower.Contains("showurl".ToLower) Then
            Process = "showurl"
            If LineIn.IndexOf("URL:") > 0 Then
                ' For showurl, the "URL:" marker takes the place of "Name:", with its
                ' four-character key length.
                name_start = LineIn.IndexOf("URL:")  ' showurl uses url instead of name
            End If
            If name_start > 0 Then
                Name = LineIn.Substring(name_start + 4, pos2 - name_start - 5)
            End If
        ElseIf LineIn.ToLower.Contains("Downloaded".ToLower) Then
            Process = "download_doc"
            If name_start > 0 Then
                If dllocalfilename_start > 0 Then
                    Name = LineIn.Substring(name_start + 5, dllocalfilename_start - name_start - 6)
                Else
                    Name = LineIn.Substring(name_start + 5, pos2 - name_start - 6)
                End If
            End If

            Try
                If dllocalfilename_start > 0 Then
                    ' Size is the text between the first "/" after "Loaded:" and the next "KB", so
                    ' "Loaded:x/250KB" gives "250"; speed is read after "Speed:" up to "KB" in the
                    ' same way. An error stops the later figures, which stay empty, and Val turns
                    ' empty text into 0.
                    dlsize = LineIn.Substring(LineIn.IndexOf("/", dllocalfilename_start) + 1, LineIn.IndexOf("KB", dllocalfilename_start) - LineIn.IndexOf("/", dllocalfilename_start) - 1)
                End If
                If dlspeed_start > 0 Then
                    dlspeed = LineIn.Substring(dlspeed_start + 6, LineIn.IndexOf("KB", dlspeed_start) - dlspeed_start - 6)
                End If
                If dlseconds_start > 0 Then
                    ' Download seconds end one character before "ProcessingSeconds:", and
                    ' processing seconds end one before "User:", so these keys must appear in that
                    ' order.
                    dlseconds = LineIn.Substring(dlseconds_start + 8, dlproc_seconds_start - dlseconds_start - 9)
                End If
                If dlproc_seconds_start > 0 Then
                    dlproc_seconds = LineIn.Substring(dlproc_seconds_start + 18, pos2 - dlproc_seconds_start - 19)
                End If
            Catch ex As Exception

            Finally
            End Try
        ElseIf LineIn.ToLower.Contains("NOAdobeReader".ToLower) Then
            Process = "noadobe"
            If name_start > 0 Then
                Name = LineIn.Substring(name_start + 5, pos2 - name_start - 6)
            End If
        ElseIf LineIn.ToLower.Contains("badurl".ToLower) Then
            Process = "badurl"
            If name_start > 0 Then
                Name = LineIn.Substring(name_start + 5, pos2 - name_start - 6)
            End If
        ElseIf LineIn.ToLower.Contains("filereaderror".ToLower) Then
            Process = "filereaderror"
            If name_start > 0 Then
                Name = LineIn.Substring(name_start + 5, pos2 - name_start - 6)
            End If
            If msg_start > 0 Then
                MSG = LineIn.Substring(msg_start + 4, pos2 - msg_start - 5)
            End If
        ElseIf LineIn.ToLower.Contains("HELPDISABLED".ToLower) Then
            Process = "helpdisabled"
            If name_start > 0 Then
                Name = LineIn.Substring(name_start + 5, pos2 - name_start - 6)
            End If
            If msg_start > 0 Then
                MSG = LineIn.Substring(msg_start + 4, pos2 - msg_start - 5)
            End If
        ElseIf LineIn.ToLower.Contains("SHOWVIDEO".ToLower) Then
            Process = "showvideo"
            If LineIn.IndexOf("VideoID:") > 0 Then
                name_start = LineIn.IndexOf("VideoID:")
            End If
            If name_start > 0 Then
                ' The eight-character "VideoID:" key replaces "Name:" when present, and the id
                ' ends one character before "Short Desc:".
                Name = LineIn.Substring(name_start + 8, LineIn.IndexOf("Short Desc:") - name_start - 9)
            End If
        Else
            MsgBox("unknown process:" + LineIn)
            Exit Sub
        End If
        Try
            ' CID is the two characters after "CID:", in lower case, and User runs from "User:" to
            ' one character before "CID:". A failure leaves the values after it empty.
            CID = LineIn.Substring(pos1 + 4, 2).ToLower
            User = LineIn.Substring(pos2 + 5, pos1 - pos2 - 6)
            ' The 15 characters after "When:" lose their spaces and get 14 zeros appended, then
            ' are cut to 14 digits, so "yyyyMMdd HHmm" becomes "yyyyMMddHHmm00".
            dt = LineIn.Substring(LineIn.IndexOf("When:") + 5, 15).Trim().Replace(" ", "") + "0".PadRight(14, "0"c)
            dt = dt.Substring(0, 14)
        Catch ex As Exception

        End Try
        ' Entries of the pdf, url or download kind with neither a name nor a named destination are
        ' dropped.
        If Name.Length < 1 And Named_Dest.Length < 1 Then
            If LineIn.ToLower.Contains("ShowPDF".ToLower) Or LineIn.ToLower.Contains("showurl".ToLower) Or LineIn.ToLower.Contains("Downloaded".ToLower) Then
                Exit Sub
            End If
        End If
        Try


            row("Process") = Process
            row("CID") = CID.ToLower
            row("User") = User
            row("Port") = port
            row("Name") = Name
            row("Named_Dest") = Named_Dest
            row("DateTime") = Now
            ' The digits are rebuilt as "MM/dd/yyyy HH:mm:ss" for CDate, which parses with the
            ' current culture. If that fails, this field and the download figures stay null, but
            ' the row is still added. DateTime records when the line was imported.
            row("DateTimeOfInfo") = CDate(dt.Substring(4, 2) + "/" + dt.Substring(6, 2) + "/" + dt.Substring(0, 4) + " " + dt.Substring(8, 2) + ":" + dt.Substring(10, 2) + ":" + dt.Substring(12, 2))
            row("DL_Size") = Val(dlsize)
            row("DL_Speed") = Val(dlspeed)
            row("DL_Seconds") = Val(dlseconds)
            row("DL_Proc_Seconds") = Val(dlproc_seconds)
        Catch ex As Exception

        End Try

        Try
            _ds.Tables("Data").Rows.Add(row)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Overwrites the file with the current DataSet. After a failed read has emptied the name, the
    ''' StreamWriter throws and only the message is shown.
    ''' </summary>
    Public Sub WriteFile()
        Try
            Using writer As New System.IO.StreamWriter(Me._FileName)
                Dim oByXml As New System.Xml.Serialization.XmlSerializer(_ds.GetType)
                oByXml.Serialize(writer, _ds)
            End Using
        Catch ex As Exception
            MsgBox("Could not save " & _FileName & ">" & ex.Message)
        End Try
    End Sub
    Public Sub ReadFile()

        Try

            If System.IO.File.Exists(Me._FileName) Then
                Dim oByXml As New System.Xml.Serialization.XmlSerializer(_ds.GetType)
                Using oFs As New System.IO.FileStream(Me._FileName, System.IO.FileMode.Open)
                    _ds = CType(oByXml.Deserialize(oFs), DataSet)
                End Using
            End If
        Catch ex As Exception
            ' The name is dropped so that WriteFile fails instead of writing the empty table over
            ' the stored log.
            MsgBox("Could not read " & _FileName & ">" & ex.Message)
            _FileName = ""
        End Try
    End Sub
    Public Sub RemoveCIDFromFile(ByVal CID As String, ByVal Port As String)
        ''remove the cid from the file
        Dim count As Integer
        CID = CID.ToLower
        Try
            ' Going backwards keeps indexes valid, because deleting a row that was added and not
            ' yet accepted removes it from Rows at once. The CID is lowercased to match AddRow,
            ' but Port must match exactly.
            For count = _ds.Tables("Data").Rows.Count - 1 To 0 Step -1
                If _ds.Tables("Data").Rows(count)("CID").ToString = CID And _ds.Tables("Data").Rows(count)("Port").ToString = Port Then
                    _ds.Tables("Data").Rows(count).Delete()
                End If
            Next count
            _ds.Tables("Data").AcceptChanges()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' "*NONE*" matches any CID or port. cuscid is compared as given, while AddRow stores ids in
    ''' lower case. An error on any row ends the loop and keeps the deletions made so far. Nothing
    ''' is saved here, so WriteFile must be called to keep the result.
    ''' </summary>
    Public Sub ClearOldLogInfo(Optional ByVal cuscid As String = "*NONE*", Optional ByVal cusport As String = "*NONE*")
        Dim deletecnt As Integer = 0
        Dim count As Integer
        MsgBox("ClearOldLogInfo Logfile rows>" & _ds.Tables("Data").Rows.Count)
        For count = _ds.Tables("Data").Rows.Count - 1 To 0 Step -1
            Try
                If (_ds.Tables("Data").Rows(count)("CID").ToString = cuscid Or cuscid = "*NONE*") And (_ds.Tables("Data").Rows(count)("Port").ToString = cusport Or cusport = "*NONE*") Then
                    Try
                        _ds.Tables("Data").Rows(count).Delete()
                        deletecnt = deletecnt + 1
                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception
                Exit For
            End Try

        Next

        _ds.AcceptChanges()
        MsgBox("ClearOldLogInfo rows deleted>" & deletecnt & "<remaining>" & _ds.Tables("Data").Rows.Count)
    End Sub
End Class
