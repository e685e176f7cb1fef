' Stand-in for the maker's settings and masterfile service (XDS), not the real one: the user's
' settings live in a tab-separated file under the data root; no masterfile records are held.
Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class QSSXDSProxy
        Public Structure SettingsEntryNET
            Public Section As String
            Public Key As String
            Public Value As String
            Public Description As String
            Friend Delete As Boolean
        End Structure

        Friend Shared ReadOnly Entries As New List(Of SettingsEntryNET)
        Private Shared ReadOnly _Updates As New List(Of SettingsEntryNET)
        Private Shared ReadOnly _RequestedMF As New List(Of String)
        Private Shared ReadOnly _MasterFiles As New Dictionary(Of String, Object)

        Public Shared Property SettingsUserID As String = ""

        Private Shared ReadOnly Property SettingsFile As String
            Get
                Return Path.Combine(TELTANORGlobal.TELTANORPathDataRoot, "QSSXDS_" & SettingsUserID & ".settings")
            End Get
        End Property

        Friend Shared Sub LoadSettings()
            Entries.Clear()
            If Not File.Exists(SettingsFile) Then Return
            For Each line As String In File.ReadAllLines(SettingsFile)
                Dim parts() As String = line.Split(ControlChars.Tab)
                If parts.Length = 4 Then
                    Entries.Add(New SettingsEntryNET With {.Section = parts(0), .Key = parts(1), .Value = parts(2), .Description = parts(3)})
                End If
            Next
        End Sub

        Public Shared Function SettingValue(ByVal pSection As String, ByVal pKey As String, ByVal pDefault As String) As String
            For Each entry As SettingsEntryNET In Entries
                If String.Equals(entry.Section, pSection, StringComparison.OrdinalIgnoreCase) AndAlso
                   String.Equals(entry.Key, pKey, StringComparison.OrdinalIgnoreCase) Then Return entry.Value
            Next
            Return pDefault
        End Function

        ''' <summary>Queues an update; delete with an empty key drops the section, with an empty section everything.</summary>
        Public Shared Function AddSettingsUpdate(ByVal pSection As String, ByVal pKey As String, ByVal pValue As String,
                                                 ByVal pDescription As String, ByVal pDelete As Boolean) As Integer
            _Updates.Add(New SettingsEntryNET With {.Section = pSection, .Key = pKey, .Value = pValue, .Description = pDescription, .Delete = pDelete})
            Return _Updates.Count - 1
        End Function

        ''' <summary>Applies the queued updates, writes the file and tells the XDS callback.</summary>
        Public Shared Sub UpdateSettings()
            For Each update As SettingsEntryNET In _Updates
                Entries.RemoveAll(Function(e) (update.Section = "" OrElse String.Equals(e.Section, update.Section, StringComparison.OrdinalIgnoreCase)) AndAlso
                                              ((update.Delete AndAlso update.Key = "") OrElse String.Equals(e.Key, update.Key, StringComparison.OrdinalIgnoreCase)))
                If Not update.Delete Then Entries.Add(update)
            Next
            _Updates.Clear()
            File.WriteAllLines(SettingsFile, Entries.ConvertAll(Function(e) String.Join(ControlChars.Tab, e.Section, e.Key, e.Value, e.Description)))
            TELTANORGlobal.XDSCallBack.XDS_CB_DoneUpdatingSettings(GetType(QSSXDSProxy))
        End Sub

        Public Shared Sub ADDMF(ByVal pMasterFile As String, ByVal pFilter As String)
            _RequestedMF.Add(pMasterFile)
        End Sub

        Public Shared Sub GetRequestedMF()
            For Each mf As String In _RequestedMF
                TELTANORGlobal.XDSCallBack.XDS_CB_MFStatus(GetType(QSSXDSProxy), mf)
            Next
            _RequestedMF.Clear()
            TELTANORGlobal.XDSCallBack.XDS_CB_DoneGettingMF(GetType(QSSXDSProxy))
        End Sub

        Public Shared Sub SetupMF(ByVal pMasterFile As String, ByVal pKey As String, ByVal pInputs As Dictionary(Of String, Object),
                                  ByVal ParamArray pOptions() As String)
            pInputs("MasterFile") = pMasterFile
            pInputs("Key") = pKey
            pInputs("Options") = pOptions
        End Sub

        ''' <summary>No masterfile records are held here, so the dictionary is always empty.</summary>
        Public Shared Function ReturnMFAsObjectDictionary(ByVal pInputs As Dictionary(Of String, Object), ByVal pTemplate As IMasterfileRetriever,
                                                          ByVal pDataType As String) As Object
            Return New Dictionary(Of String, IMasterfileRetriever)
        End Function

        Public Shared Sub AddToMasterFileDictionary(ByVal pKey As String, ByVal pValue As Object)
            _MasterFiles(pKey) = pValue
        End Sub

        Public Shared Function GetMasterfileObjectsDictionary(ByVal pKey As String) As Dictionary(Of String, IMasterfileRetriever)
            Return CType(_MasterFiles(pKey), Dictionary(Of String, IMasterfileRetriever))
        End Function
    End Class

End Namespace
