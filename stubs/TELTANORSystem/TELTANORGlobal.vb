' Stand-in for the maker's TELTANOR framework (not the real one): the global state, status list,
' progress window and signed-in user that GalveFen reads. Its only setting source is
' TELTANORGlobal.CmdLineDictionary (KEY=VALUE arguments); sign-in is not rebuilt.
Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class TELTANORGlobal
        Private Shared ReadOnly _StringRes As New Dictionary(Of String, String) From {{"PORT", "29624"}, {"SID", "QCC"}}
        Private Shared ReadOnly _Status As New List(Of String)
        Private Shared _Progress As Form
        Private Shared _ProgressLabel As Label
        Private Shared _ProgressBar As ProgressBar

        Public Shared Property CmdLineDictionary As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Shared Property ApplicationFriendlyName As String = ""
        Public Shared Property TELTANORPathDataRoot As String = ""

        Friend Shared Terminator As ITerminator
        Friend Shared SocketCallBack As ISocketCallback
        Friend Shared XDSCallBack As IXDSCallBack
        Friend Shared ServerTimerCallBack As IServerTimerCallBack
        Friend Shared ServerStatus As IServerStatus

        ''' <summary>A per-user folder under the data root.</summary>
        Public Shared ReadOnly Property TELTANORPathDataQCCUser As String
            Get
                Return Path.Combine(TELTANORPathDataRoot, "QCCUser", TELTANORClass.UserName)
            End Get
        End Property

        ''' <summary>The value of a KEY=VALUE argument, or pDefault when it was not given.</summary>
        Friend Shared Function Setting(ByVal pKey As String, ByVal pDefault As String) As String
            Dim value As String = Nothing
            If CmdLineDictionary.TryGetValue(pKey, value) AndAlso value.Length > 0 Then Return value
            Return pDefault
        End Function

        Public Shared Function GetTELTANORStringRes(ByVal pKey As String) As String
            Return _StringRes(pKey.ToUpper)
        End Function

        Public Shared Sub RegisterTerminator(ByVal pTerminator As ITerminator)
            Terminator = pTerminator
        End Sub

        Public Shared Sub RegisterSocketCallBack(ByVal pCallBack As ISocketCallback)
            SocketCallBack = pCallBack
        End Sub

        Public Shared Sub RegisterXDSCallBack(ByVal pCallBack As IXDSCallBack)
            XDSCallBack = pCallBack
        End Sub

        Public Shared Sub RegisterServerTimerCallBack(ByVal pCallBack As IServerTimerCallBack)
            ServerTimerCallBack = pCallBack
        End Sub

        Public Shared Sub RegisterClientServerStatusCallBack(ByVal pCallBack As IServerStatus)
            ServerStatus = pCallBack
        End Sub

        ''' <summary>Passes a status step of the framework's own to the registered status callback.</summary>
        Friend Shared Sub NotifyStep(ByVal pMsg As String)
            If ServerStatus IsNot Nothing Then ServerStatus.NotifyClient(GetType(TELTANORGlobal), pMsg)
        End Sub

        Public Shared Sub AddStatus(ByVal pLevel As Integer, ByVal pMsg As String)
            _Status.Add(String.Format("{0:HH:mm:ss} [{1}] {2}", Now, pLevel, pMsg))
        End Sub

        ''' <summary>Shows the status lines that AddStatus collected.</summary>
        Public Shared Sub ShowStatus()
            Using txt As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                           .Text = String.Join(vbCrLf, _Status)}
                ShowBox(ApplicationFriendlyName & " - Status", New Size(640, 400), txt)
            End Using
        End Sub

        ''' <summary>A modal box holding the content above an OK button (OK or Escape closes it).</summary>
        Friend Shared Sub ShowBox(ByVal pTitle As String, ByVal pSize As Size, ByVal pContent As Control)
            Using frm As New Form With {.Text = pTitle, .Size = pSize, .StartPosition = FormStartPosition.CenterParent},
                  ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                pContent.Dock = DockStyle.Fill
                frm.Controls.Add(pContent)
                frm.Controls.Add(ok)
                frm.AcceptButton = ok
                frm.CancelButton = ok
                frm.ShowDialog()
            End Using
        End Sub

        Public Shared Sub ShowProgress(ByVal pTitle As String, ByVal pMsg As String, ByVal pPercent As Integer,
                                       ByVal pShowBar As Boolean, ByVal pCancel As Boolean, ByVal pStyle As Integer)
            If _Progress Is Nothing OrElse _Progress.IsDisposed Then
                _Progress = New Form With {.Size = New Size(420, 110), .FormBorderStyle = FormBorderStyle.FixedDialog,
                                           .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False}
                _ProgressLabel = New Label With {.Dock = DockStyle.Top, .Height = 30}
                _ProgressBar = New ProgressBar With {.Dock = DockStyle.Bottom}
                _Progress.Controls.Add(_ProgressLabel)
                _Progress.Controls.Add(_ProgressBar)
                _Progress.Show()
            End If
            _Progress.Text = pTitle
            _ProgressLabel.Text = pMsg
            _ProgressBar.Visible = pShowBar
            _ProgressBar.Value = Math.Max(0, Math.Min(100, pPercent))
            _Progress.Refresh()
        End Sub

        Public Shared Sub CloseProgress()
            If _Progress IsNot Nothing Then _Progress.Close()
            _Progress = Nothing
        End Sub

        ''' <summary>Missing art: every icon is a blank 24x24 one.</summary>
        Public Shared Function GetTELTANORIcon(ByVal pName As String) As Icon
            Using bmp As New Bitmap(24, 24)
                Return Icon.FromHandle(bmp.GetHicon())
            End Using
        End Function
    End Class

    ''' <summary>The signed-in user, read from the command line (sign-in is not rebuilt).</summary>
    Public NotInheritable Class TELTANORClass
        Private Shared _MainForm As Form

        Public Shared Property UserName As String = Environment.UserName
        Public Shared Property UserDiNo As String = "1"
        Public Shared Property UserDiName As String = "District"
        Public Shared Property UserYear As String = Format(Now, "yy")
        Public Shared Property UserSite As String = "1"

        Public Shared Sub RegisterMainForm(ByVal pForm As Form)
            _MainForm = pForm
        End Sub

        ''' <summary>The user-security service: grants nothing, so every answer is blanks.</summary>
        Public Shared Function ProcessRequestForUSERSEC(ByVal pCode As String, ByVal pStart As Integer, ByVal pLength As Integer) As String
            Return Space(pLength)
        End Function

        Public Shared Sub TELTANORCloseQCC()
            TELTANORGlobal.AddStatus(1, "Session closed")
            _MainForm = Nothing
        End Sub
    End Class

End Namespace
