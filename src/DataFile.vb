' Collects description lines into a one-table DataSet, saves it to and loads it from XML under a
' time-stamped file name, and sums three counts from it for a ResultFile. SetupFile must run
' first: it names the file, creates the table named "Data" with Line and Desc columns and loads
' any file of that name. AddRow, WriteFile, ReadFile, WriteResults and the Data property all use
' the _ds it creates. Each total scans the rows for a start marker, adds one number from each
' qualifying row after it, and returns the sum at an end marker.
Imports System.IO
Imports System.Xml.Serialization

Public Class DataFile

    Private _FileName As String = ""
    ''' <summary>
    ''' Stays Nothing until SetupFile runs, so the Data property and every method except FileName
    ''' fail before that call.
    ''' </summary>
    Private _ds As DataSet

    Public ReadOnly Property FileName() As String
        Get
            Return _FileName
        End Get
    End Property

    Public ReadOnly Property Data() As DataTable
        Get
            Return _ds.Tables("Data")
        End Get
    End Property

    Public Sub SetupFile(ByVal pFileName As String)
        If _ds IsNot Nothing Then
            _ds.Clear()
        End If
        ' The name is the prefix, "_", the date as yyyyMMdd, "_", then hour, minute and second in
        ' two digits each, and ".xml". For example, 9:05:07 gives the suffix 090507.xml after the
        ' date.
        _FileName = pFileName & "_" &
        String.Format("{0:yyyyMMdd}", Now.Date) & "_" &
        String.Format("{0:00}", Now.Hour) &
        String.Format("{0:00}", Now.Minute) &
        String.Format("{0:00}", Now.Second) &
        ".xml"
        _ds = New DataSet
        Dim dt As New DataTable("Data")
        dt.Columns.Add(New DataColumn("Line", System.Type.GetType("System.Int32")))
        dt.Columns.Add(New DataColumn("Desc", System.Type.GetType("System.String")))
        _ds.Tables.Add(dt)
        ' If a file of this name exists, its content replaces the empty set built above.
        ReadFile()
    End Sub

    Public Sub AddRow(ByVal pDesc As String)

        Dim dr As DataRow
        dr = _ds.Tables("Data").NewRow
        ' Numbers rows 1, 2, 3 in the order they are added; after ReadFile loads rows, numbering
        ' continues from the loaded count.
        dr("Line") = _ds.Tables("Data").Rows.Count + 1
        dr("Desc") = pDesc
        _ds.Tables("Data").Rows.Add(dr)

    End Sub

    Public Sub WriteFile()
        Try
            Using sw As New StreamWriter(_FileName)
                Dim xmlWrite As New XmlSerializer(_ds.GetType)
                xmlWrite.Serialize(sw, _ds)
            End Using
        Catch ex As Exception
            ' Save errors are reported in a message box and not passed to the caller.
            MsgBox("Could not save " & _FileName & ">" & ex.Message)
        End Try
    End Sub

    Public Sub ReadFile()
        Try
            ' A missing file leaves the empty table from SetupFile. A failed parse is swallowed
            ' before the assignment, so _ds stays as it was.
            If File.Exists(_FileName) Then
                Dim xmlRead As New XmlSerializer(_ds.GetType)
                Using fs As FileStream = New FileStream(_FileName, FileMode.Open)
                    _ds = xmlRead.Deserialize(fs)
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any failure, including one in ResultFile, is swallowed, so no row may be written.
    ''' </summary>
    Public Sub WriteResults(ByVal pRF As ResultFile, ByVal pServer As String, ByVal pPort As String)
        Try
            Dim TotalLogins As Int32 = GetTotalLogins()
            Dim TotalJobs As Int32 = GetTotalJobs()
            Dim TotalModules As Int32 = GetTotalModules()
            pRF.AddRow(pServer, pPort, TotalLogins, TotalJobs, TotalModules)
            pRF.WriteFile()
        Catch ex As Exception

        End Try
    End Sub

    Private Function GetTotalLogins() As Int32
        Try
            Dim dstr As String
            Dim lToLoad As Boolean = False
            Dim iCountLogins As Int32 = 0
            ' Only a row with the end marker returns the sum. If that marker never appears, the
            ' loop ends and the function gives 0.
            For Each dr As DataRow In _ds.Tables("Data").Rows
                dstr = dr("Desc").ToString
                If dstr.Contains("D1,LAST-LOGIN-TIME,") Then
                    lToLoad = True
                ElseIf dstr.Contains("S=D-SETTINGS") Then
                    lToLoad = False
                    Return iCountLogins
                ElseIf lToLoad And dstr.Length > 70 Then
                    Try
                        ' Reads the 9 characters at index 46 to 54. Val gives 0 when they hold no
                        ' leading number, and an out-of-range value or sum throws inside this Try,
                        ' so that row adds nothing.
                        iCountLogins += CInt(Val(dstr.Substring(46, 9)))
                    Catch ex As Exception

                    End Try
                End If

            Next

        Catch ex As Exception
            Return 0
        End Try

    End Function

    Private Function GetTotalJobs() As Int32
        Try
            Dim dstr As String
            Dim lToLoad As Boolean = False
            Dim iCountJobs As Int32 = 0
            For Each dr As DataRow In _ds.Tables("Data").Rows
                dstr = dr("Desc").ToString
                If dstr.Contains("D2,CTL-PARMS-RFU,") Then
                    lToLoad = True

                ElseIf dstr.Contains("S=D-TASK") Then
                    lToLoad = False
                    Return iCountJobs
                ElseIf lToLoad And dstr.Contains("USER=") And dstr.Length > 20 Then
                    Try
                        ' Takes the count from the first 6 characters of rows that also contain
                        ' "USER=".
                        iCountJobs += CInt(Val(dstr.Substring(0, 6)))
                    Catch ex As Exception

                    End Try
                End If

            Next

        Catch ex As Exception
            Return 0
        End Try

    End Function

    Private Function GetTotalModules() As Int32
        Try
            Dim dstr As String
            Dim lToLoad As Boolean = False
            Dim iCountModules As Int32 = 0
            For Each dr As DataRow In _ds.Tables("Data").Rows
                ' Trailing spaces are trimmed first, so the last character is never a space and
                ' the scan below finds the last word.
                dstr = (dr("Desc").ToString).TrimEnd()
                If dstr.Contains("S1,RUN-COUNT,DES;D1,MOD-ID") Then
                    lToLoad = True
                ElseIf dstr.Contains("S=D-USER") Then
                    lToLoad = False
                    Return iCountModules
                ElseIf lToLoad And dstr.Length > 11 Then
                    Try
                        ' Walks back from the end to the last space at index 9 or later and adds
                        ' Val of the text after it. For example, "ABC       DEF 125" (length 17)
                        ' finds the space at index 13 and adds 125. A row with no such space adds
                        ' nothing.
                        For i As Int32 = dstr.TrimEnd().Length To 10 Step -1
                            If dstr.Substring(i - 1, 1) = " " And i < dstr.Length Then
                                iCountModules += CInt(Val(dstr.Substring(i, dstr.Length - i)))
                                Exit For
                            End If
                        Next

                    Catch ex As Exception

                    End Try
                End If

            Next

        Catch ex As Exception
            ' Errors outside the per-row Try, such as a missing "Data" table, give 0.
            Return 0
        End Try

    End Function

End Class
