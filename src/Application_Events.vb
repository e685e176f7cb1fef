' Turns the networking library's callback interfaces into ordinary .NET events that form code can
' handle. The status callback writes server messages to the global status list and adds a
' stopwatch reading to most of them. The socket callback works in one of two modes. Without
' caching it forwards every command as it arrives. With caching it gathers record payloads between
' a start code and an end code, then signals completion, and handlers read the collected strings
' from Records. The timer and XDS callbacks pass their calls straight through, and a separate
' class sends a mail message through an SMTP server on the local machine.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.ScriptServer
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.TELTANORNetBase.QSSXDSProxy
Imports System.Net.Mail

Public Class MyServerStatusCallBack
    Implements TELTANORSystem.TELTANORNetBase.IServerStatus
    Public Event StartProgress(ByVal sender As Object)
    Public Event Progress(ByVal sender As Object, ByVal percentage As Integer)
    Public Event CloseProgress(ByVal sender As Object)

    ''' <summary>
    ''' Logs at level 1 only when a form is open and the message is non-empty. A message that
    ''' contains "(SW:" is logged as it is. Any other message gets the reading from
    ''' ShowStopWatch(myStopWatch, 4) appended.
    ''' </summary>
    Public Sub NotifyClient(ByVal sender As Object, ByVal Msg As String) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyClient
        If Application.OpenForms.Count > 0 And Msg.Length > 0 Then
            If Msg.Contains("(SW:") Then
                TELTANORGlobal.AddStatus(1, Msg)
            Else
                TELTANORGlobal.AddStatus(1, Msg & ShowStopWatch(myStopWatch, 4))
            End If
        End If
    End Sub

    Public Sub NotifyCloseProgress(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyCloseProgress
        RaiseEvent CloseProgress(sender)
    End Sub

    Public Sub NotifyStartProgress(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyStartProgress
        RaiseEvent StartProgress(sender)
    End Sub

    ''' <summary>
    ''' Progress is raised before the checks, so handlers get the percentage even when msg is empty
    ''' or no form is open. The msg text is not passed to the event; it is only logged, under the
    ''' same rules as NotifyClient.
    ''' </summary>
    Public Sub NotifyProgress(ByVal sender As Object, ByVal percentage As Integer, ByVal msg As String) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyProgress
        RaiseEvent Progress(sender, percentage)
        If Application.OpenForms.Count > 0 And msg.Length > 0 Then
            If msg.Contains("(SW:") Then
                TELTANORGlobal.AddStatus(1, msg)
            Else
                TELTANORGlobal.AddStatus(1, msg & ShowStopWatch(myStopWatch, 4))
            End If

        End If
    End Sub
End Class


' The class below implements the IServerTimerCallBack interface
' Modeled after MyServerStatusCallBack
Public Class MyServerTimerCallBack
    Implements TELTANORSystem.TELTANORNetBase.IServerTimerCallBack
    Public Event ServerTimerTick()

    ''' <summary>
    ''' Each server tick becomes one ServerTimerTick event with no arguments.
    ''' </summary>
    Public Sub Tick() Implements TELTANORSystem.TELTANORNetBase.IServerTimerCallBack.Tick
        RaiseEvent ServerTimerTick()
    End Sub
End Class


Public Class MySocketCallBack
    Implements TELTANORSystem.TELTANORNetBase.ISocketCallback

    ''' <summary>
    ''' Handlers get the same arguments the socket layer passed. Because MH is ByRef, changes a
    ''' handler makes to it reach the caller.
    ''' </summary>
    Public Event NotifyProcessCommand(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String)
    Public Event NotifyReceiveComplete(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyReceiveStatus(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyReceiveCheckCancel(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyServerTimeout(ByVal sender As Object)

    ''' <summary>
    ''' Decides how SCK_CB_ProcessCommand treats incoming commands. NO_CACHING forwards each one
    ''' through NotifyProcessCommand. CACHE_RECORDS collects record lines and dispatches on the
    ''' header status code.
    ''' </summary>
    Protected Friend Enum CACHING_MODE
        'METADATA FILTER
        CACHE_RECORDS
        NO_CACHING
    End Enum


    ''' <summary>
    ''' Record payloads are kept in arrival order. Once records arrive, the array has exactly
    ''' _RecordsReceived slots. After ResetRecords or a "01" header it holds a single Nothing slot.
    ''' Before either of those it is Nothing.
    ''' </summary>
    Dim _Records() As String
    Dim _RecordsReceived As Integer = 0

    Private _Caching As CACHING_MODE  'METADATA FILTER

    Public Sub New()
        _Caching = CACHING_MODE.NO_CACHING
    End Sub
    ''' <summary>
    ''' Protected Friend, so only this assembly or a subclass can start an instance in caching mode.
    ''' </summary>
    Protected Friend Sub New(ByVal pcaching As CACHING_MODE)
        _Caching = pcaching
    End Sub

    ''' <summary>
    ''' True once at least one record has been cached since the last ResetRecords or "01" header.
    ''' </summary>
    Public ReadOnly Property Have_Records() As Boolean
        Get
            Return (_RecordsReceived > 0)
        End Get
    End Property

    ''' <summary>
    ''' An empty batch still gives a one-element array holding Nothing, so check Have_Records before
    ''' reading the contents.
    ''' </summary>
    Public ReadOnly Property Records() As String()
        Get
            Records = _Records
        End Get
    End Property

    Protected Friend Property Caching() As CACHING_MODE
        Get
            Caching = _Caching
        End Get
        Set(ByVal value As CACHING_MODE)
            _Caching = value
        End Set
    End Property
    ''' <summary>
    ''' Leaves one Nothing slot rather than an empty array, the same state a "01" header produces.
    ''' </summary>
    Public Sub ResetRecords()
        ReDim _Records(0)
        _Records(0) = Nothing
        _RecordsReceived = 0
    End Sub

    ''' <summary>
    ''' Posts a line on the main form first, then raises NotifyErrorInfo. Because lngErrorNum is
    ''' ByRef, a handler can change the value the caller sees afterwards.
    ''' </summary>
    Sub SCK_CB_ErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String) Implements ISocketCallback.SCK_CB_ErrorInfo
        EntryPoint._mainForm.DisplayStatus("Error occurred. Notifying Delegate..")
        RaiseEvent NotifyErrorInfo(sender, lngErrorNum, strErrorInformation)
    End Sub

    Sub SCK_CB_ProcessCommand(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Implements ISocketCallback.SCK_CB_ProcessCommand
        Static i As Integer
        i += 1

        ' In uncached mode every command goes straight to NotifyProcessCommand and no records are
        ' kept.
        If _Caching = CACHING_MODE.NO_CACHING Then
            RaiseEvent NotifyProcessCommand(sender, MH, strInfo, ServerReqStatus)
            Exit Sub
        End If

        'METADATA FILTER

        'cache records
        Select Case MH.strStatus
            ' A new retrieval discards earlier records, so records from two batches never mix.
            Case "01"                                                   'start of data retrieval
                _RecordsReceived = 0
                ReDim _Records(_RecordsReceived)
            ' Each record grows the array by one slot. For example, the third "02" sets the count
            ' to 3, resizes the array to indices 0 to 2 and stores the payload at index 2. Every
            ' 100th record posts the running count on the main form.
            Case "02"                                                       'record
                _RecordsReceived += 1
                ReDim Preserve _Records(_RecordsReceived - 1)               'preserves existing values in the array
                _Records(_RecordsReceived - 1) = strInfo
                If _RecordsReceived Mod 100 = 0 Then EntryPoint._mainForm.DisplayStatus("Receiving records.. Record Count:" & _RecordsReceived.ToString())
            ' "03", "04" and "05" all raise NotifyReceiveComplete. Handlers must check
            ' MH.strStatus to tell the end of data apart from an acknowledgement.
            Case "03"                                                   'end of data retrieval
                RaiseEvent NotifyReceiveComplete(sender, MH, strInfo, ServerReqStatus)
            Case "04"                                                           'Acknowledgement of a command
                RaiseEvent NotifyReceiveComplete(sender, MH, strInfo, ServerReqStatus)
            Case "05"
                RaiseEvent NotifyReceiveComplete(sender, MH, strInfo, ServerReqStatus)
            ' Any status code not listed here raises nothing in caching mode.
            Case "06"                                                   'Busy loop
                RaiseEvent NotifyReceiveStatus(sender, MH, strInfo, ServerReqStatus)
            Case "07"                                                   'Cancel Check
                RaiseEvent NotifyReceiveCheckCancel(sender, MH, strInfo, ServerReqStatus)
        End Select
    End Sub
    ''' <summary>
    ''' Timeouts are only relayed. Cached records and the count stay as they were.
    ''' </summary>
    Sub SCK_CB_ServerTimedOut(ByVal sender As Object) Implements ISocketCallback.SCK_CB_ServerTimedOut
        RaiseEvent NotifyServerTimeout(sender)
    End Sub
End Class

Public Class MyXDSCallBack
    Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack

    Public Event BadSessionID(ByVal sender As Object)
    Public Event DoneGettingMF(ByVal sender As Object)
    Public Event DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET)
    Public Event DoneUpdatingSettings(ByVal sender As Object)
    Public Event MFStatus(ByVal sender As Object, ByVal currFileName As String)
    Public Event RequestSettingsStatus(ByVal sender As Object)

    Public Sub XDS_CB_BadSessionID(ByVal sender As Object) Implements IXDSCallBack.XDS_CB_BadSessionID
        RaiseEvent BadSessionID(sender)
    End Sub

    Public Sub XDS_CB_DoneGettingMF(ByVal sender As Object) Implements IXDSCallBack.XDS_CB_DoneGettingMF
        RaiseEvent DoneGettingMF(sender)
    End Sub

    Public Sub XDS_CB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET) Implements IXDSCallBack.XDS_CB_DoneGettingSettings
        RaiseEvent DoneGettingSettings(sender, settingsEntry)
    End Sub

    Public Sub XDS_CB_DoneUpdatingSettings(ByVal sender As Object) Implements IXDSCallBack.XDS_CB_DoneUpdatingSettings
        RaiseEvent DoneUpdatingSettings(sender)
    End Sub

    Public Sub XDS_CB_MFStatus(ByVal sender As Object, ByVal currFileName As String) Implements IXDSCallBack.XDS_CB_MFStatus
        RaiseEvent MFStatus(sender, currFileName)
    End Sub

    Public Sub XDS_CB_RequestSettingsStatus(ByVal sender As Object) Implements IXDSCallBack.XDS_CB_RequestSettingsStatus
        RaiseEvent RequestSettingsStatus(sender)
    End Sub
End Class


Public Class SendError

    ''' <summary>
    ''' Shows three message boxes with the current Windows identity's name, owner SID and user SID,
    ''' then sends a fixed message through SMTP on the loopback address.
    ''' </summary>
    Public Sub Main()
        'http://www.codeproject.com/Articles/5723/Email-to-the-developer
        Dim showDialog As Boolean = False
        Dim success As Boolean = False
        ' Builds the product name, version and comments from the executing assembly's file version
        ' info, framed by blank lines.
        Dim x As String = vbNewLine & vbNewLine & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductName & " v" & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductVersion & vbNewLine & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).Comments & vbNewLine & vbNewLine

        MsgBox(System.Security.Principal.WindowsIdentity.GetCurrent().Name)
        MsgBox(System.Security.Principal.WindowsIdentity.GetCurrent().Owner)
        MsgBox(System.Security.Principal.WindowsIdentity.GetCurrent().User)

        Dim MyMailMessage As MailMessage
        Dim SMTPMail As SmtpClient

        Try
            MyMailMessage = New MailMessage
            MyMailMessage.From() = New MailAddress("me@mycompany.com")
            MyMailMessage.[To].Add("you@yourcompany.com")
            MyMailMessage.Subject() = "This is an email"
            MyMailMessage.Body() = "this is a sample body"

            ' Only a host is given, so SmtpClient uses its default port, 25.
            SMTPMail = New SmtpClient("127.0.0.1")
            SMTPMail.Send(MyMailMessage)
        Catch e As Exception
            Console.WriteLine("EXCEPTION " + e.Message + vbCrLf)
        End Try

    End Sub 'Main

End Class
