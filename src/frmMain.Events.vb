' Runs the main window's lifecycle and a loop that polls a list of customers over a socket, one at
' a time. On load the form restores its size and position from stored settings and binds the
' customer grid. On closing it saves the window settings, the cutoff date and the customer file,
' and the process ends once the form has closed. ProcessCustList opens a connection to the next
' pending customer. The ClientSocket1 event handlers then drive a three-stage exchange (header,
' data, logs) using the _HaveHeader and _ProcessHelpLog flags, and call ProcessCustList again
' whenever a customer finishes or fails. Log text boxes are updated by posting ShowEvent, ShowSite
' and similar methods through BeginInvoke with UpdateUIHandler.
Imports TELTANORSystem.TELTANORNetBase
Imports System.Net.Sockets
Imports System.Threading


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    ''' <summary>
    ''' Clears the status labels and disables every toolbar item and every Options menu item. It
    ''' then re-enables only the two print items and sets the captions and tooltips of the change,
    ''' import and delete buttons.
    ''' </summary>
    Private Sub SetMode_ToolBarandStatus()
        Dim Index As Integer

        Me.tslInfo.Text = ""
        Me.tslMode.Text = ""
        Me.tslMode.Visible = True

        ' The loop bounds come from the live item counts, so toolbar or menu items added later are
        ' disabled as well.
        For Index = 0 To Me.tsMain.Items.Count - 1
            Me.tsMain.Items.Item(Index).Enabled = False
        Next Index

        For Index = 0 To Me.mnuOptions.DropDownItems.Count - 1
            Me.mnuOptions.DropDownItems.Item(Index).Enabled = False
        Next Index

        Me.tsbPrint.Enabled = True
        Me.tsmPrint.Enabled = True
        Me.tsbChange.Text = "Change [Ctrl+F9]"
        Me.tsbChange.ToolTipText = "Change [Ctrl+F9]"
        Me.tsbChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap

        Me.tsbImport.ToolTipText = "Import Data [Ctrl+I] (Only accounts that match the accounts on the entry screen will be imported)"

        Me.tsbDelete.Text = "Delete [Ctrl+F8]"
        Me.tsbDelete.ToolTipText = "Delete [Ctrl+F8]"

    End Sub

    ''' <summary>
    ''' Any failure while setting the label is caught here, so a status update never throws to its
    ''' caller.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)

        Try
            Me.tslStatus.Text = message
        Catch ex As Exception
            Stop
        End Try

    End Sub

    ''' <summary>
    ''' Settings are written only when a settings user ID is present. With a blank or all-space ID,
    ''' nothing is stored and nothing is cleared.
    ''' </summary>
    Protected Friend Sub SaveSettings()
        If QSSXDSProxy.SettingsUserID.Trim.Length < 1 Then Return

        ' When Clear Settings is checked in the menu, only the one update with blank section and
        ' key is queued and sent. The window size and position are not saved on this path.
        If modMain.booClearSettingsOnExit Then
            Try
                QSSXDSProxy.AddSettingsUpdate("", "", "", "", True)
                QSSXDSProxy.UpdateSettings()
            Catch ex As Exception
            End Try
            Exit Sub
        End If

        Try

            ' The section-only update is queued before the four values, and UpdateSettings sends
            ' everything queued so far in one call.
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "", "", "", True)

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-HEIGHT".ToUpper, Me.Height.ToString, "main form - HEIGHT", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-WIDTH".ToUpper, Me.Width.ToString, "main form - WIDTH", False)
            ' The TOP key stores Location.X and the LEFT key stores Location.Y. ApplySettings
            ' reads them back into X and Y the same way, so any change to these keys must be made
            ' in both methods.
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-TOP".ToUpper, Me.Location.X.ToString, "main form - Top", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-LEFT".ToUpper, Me.Location.Y.ToString, "main form - Left", False)

            QSSXDSProxy.UpdateSettings()

            ' Any exception from queuing or sending is swallowed, so a failed save never
            ' interrupts closing.
            Exit Sub
        Catch ex As Exception

        End Try

    End Sub

    Public Sub PrintForm() Implements TELTANORSystem.TELTANORNetBase.ITerminator.PrintForm
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Friend Sub ApplySettings()

        ' Missing settings fall back to 768 by 1023 at the origin, and any height or width below
        ' 300 is raised to 300. CInt throws on a stored value that is not numeric, and
        ' frmMain_Load swallows that exception, leaving the rest of the settings unapplied.
        Me.Height = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-HEIGHT".ToUpper, CStr(768)))
        If Me.Height < 300 Then Me.Height = 300
        Me.Width = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-WIDTH".ToUpper, CStr(1023)))
        If Me.Width < 300 Then Me.Width = 300
        Dim pt As New Point
        pt.X = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-TOP".ToUpper, CStr(0)))
        ' A saved coordinate beyond the screen is reset to 0. For example, on a screen 1920 wide
        ' a saved X of 2000 becomes 0.
        If Screen.PrimaryScreen.WorkingArea.Width - pt.X < 0 Then pt.X = 0
        ' The same off-screen check is applied to Y against the working-area height. A negative
        ' coordinate passes both checks unchanged.
        pt.Y = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-LEFT".ToUpper, CStr(0)))
        If Screen.PrimaryScreen.WorkingArea.Height - pt.Y < 0 Then pt.Y = 0
        Me.Location = pt

        CoreRoutines.ValidateFormSizing(Me, 300, 300, 0, 0, -1, -1, -1, -1)

    End Sub

    ''' <summary>
    ''' Reads the data cutoff date from user settings before Main runs. An empty setting becomes
    ''' today's date as MM/dd/yyyy text. frmMain_FormClosing writes the value back on exit.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        EntryPoint._DataCutoffDate = My.Settings.DataCutoffDate

        If EntryPoint._DataCutoffDate = "" Then
            EntryPoint._DataCutoffDate = String.Format("{0:MM/dd/yyyy}", Now().Date)
        End If

        Main()

    End Sub

    ''' <summary>
    ''' End in the Finally block terminates the whole process after the document is closed, even if
    ''' closing it throws.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            'Close the active document before the form closes.
            Call TELTANORClass.TELTANORCloseQCC()

        Catch ex As Exception

        Finally
            End
        End Try

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The form is hidden first and errors are shown, not thrown, so closing is never blocked
        ' by a failed save. The customer file is written even when an earlier step fails.
        Try

            'Hide the form
            Me.Visible = False

            'Save the form position and size.
            SaveSettings()

            'Disable timer
            tmrStatus.Enabled = False

            ' The cutoff date kept in EntryPoint is written back to user settings so that the next
            ' Form_Load starts from it.
            My.Settings.DataCutoffDate = EntryPoint._DataCutoffDate
            My.Settings.Save()

            ' Ends any pending edit in the grid so that the customer file written in the Finally
            ' block includes the cell being edited.
            qgCustomer.EndEdit()

        Catch ex As Exception
            MsgBox("Error while closing>" & ex.Message)
        Finally
            EntryPoint._CustomerFile.WriteFile()
        End Try

    End Sub

    ''' <summary>
    ''' When this handler receives Ctrl+V, it marks the key as handled so that no further handling
    ''' of the key takes place.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control Then
            If e.KeyCode = Keys.V Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' A second handler for the same Load event. Here ApplySettings and the grid binding share one
    ''' Try, so a bad stored size or position leaves the grid unbound and no error is shown.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call TELTANORGlobal.CloseProgress()

        tmrStatus.Enabled = True
        'form handling
        Call UpdateDateTimeInfo()

        Call SetupIcons()

        Call RegisterEventDelegates()

        Try
            Call ApplySettings()

            qgCustomer.DataSource = EntryPoint._CustomerFile.Data
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. It sets the caption from the application name, the user
    ''' number and the user name.
    ''' </summary>
    Private Sub frmMain_Resize(sender As Object, e As EventArgs)
        Call CoreRoutines.SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, TELTANORClass.UserDiNo & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub mnuShowStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowStatus.Click
        TELTANORGlobal.ShowStatus()
    End Sub

    ''' <summary>
    ''' Stores the menu check state in the flag that SaveSettings reads when the form closes.
    ''' </summary>
    Private Sub mnuClearSettings_Click(sender As Object, e As EventArgs) Handles mnuClearSettings.Click
        If mnuClearSettings.Checked = True Then
            modMain.booClearSettingsOnExit = True
        Else
            modMain.booClearSettingsOnExit = False
        End If
    End Sub

    ''' <summary>
    ''' ShowSite and ShowEvent put each new line above the existing text, so the newest entry is
    ''' always at the top.
    ''' </summary>
    Private Sub ShowSite(ByVal EventIn As String, ByVal Value As String)
        Me.txtSite.Text = "Time>" & Now.TimeOfDay.ToString & "<Event:" & EventIn & "<Value>" & Value & vbCrLf & Me.txtSite.Text
    End Sub

    Private Sub ShowEvent(ByVal EventIn As String, ByVal Value As String)
        Me.txtEvent.Text = "Time>" & Now.TimeOfDay.ToString & "<Event:" & EventIn & "<Value>" & Value & vbCrLf & Me.txtEvent.Text
    End Sub

    ''' <summary>
    ''' The size box is replaced, not appended to. It shows the length of the buffer Receive has
    ''' accumulated so far.
    ''' </summary>
    Private Sub ShowDataSize(ByVal EventIn As String, ByVal Value As String)
        Me.txtDataSize.Text = Value.ToString
    End Sub

    Private Sub ShowData(ByVal EventIn As String, ByVal Data As String)
        Me.txtLines.Text = Data & vbCrLf & vbCrLf & Me.txtLines.Text
    End Sub

    ''' <summary>
    ''' Each call starts work on at most one customer: the first entry with a non-empty Cust. The
    ''' entry is blanked before connecting, so repeated calls walk the list in order. For example,
    ''' with entries {"" , "hostA", "hostB"}, the first call connects to hostA and the next call
    ''' connects to hostB. Later calls come from the socket handlers when a customer finishes or
    ''' fails. When no entry is left, "ProcessCustList Done" is logged and the array is released.
    ''' </summary>
    Private Sub ProcessCustList()
        Dim Index As Integer
        Dim Cust As String
        Try
            If Not _ArrOfCust Is Nothing Then
                For Index = 0 To _ArrOfCust.GetUpperBound(0)
                    If Not _ArrOfCust(Index).Cust Is Nothing AndAlso _ArrOfCust(Index).Cust.Length > 0 Then

                        ' we have something to process
                        Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"--------- ProcessCustList start Cust:" & _ArrOfCust(Index).Cust & "<Port>" & _ArrOfCust(Index).Port, "0"})
                        Me.tslStatus.Text = "ProcessCustList start Cust:" & _ArrOfCust(Index).Cust & "<Port>" & _ArrOfCust(Index).Port
                        Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowSite), New Object() {_ArrOfCust(Index).Cust, "Starting..."})
                        Cust = _ArrOfCust(Index).Cust
                        _ArrOfCust(Index).Cust = "" ' do not process this again

                        ClientSocket1.TimeOutEnabled = True
                        ' Clears the stage flags so that the first data received from the new
                        ' connection is treated as the header reply.
                        _HaveHeader = False
                        _ProcessHelpLog = False
                        ' The port field is converted with CInt, so a non-numeric port throws and
                        ' is reported by the Catch below.
                        If Not Me.ClientSocket1.Connect(Cust, CInt(_ArrOfCust(Index).Port)) Then
                            ClientSocket1.TimeOutEnabled = False
                            ' If the connection fails, the customer is recorded as failed and the
                            ' next one is started by recursion. The "failed to connect" note is
                            ' posted only after that recursive call returns.
                            UpdateCustomer(ClientSocket1.CurrentCustomerName, ClientSocket1.CurrentPort, False)
                            ClientSocket1.Close()
                            If Not _ArrOfCust Is Nothing Then ProcessCustList()
                            Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowSite), New Object() {Cust, "failed to connect- done..."})
                        End If

                        ' Returns after starting one customer, so the Done message and the array
                        ' reset below run only when the loop finds no pending entry.
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("ProcessCustList Error>" & ex.Message)
        End Try
        Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"ProcessCustList Done", "0"})

        _ArrOfCust = Nothing
    End Sub

    ''' <summary>
    ''' Losing the connection resets both stage flags, so a later connection starts again at the
    ''' header stage.
    ''' </summary>
    Private Sub ClientSocket1_Connected(ByVal connected As Boolean) Handles ClientSocket1.Connected
        Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"_mAsynchClient_Connected.", connected.ToString})
        If connected = False Then
            _HaveHeader = False
            _ProcessHelpLog = False
        End If
    End Sub

    Private Sub ClientSocket1_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientSocket1.Disposed
        Try
            Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"ClientSocket1_Disposed", ""})
        Catch ex As Exception
            ' Me could fail during shut down
        End Try
    End Sub

    ''' <summary>
    ''' A timeout and a socket exception are handled the same way. The current customer is recorded
    ''' as failed, the socket is closed with any close error ignored, and the next customer is
    ''' started.
    ''' </summary>
    Private Sub ClientSocket1_TimeoutWhileProcessing() Handles ClientSocket1.TimeoutWhileProcessing
        Try
            Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"ClientSocket1_TimeoutWhileProcessing Customer name>" & ClientSocket1.CurrentCustomerName & "<port" & ClientSocket1.CurrentPort, "xx"})
            ' in the middle of some process. record error 
            ' we have some error log a flag and go next
            UpdateCustomer(ClientSocket1.CurrentCustomerName, ClientSocket1.CurrentPort, False)

            Try
                Me.ClientSocket1.Close()
            Catch ex1 As Exception

            End Try
            ProcessCustList()
        Catch ex2 As Exception
            ' Me could fail during shut down
        End Try
    End Sub

    Private Sub ClientSocket1_Exception(ByVal ex1 As System.Exception) Handles ClientSocket1.Exception
        Try
            Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"ClientSocket1_Exception ClientSocket1.CurrentCustomerName>" & ClientSocket1.CurrentCustomerName & "<port" & ClientSocket1.CurrentPort, ex1.Message.ToString})
            ' in the middle of some process. record error 
            ' we have some error log a flag and go next
            UpdateCustomer(ClientSocket1.CurrentCustomerName, ClientSocket1.CurrentPort, False)

            Try
                Me.ClientSocket1.Close()
            Catch ex2 As Exception

            End Try
            ProcessCustList()
        Catch ex3 As Exception
            ' Me could fail during shut down
        End Try
    End Sub

    ''' <summary>
    ''' strData is Static, so it keeps received text across calls and across customers until one of
    ''' the stages clears it. The stage is chosen from the flags. With no header yet, the reply is
    ''' checked and the menu request ("q") is sent. With a header but no logs requested, the handler
    ''' waits for the end of the data reply, then calls ProcessData and sends the log request ("h").
    ''' While logs are pending, it waits for the end of the log reply, then calls AddHelpData and
    ''' moves to the next customer.
    ''' </summary>
    Private Sub ClientSocket1_Receive(ByVal receiveData As String) Handles ClientSocket1.Receive

        Static strData As String = ""
        Dim logStartDate As String
        strData = strData & receiveData

        If Me.cbShowAllData.Checked Then
            ' Only the last 200 characters of a large chunk are echoed, so the event box grows by
            ' a bounded amount for each call.
            If receiveData.Length < 200 Then
                Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"Data>" & receiveData & "<size>", receiveData.Length.ToString})
            Else
                Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"Data>" & receiveData.Substring(receiveData.Length - 200, 200) & "<size>", receiveData.Length.ToString})
            End If

            Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"ProcessCustList receive Cust:" & ClientSocket1.CurrentCustomerName & "<len>" & receiveData.Length, "Receive"})
        End If
        Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowDataSize), New Object() {"Receive data", strData.Length.ToString})

        If _ProcessHelpLog = False Then
            If _HaveHeader = False Then
                ' IndexOf greater than 0 counts only a match that starts after the first character
                ' of the chunk.
                If receiveData.IndexOf("Session Not Validated") > 0 Then
                    Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"ClientSocket1_Receive BAD Server for ClientSocket1.CurrentCustomerName>" & ClientSocket1.CurrentCustomerName & "<port" & ClientSocket1.CurrentPort, "Wrong Server version"})
                    ' in the middle of some process. record error 
                    ' we have some error log a flag and go next
                    UpdateCustomer(ClientSocket1.CurrentCustomerName, ClientSocket1.CurrentPort, False)

                    Try
                        Me.ClientSocket1.Close()
                    Catch ex As Exception

                    End Try
                    ProcessCustList()
                Else
                    _HaveHeader = True
                    ' The first and last 4 characters of the header reply become the framing
                    ' sentinels for every later send and end check. The reply must be at least
                    ' 4 characters long. They come from this reply alone, since strData may still
                    ' hold part of a reply from a customer that failed mid-way.
                    ClientSocket1.SentinelBegin = receiveData.Substring(0, 4)
                    ' For example, with a 10-character reply, characters 0 to 3 become
                    ' SentinelBegin and characters 6 to 9 become SentinelEnd.
                    ClientSocket1.SentinelEnd = receiveData.Substring(receiveData.Length - 4, 4)
                    Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {" Have Header:", strData.Length.ToString})
                    ' The data request and the log request share this fixed layout and differ only
                    ' in the request letter and the date appended to the log request.
                    ClientSocket1.Send(ClientSocket1.SentinelBegin & "QSYS MENUMAIN GENERAL         81" & Space(74) & "q" & "0010000000000256" & ClientSocket1.SentinelEnd)
                End If
                ' The buffer is emptied after the header stage whatever the outcome, so the data
                ' stage starts from an empty buffer.
                strData = ""
            Else
                Try
                    If receiveData.IndexOf("Session Not Validated") > 0 Then
                        Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"ClientSocket1_Receive BAD Server for ClientSocket1.CurrentCustomerName>" & ClientSocket1.CurrentCustomerName & "<port" & ClientSocket1.CurrentPort, "Wrong Server version"})

                        UpdateCustomer(ClientSocket1.CurrentCustomerName, ClientSocket1.CurrentPort, False)

                        Try
                            Me.ClientSocket1.Close()
                        Catch ex As Exception

                        End Try
                        ProcessCustList()
                    Else
                        ' A reply is complete only when the buffer holds the reply marker and
                        ' SentinelEnd appears at or after that marker. Until then, chunks keep
                        ' piling up in strData and nothing is processed.
                        If strData.IndexOf("QSYS MENUMAIN GENERAL         810103") > 0 Then
                            If strData.IndexOf(ClientSocket1.SentinelEnd, strData.IndexOf("QSYS MENUMAIN GENERAL         810103")) > 0 Then
                                ProcessData(strData)
                                strData = ""
                                _ProcessHelpLog = True
                                ' The timeout is switched off and back on just before the log
                                ' request is sent.
                                ClientSocket1.TimeOutEnabled = False
                                ClientSocket1.TimeOutEnabled = True
                                Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {"Done with data", " Ask for Logs"})
                                ' The log request asks for the last 30 days, from a start date
                                ' sent in yyyyMMdd form.
                                logStartDate = Now.AddDays(-30).ToString("yyyyMMdd")

                                ' The start date is sent as eight digits, year then month then
                                ' day, between the request letter's fields and SentinelEnd.
                                ClientSocket1.Send(ClientSocket1.SentinelBegin & "QSYS MENUMAIN GENERAL         81" & Space(74) & "h" & "0010000000000256" & logStartDate & ClientSocket1.SentinelEnd)
                            End If
                        End If
                    End If

                Catch ex As Exception
                    ' A failure in this stage shows a message but leaves the flags and the buffer
                    ' as they are, so the next chunk is checked against the same stage.
                    MsgBox("error found")
                End Try
            End If
        Else
            Try
                ' The log reply uses the same completion check as the data reply: the marker
                ' followed by SentinelEnd.
                If strData.IndexOf("QSYS MENUMAIN GENERAL         810103") > 0 Then
                    If strData.IndexOf(ClientSocket1.SentinelEnd, strData.IndexOf("QSYS MENUMAIN GENERAL         810103")) > 0 Then
                        Me.BeginInvoke(New UpdateUIHandler(AddressOf ShowEvent), New Object() {" Done with Logs", " write them out"})
                        ' Both flags are reset before the socket closes, so the next customer
                        ' starts at the header stage.
                        _ProcessHelpLog = False
                        _HaveHeader = False
                        AddHelpData(strData)
                        strData = ""
                        ' Closing this socket and calling ProcessCustList is the normal way the
                        ' loop moves from one customer to the next after a successful exchange.
                        ClientSocket1.Close()
                        ProcessCustList()
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
