' Stand-in for the maker's about box (not the real one): the application's name and version.
Namespace TELTANORSystem.GUI.GlobalDialogs

    Public NotInheritable Class TELTANORAbout
        Public Shared Sub LaunchAbout()
            Dim appName As String = TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName
            Using lbl As New Label With {.TextAlign = ContentAlignment.MiddleCenter,
                                         .Text = appName & vbCrLf & "Version " & Application.ProductVersion}
                TELTANORNetBase.TELTANORGlobal.ShowBox("About " & appName, New Size(360, 160), lbl)
            End Using
        End Sub
    End Class

End Namespace
