' Stand-in for the maker's core routines (not the real ones): form caption, form sizing and the
' four-digit year, as GalveFen calls them.
Namespace TELTANORSystem.Core

    Public NotInheritable Class CoreRoutines
        Public Shared Sub SetupFormCaption(ByVal frm As Form, ByVal pAppName As String, ByVal pDetail As String, ByVal pSuffix As String)
            frm.Text = pAppName & " - " & pDetail & " - " & pSuffix
        End Sub

        ''' <summary>Keeps the form at least the minimum size, at most the maximum (-1: none) and on the screen.</summary>
        Public Shared Sub ValidateFormSizing(ByVal frm As Form, ByVal pMinWidth As Integer, ByVal pMinHeight As Integer,
                                             ByVal pMinLeft As Integer, ByVal pMinTop As Integer, ByVal pMaxWidth As Integer,
                                             ByVal pMaxHeight As Integer, ByVal pMaxLeft As Integer, ByVal pMaxTop As Integer)
            Dim area As Rectangle = Screen.FromControl(frm).WorkingArea
            Dim width As Integer = Math.Min(Math.Max(frm.Width, pMinWidth), area.Width)
            Dim height As Integer = Math.Min(Math.Max(frm.Height, pMinHeight), area.Height)
            If pMaxWidth > 0 Then width = Math.Min(width, pMaxWidth)
            If pMaxHeight > 0 Then height = Math.Min(height, pMaxHeight)
            Dim left As Integer = Math.Max(Math.Min(frm.Left, area.Right - width), Math.Max(area.Left, pMinLeft))
            Dim top As Integer = Math.Max(Math.Min(frm.Top, area.Bottom - height), Math.Max(area.Top, pMinTop))
            If pMaxLeft >= 0 Then left = Math.Min(left, pMaxLeft)
            If pMaxTop >= 0 Then top = Math.Min(top, pMaxTop)
            frm.Bounds = New Rectangle(left, top, width, height)
        End Sub

        ''' <summary>Two-digit years below 49 are 20xx and the rest 19xx.</summary>
        Public Shared Function getFullYear(ByVal value As String) As String
            Dim year As Integer = CInt(value)
            If year >= 100 Then Return Format(year, "0000")
            Return Format(If(year < 49, 2000, 1900) + year, "0000")
        End Function
    End Class

End Namespace
