' Stand-in for the MSChart ActiveX control (not the real one): a grid of values, one group of bars
' a row with the row's label, scaled to the largest value.
Imports System.ComponentModel

Namespace AxMSChart20Lib

    ''' <summary>
    ''' Keeps a grid of values and row labels addressed through the 1-based Row and Column cursor,
    ''' and paints one group of bars per row scaled to the largest value. Unlike the MSChart
    ''' control, it draws no axes, legend or other chart types. OcxState and DataSource are only
    ''' stored and never read, and BeginInit and EndInit do nothing.
    ''' </summary>
    Public Class AxMSChart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly _Colors() As Color = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod}
        Private _Values(-1, -1) As Double
        Private _Labels() As String = {}

        Public Property OcxState As AxHost.State
        Public Property DataSource As Object
        Public Property Row As Short = 1
        Public Property Column As Short = 1

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Public Property RowCount As Short
            Get
                Return CShort(_Labels.Length)
            End Get
            Set(ByVal value As Short)
                ResizeValues(value, ColumnCount)
            End Set
        End Property

        Public Property ColumnCount As Short
            Get
                Return CShort(_Values.GetLength(1))
            End Get
            Set(ByVal value As Short)
                ResizeValues(RowCount, value)
            End Set
        End Property

        ''' <summary>The value at the current Row and Column.</summary>
        Public Property Data As String
            Get
                Return _Values(Row - 1, Column - 1).ToString
            End Get
            Set(ByVal value As String)
                _Values(Row - 1, Column - 1) = Val(value)
                Invalidate()
            End Set
        End Property

        Public Property RowLabel As String
            Get
                Return _Labels(Row - 1)
            End Get
            Set(ByVal value As String)
                _Labels(Row - 1) = value
                Invalidate()
            End Set
        End Property

        Private Sub ResizeValues(ByVal pRows As Integer, ByVal pColumns As Integer)
            Dim values(pRows - 1, pColumns - 1) As Double
            For r As Integer = 0 To Math.Min(pRows, RowCount) - 1
                For c As Integer = 0 To Math.Min(pColumns, ColumnCount) - 1
                    values(r, c) = _Values(r, c)
                Next
            Next
            _Values = values
            ReDim Preserve _Labels(pRows - 1)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If RowCount = 0 OrElse ColumnCount = 0 Then Return
            Dim max As Double = 0
            For Each value As Double In _Values
                max = Math.Max(max, value)
            Next
            If max <= 0 Then max = 1
            Dim plotHeight As Integer = Height - 40
            Dim groupWidth As Single = CSng(Width / RowCount)
            Dim barWidth As Single = groupWidth * 0.8F / ColumnCount
            For r As Integer = 0 To RowCount - 1
                Dim left As Single = r * groupWidth + groupWidth * 0.1F
                For c As Integer = 0 To ColumnCount - 1
                    Dim barHeight As Single = CSng(plotHeight * _Values(r, c) / max)
                    Using brush As New SolidBrush(_Colors(c Mod _Colors.Length))
                        e.Graphics.FillRectangle(brush, left + c * barWidth, 10 + plotHeight - barHeight, barWidth, barHeight)
                    End Using
                Next
                e.Graphics.DrawString(_Labels(r), Font, Brushes.Black, left, Height - 25)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
