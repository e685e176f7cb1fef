' Stand-in for the maker's TELTANOR framework (not the real one): start-up, the socket proxy's
' data types, the command-line parser and the callback interfaces that GalveFen implements.
' There is no control center to reach: the start-up steps work on this machine alone.
Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class TELTANORStartup
        Public Shared Property ClientSocket As TELTANORSocketProxy

        ''' <summary>Reads the settings from the command line and makes the data root.</summary>
        Public Shared Sub TELTANORStartUp(ByVal pShowSplash As Boolean, ByVal pAppNo As Integer, ByVal pOption As Integer)
            TELTANORGlobal.TELTANORPathDataRoot = TELTANORGlobal.Setting("DATAROOT",
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TELTANOR"))
            TELTANORClass.UserName = TELTANORGlobal.Setting("USER", TELTANORClass.UserName)
            TELTANORClass.UserDiNo = TELTANORGlobal.Setting("DI", TELTANORClass.UserDiNo)
            TELTANORClass.UserDiName = TELTANORGlobal.Setting("DINAME", TELTANORClass.UserDiName)
            TELTANORClass.UserYear = TELTANORGlobal.Setting("YEAR", TELTANORClass.UserYear)
            TELTANORClass.UserSite = TELTANORGlobal.Setting("SITE", TELTANORClass.UserSite)
            Directory.CreateDirectory(TELTANORGlobal.TELTANORPathDataRoot)
            TELTANORGlobal.NotifyStep("Data root " & TELTANORGlobal.TELTANORPathDataRoot)
        End Sub

        Public Shared Sub SetupQCC()
            Directory.CreateDirectory(TELTANORGlobal.TELTANORPathDataQCCUser)
            TELTANORGlobal.NotifyStep("QCC set up for " & TELTANORClass.UserName)
        End Sub

        ''' <summary>Makes the shared ClientSocket with the task's information.</summary>
        Public Sub SetupComms(ByVal pTaskInfo As TELTANORDataStructures.ServerTaskInfo, ByVal pSystem As String, ByVal pModule As String)
            ClientSocket = New TELTANORSocketProxy With {.TaskInfo = pTaskInfo,
                .ServerDataType = TELTANORGlobal.Setting("DATATYPE", "")}
            TELTANORGlobal.NotifyStep("Comms set up for " & pSystem & " " & pModule)
        End Sub

        ''' <summary>Loads the user's stored settings and hands them to the registered XDS callback.</summary>
        Public Shared Sub GetSettings(ByVal pUser As String, ByVal pApp As String, ByVal pModule As String, ByVal pTask As String,
                                      ByVal pSection As String, ByVal pGlobal As Boolean, ByVal pDefaults As Boolean)
            QSSXDSProxy.SettingsUserID = pUser
            QSSXDSProxy.LoadSettings()
            TELTANORGlobal.XDSCallBack.XDS_CB_DoneGettingSettings(GetType(QSSXDSProxy), QSSXDSProxy.Entries.ToArray)
        End Sub
    End Class

    Public Class TELTANORSocketProxy
        Public Structure MessageHeaderNET
            Public strCmd As String
            Public strStatus As String
        End Structure

        Public Enum ServerRequestStatus
            None
        End Enum

        Public Property TaskInfo As TELTANORDataStructures.ServerTaskInfo
        Public Property ServerDataType As String = ""
    End Class

    Public NotInheritable Class TELTANORDataStructures
        Public Structure ServerTaskInfo
            Public Task_App As String
            Public Task_Module As String
            Public Task_Task As String
        End Structure
    End Class

    Public Class TELTANORDictionaryNET
        Inherits Dictionary(Of String, Object)
    End Class

    Public NotInheritable Class TELTANORCommandLineParser
        Private Shared _Pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Parses KEY=VALUE items split by spaces (each may start with "/"); True when every item parses.</summary>
        Public Shared Function ParseCmdLineString(ByVal pLine As String) As Boolean
            Dim pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each item As String In pLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If item.StartsWith("/") Then item = item.Substring(1)
                Dim pos As Integer = item.IndexOf("="c)
                If pos < 1 Then Return False
                pairs(item.Substring(0, pos)) = item.Substring(pos + 1)
            Next
            _Pairs = pairs
            Return True
        End Function

        Public Shared Function GetCmdLineKeyPairs() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String)(_Pairs, StringComparer.OrdinalIgnoreCase)
        End Function
    End Class

    Public Interface IMasterfileRetriever
    End Interface

    Public Interface ITerminator
        Sub TerminateApplication(ByVal sender As Object, ByVal reason As String)
        Sub PrintForm()
    End Interface

    Public Interface IServerStatus
        Sub NotifyClient(ByVal sender As Object, ByVal Msg As String)
        Sub NotifyCloseProgress(ByVal sender As Object)
        Sub NotifyStartProgress(ByVal sender As Object)
        Sub NotifyProgress(ByVal sender As Object, ByVal percentage As Integer, ByVal msg As String)
    End Interface

    Public Interface IServerTimerCallBack
        Sub Tick()
    End Interface

    Public Interface ISocketCallback
        Sub SCK_CB_ErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String)
        Sub SCK_CB_ProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String,
                                  ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Sub SCK_CB_ServerTimedOut(ByVal sender As Object)
    End Interface

    Public Interface IXDSCallBack
        Sub XDS_CB_BadSessionID(ByVal sender As Object)
        Sub XDS_CB_DoneGettingMF(ByVal sender As Object)
        Sub XDS_CB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET)
        Sub XDS_CB_DoneUpdatingSettings(ByVal sender As Object)
        Sub XDS_CB_MFStatus(ByVal sender As Object, ByVal currFileName As String)
        Sub XDS_CB_RequestSettingsStatus(ByVal sender As Object)
    End Interface

End Namespace
