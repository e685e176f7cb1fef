' Stand-in for the maker's about box (not the real one): the application's name and version.
Namespace TELTANORSystem.GUI.GlobalDialogs

    Public NotInheritable Class TELTANORAbout
        Public Shared Sub LaunchAbout()
            Dim appName As String = TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName
            Using frm As New Form, lbl As New Label, ok As New Button
                frm.Text = "About " & appName
                frm.Size = New Size(360, 160)
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.StartPosition = FormStartPosition.CenterParent
                lbl.Dock = DockStyle.Fill
                lbl.TextAlign = ContentAlignment.MiddleCenter
                lbl.Text = appName & vbCrLf & "Version " & Application.ProductVersion
                ok.Text = "OK"
                ok.Dock = DockStyle.Bottom
                ok.DialogResult = DialogResult.OK
                frm.Controls.Add(lbl)
                frm.Controls.Add(ok)
                frm.AcceptButton = ok
                frm.CancelButton = ok
                frm.ShowDialog()
            End Using
        End Sub
    End Class

End Namespace
