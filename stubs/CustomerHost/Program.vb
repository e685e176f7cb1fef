' Stand-in for a customer's host menu service (not the real server): it speaks the framing the
' GalveFen client expects, answering "q" with the lines of a status report file and "h" with the
' help-log lines dated on or after the requested day.
'
' Usage: CustomerHost ADDRESS PORT REPORTFILE HELPLOGFILE
' Both files are read again at every request. With the sample files beside the program the
' client counts logins 42 (12+7+23), jobs 9 (4+2+3) and modules 483 (125+48+310), and the help
' log holds seven lines from December 2026 (CIDs ab and cd) and one from 2026-10-01.
Module Program

    ' Sentinels that wrap every message. They must never occur in the data.
    Const SB As String = "{{[["
    Const SE As String = "]]}}"
    Const Marker As String = "QSYS MENUMAIN GENERAL         81"
    Const LineWidth As Integer = 256
    Const LinesPerRecord As Integer = 8

    ' One byte is one character, as the client decodes it.
    ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(ByVal args As String())
        If args.Length <> 4 Then
            Console.Error.WriteLine("usage: CustomerHost ADDRESS PORT REPORTFILE HELPLOGFILE")
            Environment.ExitCode = 2
            Return
        End If
        Dim listener As New TcpListener(IPAddress.Parse(args(0)), Integer.Parse(args(1)))
        listener.Start()
        Console.WriteLine("CustomerHost listening on " & args(0) & ":" & args(1))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Console.WriteLine("client connected from " & client.Client.RemoteEndPoint.ToString())
                Try
                    Serve(client.GetStream(), args(2), args(3))
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException
                    Console.WriteLine("connection error: " & ex.Message)
                End Try
                Console.WriteLine("client closed")
            End Using
        Loop
    End Sub

    ' Sends the header, then answers each complete request until the client closes.
    Sub Serve(ByVal stream As NetworkStream, ByVal reportFile As String, ByVal helpFile As String)
        Send(stream, SB & "CustomerHost ready" & SE)
        Dim pending As String = ""
        Dim buffer(4095) As Byte
        Do
            Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
            If count <= 0 Then Exit Do
            pending &= Latin1.GetString(buffer, 0, count)
            Dim finish As Integer = pending.IndexOf(SE)
            Do While finish >= 0
                Dim request As String = pending.Substring(0, finish)
                pending = pending.Substring(finish + SE.Length)
                Dim start As Integer = request.IndexOf(SB)
                If start >= 0 Then
                    Answer(stream, request.Substring(start + SB.Length), reportFile, helpFile)
                Else
                    Console.WriteLine("ignored data without a start sentinel")
                End If
                finish = pending.IndexOf(SE)
            Loop
        Loop
    End Sub

    ' A request is Marker, 74 spaces, the kind at index 106, "0010000000000256" and for "h" a
    ' yyyyMMdd start date.
    Sub Answer(ByVal stream As NetworkStream, ByVal request As String, ByVal reportFile As String, ByVal helpFile As String)
        If Not request.StartsWith(Marker) OrElse request.Length < 107 Then
            Console.WriteLine("ignored unknown request: " & request.Trim())
            Return
        End If
        Dim kind As String = request.Substring(106, 1).ToLower()
        Dim lines As New List(Of String)
        Try
            If kind = "q" Then
                lines.AddRange(File.ReadAllLines(reportFile, Latin1))
            ElseIf kind = "h" Then
                Dim since As String = If(request.Length >= 131, request.Substring(123, 8), "")
                For Each line As String In File.ReadAllLines(helpFile, Latin1)
                    Dim at As Integer = line.IndexOf("When:")
                    If at > 0 AndAlso line.Length >= at + 13 AndAlso String.CompareOrdinal(line.Substring(at + 5, 8), since) >= 0 Then
                        lines.Add(line)
                    End If
                Next
            Else
                Console.WriteLine("ignored request of unknown kind '" & kind & "'")
                Return
            End If
        Catch ex As IOException
            ' A missing or unreadable file gives an empty reply, so the client is not left waiting.
            Console.WriteLine("cannot read file: " & ex.Message)
        End Try
        Console.WriteLine("request '" & kind & "': sending " & lines.Count & " lines")
        Send(stream, BuildReply(lines))
    End Sub

    ' Start record, data records of LinesPerRecord 256-character lines (never a single line:
    ' a short last record is padded with a blank line), then the end record.
    Function BuildReply(ByVal lines As List(Of String)) As String
        Dim reply As New StringBuilder()
        reply.Append(Record("01NN", ""))
        Dim i As Integer = 0
        Do While i < lines.Count
            Dim payload As New StringBuilder()
            Dim n As Integer = Math.Min(LinesPerRecord, lines.Count - i)
            For j As Integer = i To i + n - 1
                payload.Append(FixWidth(lines(j)))
            Next
            If n = 1 Then payload.Append(Space(LineWidth))
            reply.Append(Record("02", payload.ToString()))
            i += n
        Loop
        reply.Append(Record("03NN", ""))
        Return reply.ToString()
    End Function

    ' SB, the 106-character header "QSYS MENUMAIN GENERAL         8101" & status, payload, SE.
    Function Record(ByVal status As String, ByVal payload As String) As String
        Return SB & (Marker & "01" & status).PadRight(106) & payload & SE
    End Function

    ' Pads or cuts a line to 256 characters; a stray sentinel in the data is blanked out.
    Function FixWidth(ByVal line As String) As String
        line = line.Replace(SB, Space(SB.Length)).Replace(SE, Space(SE.Length))
        If line.Length > LineWidth Then Return line.Substring(0, LineWidth)
        Return line.PadRight(LineWidth)
    End Function

    Sub Send(ByVal stream As NetworkStream, ByVal text As String)
        Dim bytes As Byte() = Latin1.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
        stream.Flush()
    End Sub

End Module
