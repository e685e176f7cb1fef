' Stand-in for the maker's GUI controls (not the real ones): the grid, date column, combo box and
' account box that GalveFen's forms and helpers use, with the members they call.
Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORGridNET
        Inherits DataGridView

        Public Enum GridColumnType
            NOHEADER
        End Enum

        Public Property AllowAddNew As Boolean
        Public Property AutoTabInReadOnlyCell As Boolean
        Public Property ChangeCellOnRightClick As Boolean
        Public Property ColumnType As GridColumnType
        Public Property Editable As Boolean
        Public Property FileSaveLocation As String = ""
        Public Property GlobalGLDSYSDistrict As Databases.GLDSYS.DISTRICT
        Public Property GridBold As Boolean
        Public Property GridFont As Font
        Public Property GrowingCombo As Boolean
        Public Property HeaderBold As Boolean
        Public Property HeaderFont As Font
        Public Property ImportAllowFixedLengthFile As Boolean
        Public Property ImportAppendData As Boolean
        Public Property ImportBypassRowsWithDuplicateData As Boolean
        Public Property ImportColumns As Long
        Public Property ImportFileLocation As String
        Public Property ImportFixedLengthFileFilter As String
        Public Property ImportFixedLengthFileFilterCol As Integer
        Public Property ImportMaximumRows As Long
        Public Property ImportProcessEveryAcctLine As Boolean
        Public Property ImportRemoveHeader As Boolean
        Public Property ImportReturnFixedLengthFileRow As Boolean
        Public Property InterceptTabs As Boolean
        Public Property JustCalculateNoOfPages As Boolean
        Public Property Persistence As Boolean
        Public Property PresetNewAccountClassColumnWithWildCards As Boolean
        Public Property ProcessBackTabKeyPressed As Boolean
        Public Property RowHeight As Integer
        Public Property SmartCombo As Boolean
        Public Property WordWrap As Boolean

        ''' <summary>Writes the visible columns' headers and every row, tab-separated, to a file in FileSaveLocation.</summary>
        Public Sub OutputGrid()
            Directory.CreateDirectory(FileSaveLocation)
            Dim visible As New List(Of DataGridViewColumn)
            For Each col As DataGridViewColumn In Columns
                If col.Visible Then visible.Add(col)
            Next
            Dim lines As New List(Of String) From {String.Join(vbTab, visible.ConvertAll(Function(c) c.HeaderText))}
            For Each row As DataGridViewRow In Rows
                lines.Add(String.Join(vbTab, visible.ConvertAll(Function(c) Convert.ToString(row.Cells(c.Index).Value))))
            Next
            File.WriteAllLines(Path.Combine(FileSaveLocation, Name & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".txt"), lines)
        End Sub

        Public Sub ClearGrid()
            Rows.Clear()
        End Sub

        Public Function AddRow() As Integer
            Return Rows.Add()
        End Function

        Public Sub SetCellValue(ByVal pColumn As Integer, ByVal pRow As Integer, ByVal pValue As Object)
            Rows(pRow).Cells(pColumn).Value = pValue
        End Sub
    End Class

    ''' <summary>A column whose cells show dates.</summary>
    Public Class TELTANORDatePickerColumn
        Inherits DataGridViewTextBoxColumn
    End Class

    Public Class TELTANORComboBox
        Inherits ComboBox

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Sub AddItem(ByVal pItem As Object)
            Items.Add(pItem)
        End Sub

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(ByVal pIndex As Integer) As Object
            Get
                Return Items(pIndex)
            End Get
        End Property
    End Class

    ''' <summary>An account number box: fields of set lengths joined by their delimiters.</summary>
    Public Class TELTANORAccountClass
        Inherits TextBox

        Private _FldLen() As Integer = {}
        Private _FldDelimiter() As String = {}
        Private _FldNumeric() As Boolean = {}

        Public Property AcctTitle As String
        Public Property DataName As String

        Public Property FldCount As Integer
            Get
                Return _FldLen.Length
            End Get
            Set(ByVal value As Integer)
                ReDim Preserve _FldLen(value - 1)
                ReDim Preserve _FldDelimiter(value - 1)
                ReDim Preserve _FldNumeric(value - 1)
            End Set
        End Property

        Public Property FldLen(ByVal pIndex As Integer) As Integer
            Get
                Return _FldLen(pIndex)
            End Get
            Set(ByVal value As Integer)
                _FldLen(pIndex) = value
            End Set
        End Property

        Public Property FldDelimiter(ByVal pIndex As Integer) As String
            Get
                Return _FldDelimiter(pIndex)
            End Get
            Set(ByVal value As String)
                _FldDelimiter(pIndex) = value
            End Set
        End Property

        Public Property FldNumeric(ByVal pIndex As Integer) As Boolean
            Get
                Return _FldNumeric(pIndex)
            End Get
            Set(ByVal value As Boolean)
                _FldNumeric(pIndex) = value
            End Set
        End Property

        Public Property FormattedText As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>Fits the box to the formatted account's length.</summary>
        Public Sub Setup()
            MaxLength = FormatAcct(New String(" "c, _FldLen.Sum)).Length
        End Sub

        ''' <summary>Cuts the raw account into the fields and joins them with their delimiters.</summary>
        Public Function FormatAcct(ByVal pRaw As String) As String
            Dim result As New Text.StringBuilder
            Dim pos As Integer = 0
            pRaw = pRaw.PadRight(_FldLen.Sum)
            For i As Integer = 0 To _FldLen.Length - 1
                result.Append(pRaw.Substring(pos, _FldLen(i)))
                pos += _FldLen(i)
                If i < _FldLen.Length - 1 Then result.Append(_FldDelimiter(i))
            Next
            Return result.ToString
        End Function
    End Class

End Namespace
