' Shared helpers for the forms: clipboard copy and paste for grids, cutting text into fixed-length
' records, committing pending DataSet edits, configuring account-entry controls, filling district
' and year combos from the user's security strings, and formatting routines. ReturnYears passes
' each candidate year to ValidYear before adding it. Both combo fillers keep their last arguments
' in static locals, so a repeated call does nothing. Several routines read the globals UserDiNo
' and UserYear and the settings in EntryPoint rather than their parameters.
Imports System.Text.RegularExpressions
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Core
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Module modMain

    ' ReSharper disable once InconsistentNaming
    Friend myStopWatch As Stopwatch = New Stopwatch()

    Friend booError As Boolean
    Friend booClearSettingsOnExit As Boolean

    ''' <summary>
    ''' Serializes into memory first, then writes the bytes in one call, replacing any existing file
    ''' because append is False; a non-serializable graph makes Serialize throw, and the exception
    ''' goes back to the caller.
    ''' </summary>
    Friend Sub SerializeToFile(ByVal path As String, ByVal data As Object)
        Try
            ' convert the object to a memory stream
            Dim bFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Dim mStream As New System.IO.MemoryStream
            bFormatter.Serialize(mStream, data)

            ' write the memory stream to a file
            My.Computer.FileSystem.WriteAllBytes(path, mStream.ToArray, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A first character "W" marks a warning and anything else an error; the text starts at the
    ''' fourth character, so "W: disk low" gives "WARN: disk low", and inputs shorter than three
    ''' characters throw from Substring.
    ''' </summary>
    Friend Function SetupMessage(ByVal strIn As String) As String
        If strIn.Substring(0, 1) = "W" Then
            Return "WARN: " & strIn.Substring(3).Trim
        Else
            Return "ERROR: " & strIn.Substring(3).Trim
        End If
    End Function

    Friend Sub ClipBoardCopyRowsFromGrid(ByVal dgv As DataGridView)

        ' Copies only when whole rows are selected, using the grid's own GetClipboardContent.
        If dgv.SelectedRows.Count > 0 Then


            'Add the selection to the clipboard
            ' ReSharper disable once LocalizableElement
            Clipboard.SetDataObject(dgv.GetClipboardContent())
        End If
    End Sub
    ''' <summary>
    ''' Pastes tab-separated text starting at the first selected cell, one line per row and one
    ''' field per column; values past the last row or column are dropped rather than adding rows,
    ''' and a grid with no selected cell throws here.
    ''' </summary>
    Friend Sub ClipBoardPasteRowsToGrid(ByVal dgv As DataGridView)
        If System.Windows.Forms.Clipboard.ContainsText Then

            Dim arr(0) As Char
            ' Convert the text to a 1-Dimensional array:
            Dim allLines() As String
            ' Splitting on CR and LF with empties removed turns CRLF into one break but also drops
            ' blank lines, so later lines move up a row.
            allLines = System.Windows.Forms.Clipboard.GetText().Split(New Char() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)

            Dim I As Integer
            Dim x As Integer
            Dim Y As Integer

            Dim intCol As Integer
            Dim intRow As Integer
            intRow = dgv.SelectedCells(0).RowIndex
            intCol = dgv.SelectedCells(0).ColumnIndex

            For I = 0 To allLines.GetUpperBound(0)
                If dgv.Rows.Count - 1 >= intRow + I Then
                    arr(0) = vbTab
                    Dim arrC() As String
                    ' StringSplitOptions.None keeps empty fields, so a line "a", empty, "c" pasted
                    ' at column 1 writes an empty string into column 2 and "c" into column 3.
                    arrC = allLines(I).Split(arr, StringSplitOptions.None)
                    For x = 0 To arrC.GetUpperBound(0)
                        If dgv.ColumnCount - 1 >= intCol + x Then
                            dgv.Rows.Item(intRow + I).Cells.Item(intCol + x).Value = arrC(x)
                        End If
                    Next
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Pads each input to at least L characters and cuts it into L-character records, the last one
    ''' possibly shorter. Records from all inputs are appended in order, so L=4 and "ABCDEFGHIJ" give
    ''' "ABCD", "EFGH", "IJ". An empty A returns Nothing. On any error a message box is shown and
    ''' Nothing is returned.
    ''' </summary>
    Friend Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        ' breaks the current string into lines
        Dim I As Integer
        Dim z As Integer
        Dim x As Integer
        Dim chunk As Integer
        Dim y As Integer
        Dim Arr() As String

        Try

            Dim i1 As Integer
            For i1 = LBound(A) To UBound(A)
                I = 1
                ' Fix the record length when we are done
                A(i1) = A(i1).PadRight(L)

                ' A trailing part shorter than L is a record of its own.
                chunk = Math.Ceiling(A(i1).Length / L)

                For x = 0 To chunk - 1

                    y = y + 1
                    ' Resize the array:
                    ReDim Preserve Arr(y - 1)

                    ' Grab the current record
                    Arr(y - 1) = Mid$(A(i1), I, L)
                    I = I + L
                Next x
            Next


            SplitRecords = Arr
        Catch ex As Exception
            MsgBox("Error in Function SplitRecords. Message:" & ex.Message, MsgBoxStyle.Critical, "Error processing records from server")
            Arr = Nothing
            SplitRecords = Arr
        End Try

    End Function

    ''' <summary>
    ''' Rows still being edited carry a Proposed version, and EndEdit moves it into Current so the
    ''' row state shows the change; Nothing returns at once and exceptions are swallowed.
    ''' </summary>
    Friend Sub DataSetForceChangedRowsToUpdate(ByVal ds As DataSet)
        Dim I As Integer
        Dim Y As Integer
        Try

            If ds Is Nothing Then Return

            For I = 0 To ds.Tables.Count - 1
                For Y = 0 To ds.Tables.Item(I).Rows.Count - 1
                    If ds.Tables.Item(I).Rows(Y).HasVersion(DataRowVersion.Proposed) = True Then
                        ds.Tables(I).Rows(Y).EndEdit()
                    End If
                Next
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When ValidDistrictYear is False the control is cleared and disabled with the title of an
    ''' empty DISTRICT. Otherwise the district definition supplies the field count and each field's
    ''' length, delimiter and numeric flag (type "N") before Setup and the placeholder. If no
    ''' district is found, the control stays enabled but unchanged; errors are ignored.
    ''' </summary>
    Friend Sub SetUpAccountClass(ByRef actin As TELTANORAccountClass, ByVal dist As String, ByVal year As String,
                                 ByVal ValidDistrictYear As Boolean,
                                 Optional ByVal booShowQuestion As Boolean = False)
        Dim mynodedistrict As GLDSYS.DISTRICT
        Dim I As Integer
        Try

            mynodedistrict = New GLDSYS.DISTRICT(Nothing)

            If ValidDistrictYear = False Then
                actin.AcctTitle = mynodedistrict.AcctTitle
                actin.Text = ""
                actin.Enabled = False
                Return
            End If

            actin.Enabled = True

            mynodedistrict = EntryPoint.ReturnGLDSYSDistrictMF(dist, year)

            If mynodedistrict.No = Nothing Then
            Else
                actin.FldCount = mynodedistrict.AcNoFields

                For I = 0 To mynodedistrict.AcNoFields - 1
                    actin.FldLen(I) = mynodedistrict.AcFieldLen(I)
                    actin.FldDelimiter(I) = mynodedistrict.AcFieldDelim(I)
                    actin.FldNumeric(I) = IIf(mynodedistrict.AcFieldType(I) = "N", True, False)
                Next

                actin.AcctTitle = mynodedistrict.AcctTitle
                actin.Text = ""
                ' Built from the globals, not dist and year: UserDiNo "5" with UserYear "24" gives
                ' "AccountEntryList0524".
                actin.DataName = "AccountEntryList" & Format(Val(UserDiNo), "00") & Format(Val(UserYear), "00")

                actin.Setup()

                If booShowQuestion = True Then
                    actin.FormattedText = actin.FormatAcct(New String("?", mynodedistrict.AcctclassLen))
                Else
                    actin.FormattedText = actin.FormatAcct(New String(" ", mynodedistrict.AcctclassLen))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Function ifReturnVal(ByVal boo As Boolean, ByVal val1 As String, ByVal val2 As String) As String
        If boo Then
            Return val1
        Else
            Return val2
        End If
    End Function


    ''' <summary>
    ''' Repeating the previous SecDI and SetListTo returns without touching cmb, whichever combo is
    ''' passed. Because VB's = treats Nothing and "" as equal, a first call with an empty SecDI and
    ''' no SetListTo also returns at once.
    ''' </summary>
    Friend Sub ReturnDistricts(ByRef cmb As TELTANORComboBox, ByVal SecDI As String, Optional ByVal SetListTo As String = Nothing)

        Static strSecurityDI As String = ""
        Static strSetListTo As String = ""
        If strSecurityDI = SecDI And strSetListTo = SetListTo Then Return

        strSecurityDI = SecDI
        strSetListTo = SetListTo

        Dim strCurrentSecDI As String
        Dim i1, i1a, x As Integer


        strCurrentSecDI = EntryPoint._SecuritySettings(USERSEC_CHGDI)

        cmb.Clear()

        ' With "A", character n of the change-district setting being "Y" allows district n; the
        ' loops cover positions 1 to 99, so "YNY" gives 01 and 03, and an empty result falls back
        ' to the user's district.
        If SecDI = "A" Then

            For i1 = 1 To 50
                If Mid$(strCurrentSecDI, i1, 1) = "Y" Then _
                    cmb.AddItem(Format(i1, "00"))
            Next

            For i1a = 1 To 49
                If Mid$(strCurrentSecDI, i1a + 50, 1) = "Y" Then _
                    cmb.AddItem(Format(i1a + 50, "00"))
            Next

            ' if user had security 'A' but ..DI=01 Control must be '0" meaning DI 01 to  previously add an item...
            If cmb.ListCount < 1 Then cmb.AddItem(Format(Val(UserDiNo), "00"))
        Else
            cmb.AddItem(Format(Val(UserDiNo), "00"))
        End If

        ' Matches the two-digit item text such as "03"; with Nothing or "" the first item is
        ' selected.
        If SetListTo <> Nothing Then
            For x = 0 To cmb.ListCount - 1
                If cmb.List(x).ToString = SetListTo Then
                    cmb.SelectedIndex = x
                    Exit For
                End If
            Next
        Else
            If cmb.ListCount > 0 Then
                cmb.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two-digit years below 49 become 20xx and the rest 19xx, so "24" is listed as "2024" and "85"
    ''' as "1985".
    ''' </summary>
    Friend Sub ReturnYears(ByRef cmb As TELTANORComboBox, ByVal SecIn As String, Optional ByVal SetListTo As String = Nothing)
        Dim iFYStart, iFYEnd As Integer
        Dim strFY As String
        Dim i, iStartYear, x, z, yOrg As Integer


        Static strSecurity As String = ""
        Static strSetListTo As String = ""
        If strSecurity = SecIn And strSetListTo = SetListTo Then Return

        strSecurity = SecIn
        strSetListTo = SetListTo


        strFY = EntryPoint._SecuritySettings(USERSEC_CHGFY)

        cmb.Clear()

        ' Only the user's year is offered when the first character of the change-year setting is
        ' not "Y" or SecIn is blank or "C".
        If Mid$(strFY, 1, 1) <> "Y" Or SecIn = " " Or SecIn = "C" Then
            If CInt(UserYear) < 49 Then
                cmb.AddItem("20" & Format(Val(UserYear), "00"))
            Else
                cmb.AddItem("19" & Format(Val(UserYear), "00"))
            End If

        ElseIf SecIn <> "A" Then
            ' "1" to "5" list that many years either side of UserYear and "0" means ten, wrapping
            ' between 99 and 00: UserYear 24 with "2" gives 22 to 26, UserYear 00 with "1" gives
            ' 99 to 01. Other codes read start and end from characters 3-4 and 5-6 of the setting.
            Select Case SecIn
                Case "0" To "5"
                    If SecIn = "0" Then
                        iStartYear = 10
                    Else
                        iStartYear = Val(SecIn)
                    End If

                    iFYStart = Val(UserYear)
                    iFYEnd = Val(UserYear)
                    For z = 1 To iStartYear
                        If iFYStart = 0 Then iFYStart = 99 Else iFYStart = iFYStart - 1
                        If iFYEnd = 99 Then iFYEnd = 0 Else iFYEnd = iFYEnd + 1
                    Next
                Case Else
                    iFYStart = Val(Mid$(strFY, 3, 2))
                    iFYEnd = Val(Mid$(strFY, 5, 2))
            End Select

            ' Walks forward from the start year, wrapping 99 to 00, adding years ValidYear accepts
            ' until the end year or 100 steps.
            yOrg = iFYStart - 1
            For x = 1 To 100
                yOrg = yOrg + 1
                If yOrg = 100 Then yOrg = 0
                If yOrg < 49 Then
                    If ValidYear("20" & Format(yOrg, "00"), SecIn) Then _
                        cmb.AddItem("20" & Format(yOrg, "00"))
                Else
                    If ValidYear("19" & Format(yOrg, "00"), SecIn) Then _
                        cmb.AddItem("19" & Format(yOrg, "00"))
                End If

                If yOrg = iFYEnd Then Exit For
            Next
        Else
            ' Lists 46 years from 85, that is 1985 to 2030.
            iFYEnd = 84
            For x = 1 To 46
                iFYEnd = iFYEnd + 1
                If iFYEnd = 100 Then iFYEnd = 0
                If iFYEnd < 49 Then
                    If ValidYear("20" & Format(iFYEnd, "00"), SecIn) Then _
                        cmb.AddItem("20" & Format(iFYEnd, "00"))
                Else
                    If ValidYear("19" & Format(iFYEnd, "00"), SecIn) Then _
                        cmb.AddItem("19" & Format(iFYEnd, "00"))
                End If
            Next
        End If

        If cmb.ListCount < 1 Then
            If CInt(UserYear) < 49 Then
                cmb.AddItem("20" & Format(Val(UserYear), "00"))
            Else
                cmb.AddItem("19" & Format(Val(UserYear), "00"))
            End If
        End If


        ' SetListTo must be a two-digit year and is expanded the same way, "07" to "2007"; a
        ' non-numeric value makes CInt throw.
        If SetListTo <> Nothing Then
            If CInt(SetListTo) < 49 Then
                SetListTo = "20" & SetListTo
            Else
                SetListTo = "19" & SetListTo
            End If
            For i = 0 To cmb.ListCount - 1
                If cmb.List(i).ToString = SetListTo Then
                    cmb.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            If cmb.ListCount > 0 Then
                cmb.SelectedIndex = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True for "A" and for "0" to "5", False for " ", "C" and any other code.
    ''' </summary>
    Friend Function ValidYear(ByVal yearin As String, ByVal securityin As String) As Boolean

        Dim yearlow As Integer
        Dim yearhigh As Integer
        Dim CurYear As String

        CurYear = String.Format("{0:yyyy}", Now)
        Select Case securityin
            Case " "
            Case "C"
            Case "A"
                Return True
            Case "0"
                yearlow = Val(yearin) - 10
                yearhigh = Val(yearin) + 10
                If (Val(yearin) >= yearlow And Val(yearin) >= yearlow) Then Return True
            Case "1", "2", "3", "4", "5"

                yearlow = Val(yearin) - Val(securityin)
                yearhigh = Val(yearin) + Val(securityin)
                If (Val(yearin) >= yearlow And Val(yearin) >= yearlow) Then Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' "007" becomes "7"; input CInt cannot convert gives Nothing.
    ''' </summary>
    Friend Function ProcessSiteNumber(ByVal value As String) As String
        Try
            Return Format(CInt(value), "#0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Friend Function getFullYear(ByVal value As String) As String
        Try
            Return CoreRoutines.getFullYear(value)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Keeps only uppercase letters, digits and "?", so "12-ab-C?" becomes "12C?"; the static regex
    ''' is compiled once.
    ''' </summary>
    Friend Function StripAcct(ByVal strAcct As String) As String
        Static regex1 As Regex = New Regex("[^A-Z0-9\?]", RegexOptions.Compiled Or RegexOptions.Singleline)
        Return regex1.Replace(strAcct, "")
    End Function

    ''' <summary>
    ''' Whole milliseconds are shown as seconds with Precision decimals, forced to 4 outside 0 to 4:
    ''' 1234 ms at precision 2 gives " (StopWatch:1.23) ".
    ''' </summary>
    Friend Function ShowStopWatch(ByVal SW As Stopwatch, Optional ByVal Precision As Integer = 4) As String
        Dim ms As Integer = CInt(SW.ElapsedMilliseconds)
        Dim msg As String = ""
        Try
            If Precision < 0 Or Precision > 4 Then Precision = 4
            msg = " (StopWatch:" & String.Format("{0:F" & String.Format("{0:0}", Precision) & "}", ms / 1000) & ") "
        Catch ex As Exception
            msg = ""
        End Try
        Return msg
    End Function

    ''' <summary>
    ''' Returns "MM/dd/yyyy HH:mm:ss", or " " for dates before 1900 or any conversion failure.
    ''' </summary>
    Friend Function MakeDateAndTime(ByVal datdate As Date, ByVal intTime As Integer) As String

        Dim STRDATETIME As String
        Dim STRDATE As String
        Dim sMonth As String
        Dim sDay As String
        Dim sYear As String

        Dim sHour As String      '0  to 23
        Dim sMinute As String    '0 to 59
        Dim sSecond As String    '0 to 59
        Dim STRTIME As String    '00:00:00 to 23:59:59 
        Dim strInputTime As String
        Dim HourInt As Integer
        Dim sAMPM As String


        ' always return error date
        If (datdate < "01/01/1900") Then Return " "

        Try


            sAMPM = " AM"


            ' intTime is zero-padded to eight digits and the first six read as HHmmss, so 9300000
            ' becomes "09300000" and gives 09:30:00.
            strInputTime = String.Format("{0:00000000}", intTime).ToString.PadRight(6).Substring(0, 6)

            STRTIME = " "
            sHour = "01"
            sMinute = "01"
            sSecond = "01"

            sHour = Mid$(strInputTime, 1, 2)
            sMinute = Mid$(strInputTime, 3, 2)
            sSecond = Mid$(strInputTime, 5, 2)


            ' String comparisons on two-digit text: hour "00" or above "23" becomes "01", and
            ' out-of-range minutes or seconds become "00".
            If sHour < "01" Or sHour > "23" Then sHour = "01"
            If sMinute < "00" Or sMinute > "59" Then sMinute = "00"
            If sSecond < "00" Or sSecond > "59" Then sSecond = "00"

            STRTIME = Format$(CDate(Format$(datdate, "MM/dd/yyyy") & " " & sHour & ":" & sMinute & ":" & sSecond), "MM/dd/yyyy HH:mm:ss")
            Return STRTIME


        Catch ex As Exception
            Return " "
        End Try

    End Function


    ''' <summary>
    ''' Extension method that keeps a copy of the message in Tag and calls Debugger.Break instead of
    ''' raising on failure.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Friend Sub StatusBarSetMSG(ByRef sbr As System.Windows.Forms.ToolStripStatusLabel, ByVal msgin As String)

        Try

            sbr.Text = msgin

            sbr.Tag = msgin

        Catch ex As Exception
            Debugger.Break()
        End Try

    End Sub


End Module
