''' <summary>
''' Routes a generic server reply first by the header's command code, then by its status code;
''' command "01" with status "00" or "01" is matched, and those branches run no statements.
''' </summary>
Module modProcessGenericServerCmd

    Friend Sub ProcessGenericServerCmd(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                                       ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        Static intErrorLoops As Integer = 0

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strStatus
                    Case "00"
                    Case "01"

                End Select
        End Select

    End Sub

End Module
