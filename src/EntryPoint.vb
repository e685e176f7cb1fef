' Starts the Windows Forms client and prepares everything the main form needs before it is shown.
' It first sets the grid colours and the command-line key pairs, then registers the main form and
' the four callback objects with the shared network layer. Next it prepares the data files and
' opens communications. It then requests settings and the district masterfile, pumping messages in
' DoEvents loops until the matching XDS callback handler sets the shared _InfoReturned flag. After
' storing user security in _SecuritySettings, it runs the message loop on the main form.
Imports System.Threading
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures

Module EntryPoint
    Public MasterLists As New TELTANORDictionaryNET
    ''' <summary>
    ''' Polled by the wait loops in main and set True by both XDS handlers. It is reset to False
    ''' before each request so that a True left over from the previous step cannot end the next wait
    ''' early.
    ''' </summary>
    Private _InfoReturned As Boolean = False
    Public Fixed_Column_Color As Color
    Public Editable_Column_Color_Odd As Color
    Public Editable_Column_Color_Even As Color


    ''' <summary>
    ''' Request codes passed to ProcessRequestForUSERSEC. CHGDI is also the key under which
    ''' GetUserSecurity stores the combined result in _SecuritySettings.
    ''' </summary>
    Friend Const USERSEC_CHGDIS0 As String = "CHGDIS0"
    Friend Const USERSEC_CHGDIS1 As String = "CHGDIS1"
    Friend Const USERSEC_CHGDI As String = "CHGDI"
    Friend Const USERSEC_CHGFY As String = "CHGFY"

    Friend Const USERSEC_BDE000 As String = "BDE000"
    Friend Const USERSEC_BDE001 As String = "BDE001"
    Friend Const USERSEC_BDE002 As String = "BDE002"
    Friend Const USERSEC_BDE003 As String = "BDE003"
    Friend Const USERSEC_BDE011 As String = "BDE011"

    Friend _DataCutoffDate As String
    Friend _CustomerFile As New CustomerFile
    Friend _DataFile As New DataFile
    Friend _ResultFile As New ResultFile
    Friend _LogFile As New DocFile

    Friend _QStartup As New TELTANORStartup
    Friend _mainForm As New frmMain
    Friend _TaskInformation As TELTANORDataStructures.ServerTaskInfo
    Friend _MySocketProxy As TELTANORSocketProxy

    Friend _SecuritySettings As New Dictionary(Of String, String)

    Friend WithEvents _SocketCallBack As New MySocketCallBack
    Friend WithEvents _XDSCallBack As New MyXDSCallBack
    Friend WithEvents _ServerTimerCallBack As New MyServerTimerCallBack
    Friend WithEvents _ServerStatusCallBack As New MyServerStatusCallBack

    ''' <summary>
    ''' Logs the exception first, then offers to email it, optionally shows its detail, and finally
    ''' offers to end the process. The empty Catch swallows any failure inside the handler so that
    ''' it cannot raise a second exception.
    ''' </summary>
    Private Sub ThreadExceptionHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        Try
            Dim strMsg As String
            Dim strDetail As String
            Dim ex As Exception
            Dim msgButtons As MsgBoxStyle

            ex = e.Exception
            strDetail = TELTANORExceptionManager.GetExceptionDetail(ex)
            strMsg = "An exception has occurred in the program. " & vbCrLf & vbCrLf & _
                     "Would you like to let TELTANOR know about this?" & vbCrLf & vbCrLf

            TELTANORExceptionManager.LogException(ex, False)

            msgButtons = MsgBoxStyle.YesNo

            If MsgBox(strMsg, MsgBoxStyle.Critical + msgButtons) = MsgBoxResult.Yes Then
                TELTANORExceptionManager.EmailException(ex)
                If MsgBox("Would you like to see the exception information?", MsgBoxStyle.Information + msgButtons) = MsgBoxResult.Yes Then
                    strMsg = "Exception Information:" & vbCrLf & vbCrLf & _
                             strDetail & vbCrLf
                    MsgBox(strMsg, MsgBoxStyle.Information)
                End If
            End If

            ' End stops the process at once, without closing the main form normally.
            If MsgBox("Would you like to close the program? (Recommended)", MsgBoxStyle.Information + msgButtons) = MsgBoxResult.Yes Then
                End
            End If
        Catch exp As Exception

        End Try
    End Sub

    Friend Sub ShowAbout()
        GlobalDialogs.TELTANORAbout.LaunchAbout()
    End Sub

    <STAThread()> _
    Public Sub main(ByVal cmdArgs() As String)
        Dim cmdLine As String
        ' Hooked before any other work, so exceptions from Windows Forms message processing are
        ' routed to the handler, including those raised during the DoEvents waits below.
        AddHandler Application.ThreadException, AddressOf ThreadExceptionHandler
        myStopWatch.Start()
        Fixed_Column_Color = Color.Gainsboro
        Editable_Column_Color_Odd = SystemColors.Info
        Editable_Column_Color_Even = SystemColors.Window

        ' All arguments are joined with spaces and one leading '/' or '-' is removed from the
        ' whole line. For example, {"-a","b"} becomes "-a b" and then "a b". If parsing fails,
        ' CmdLineDictionary is left unchanged.
        If cmdArgs.Length > 0 Then
            cmdLine = Join(cmdArgs, " ")
            If cmdLine.StartsWith("/") OrElse cmdLine.StartsWith("-") Then cmdLine = cmdLine.Substring(1)
            If TELTANORCommandLineParser.ParseCmdLineString(cmdLine) Then
                TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs
            End If
        Else
            ' With no arguments, PORT and SID come from the string resources instead.
            TELTANORGlobal.CmdLineDictionary.Add("PORT", TELTANORGlobal.GetTELTANORStringRes("PORT"))
            TELTANORGlobal.CmdLineDictionary.Add("SID", TELTANORGlobal.GetTELTANORStringRes("SID"))
        End If

        ' Register main form as Terminator, SocketCallBack & XDSCallBack with TELTANORNetBase
        TELTANORClass.RegisterMainForm(_mainForm)
        TELTANORGlobal.RegisterTerminator(_mainForm)
        TELTANORGlobal.RegisterSocketCallBack(_SocketCallBack)
        TELTANORGlobal.RegisterXDSCallBack(_XDSCallBack)
        TELTANORGlobal.RegisterServerTimerCallBack(_ServerTimerCallBack)
        TELTANORGlobal.RegisterClientServerStatusCallBack(_ServerStatusCallBack)

        TELTANORGlobal.ApplicationFriendlyName = "QCC Customer Info"
        TELTANORStartup.TELTANORStartUp(False, 9, -1)
        TELTANORStartup.SetupQCC()

        ' CreateDirectory does nothing if the folder already exists. It guarantees the folder is
        ' present before the files below are set up or written.
        System.IO.Directory.CreateDirectory(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\")

        _CustomerFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_1Customer.xml")

        ' Files are cleared only when the user answers Yes to the first prompt and No to the
        ' second. Answering Yes to the confirmation skips clearing.
        If MsgBox("Clear old log files?", MsgBoxStyle.YesNo, "Clear old logs") = MsgBoxResult.Yes Then
            If MsgBox("Click 'NO' to continue - remember to clear old data files by deleting them", MsgBoxStyle.YesNo, "Confirm Clear old logs") = MsgBoxResult.No Then
                _CustomerFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_1Customer.xml")
                _CustomerFile.ClearOldLogInfo("*NONE*", "*NONE*")
                _CustomerFile.WriteFile()

                _LogFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_0Doc")
                _LogFile.ClearOldLogInfo("*NONE*", "*NONE*")
                _LogFile.WriteFile()

                _ResultFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_2Result.xml")
                _ResultFile.ClearOldLogInfo("*NONE*", "*NONE*")
                _ResultFile.WriteFile()
            End If
        End If

        ' The customer and result files are set up again after the optional clearing. The log file
        ' and _DataFile are not set up on this path.
        _CustomerFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_1Customer.xml")
        _ResultFile.SetupFile(TELTANORGlobal.TELTANORPathDataRoot & "\GalveFenData\GalveFen_2Result.xml")

        If System.Windows.Forms.Application.OpenForms.Count > 0 Then
            TELTANORGlobal.AddStatus(1, "Setup communication to TELTANORControlCenter" & ShowStopWatch(myStopWatch, 4))
        End If

        ' The task identity must be filled in before SetupComms, and it is copied onto the socket
        ' proxy further down.
        _TaskInformation.Task_App = "GLD"
        _TaskInformation.Task_Module = "BDE"
        _TaskInformation.Task_Task = "GENERAL"
        _QStartup.SetupComms(_TaskInformation, "QFINANCE", "BDE")

        System.Windows.Forms.Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting settings from XDS.." & ShowStopWatch(myStopWatch, 4), 66, True, False, 0)
        _InfoReturned = False
        TELTANORStartup.GetSettings(TELTANORClass.UserName, "GLD", "BDE", "GENERAL", "", False, False)

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Waiting for settings.." & ShowStopWatch(myStopWatch, 4), 70, True, False, 0)
        ' DoEvents keeps messages flowing so that DoneGettingSettings can be delivered and end
        ' this loop.
        Do While _InfoReturned = False
            System.Windows.Forms.Application.DoEvents()
        Loop

        ' We need the socket made elsewhere by TELTANORNetbase to set its taskInfo til we have
        ' our own socket class (taken from TELTANORNetBase before we show VB6 form).
        _MySocketProxy = TELTANORStartup.ClientSocket
        ' The socket comes from TELTANORStartup, so it has to exist by this point, which means
        ' after SetupComms and the settings wait.
        _MySocketProxy.TaskInfo = _TaskInformation
        System.Windows.Forms.Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting Masterfiles from XDS.." & ShowStopWatch(myStopWatch, 4), 70, True, False, 0)
        ' Reset before LoadMasterFiles, because DoneGettingMF is the handler that ends the
        ' following wait.
        _InfoReturned = False

        LoadMasterFiles()

        System.Windows.Forms.Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Waiting for Masterfiles.." & ShowStopWatch(myStopWatch, 4), 75, True, False, 0)
        Do While _InfoReturned = False
            System.Windows.Forms.Application.DoEvents()
        Loop


        System.Windows.Forms.Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received Settings..  Requesting UserSec from XDS.." & ShowStopWatch(myStopWatch, 4), 96, True, False, 0)
        GetUserSecurity()

        System.Windows.Forms.Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received User Security. Setting up main form.." & ShowStopWatch(myStopWatch, 4), 92, True, False, 0)

        TELTANORGlobal.AddStatus(1, "Done loading show main form" & ShowStopWatch(myStopWatch, 4))

        ' Blocks until the main form closes.
        System.Windows.Forms.Application.Run(_mainForm)


    End Sub
    ''' <summary>
    ''' Builds a flag string in which the character at position UserDiNo (1-based) is set to 'Y'.
    ''' The CHGDIS0 result is padded or cut to exactly 50 characters, and the CHGDIS1 result plus 60
    ''' spaces is appended, so the string is always at least 110 long. For example, UserDiNo 3
    ''' writes 'Y' at index 2. A UserDiNo of 0 or beyond the string length throws. Add throws if the
    ''' CHGDI key is already present, so this runs once per start.
    ''' </summary>
    Friend Sub GetUserSecurity()
        Dim sTemp As String = Nothing
        Dim sTemp2 As New Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_CHGDIS0, 1, 70). _
            PadRight(50).Substring(0, 50))
        sTemp2.Append(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_CHGDIS1, 1, 70). _
            ToString & Space(60))
        sTemp2(CInt(TELTANORClass.UserDiNo) - 1) = "Y"c

        sTemp = TELTANORClass.ProcessRequestForUSERSEC(USERSEC_CHGFY, 1, 70)

        With _SecuritySettings
            .Add(USERSEC_CHGDI, sTemp2.ToString)
        End With
    End Sub
    ''' <summary>
    ''' Queues the district masterfile, then sends every queued request. Completion arrives through
    ''' DoneGettingMF, which stores the result under "DISTRICT1".
    ''' </summary>
    Public Sub LoadMasterFiles()


        QSSXDSProxy.ADDMF("GLDSYS.DISTRICT", " ")

        QSSXDSProxy.GetRequestedMF()

    End Sub
    ''' <summary>
    ''' Returns the first entry in the "DISTRICT1" dictionary whose No and YrNo match and whose
    ''' AcctclassLen and AcNoFields are both positive. It returns Nothing when no entry matches, or
    ''' when any step throws, for example a missing dictionary or an entry that is not a DISTRICT.
    ''' </summary>
    Friend Function ReturnGLDSYSDistrictMF(ByVal district As String, ByVal year As String) As GLDSYS.DISTRICT

        Try
            Dim [myClass] As GLDSYS.DISTRICT
            Dim myBaseDictionary As Dictionary(Of String, IMasterfileRetriever) = QSSXDSProxy.GetMasterfileObjectsDictionary("DISTRICT1")
            For Each kvp In myBaseDictionary
                [myClass] = CType(kvp.Value, GLDSYS.DISTRICT)
                With [myClass]
                    If .No = district And .YrNo = year And .AcctclassLen > 0 And .AcNoFields > 0 Then
                        Return [myClass]
                    End If
                End With
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Converts the received district masterfile into an object dictionary and stores it under
    ''' "DISTRICT1", the key ReturnGLDSYSDistrictMF reads. With On Error and Resume Next, a failing
    ''' statement is skipped, so _InfoReturned is still set and the wait in main still ends.
    ''' </summary>
    Private Sub _XDSCallBack_DoneGettingMF(ByVal sender As Object) Handles _XDSCallBack.DoneGettingMF
        On Error GoTo GTASK_Err
        Dim objtemp As Object
        Dim dicInputs As New Dictionary(Of String, Object)
        dicInputs.Clear()

        QSSXDSProxy.SetupMF("GLDSYS.DISTRICT", "DISTRICT1", dicInputs, "No", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        objtemp = QSSXDSProxy.ReturnMFAsObjectDictionary(dicInputs, New GLDSYS.DISTRICT(Nothing), _MySocketProxy.ServerDataType)
        QSSXDSProxy.AddToMasterFileDictionary("DISTRICT1", objtemp)
        ' Let our task continue
        _InfoReturned = True

        Exit Sub
GTASK_Err:
        Resume Next
    End Sub
    Private Sub _XDSCallBack_DoneGettingSettings(ByVal sender As Object, _
            ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET) _
            Handles _XDSCallBack.DoneGettingSettings

        ' The settings entries are not used here; this handler only releases the first wait loop
        ' in main.
        _InfoReturned = True

    End Sub

    Private Sub _SocketCallBack_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
            ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _SocketCallBack.NotifyProcessCommand
        ' Every server command received on the socket is forwarded unchanged, MH included by
        ' reference, to ProcessGenericServerCmd.
        ProcessGenericServerCmd(sender, MH, strInfo, ServerReqStatus)
    End Sub

End Module
