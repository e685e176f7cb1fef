' Stand-in for the maker's TCP client component (not the real one): a plain TCP client that reads
' in the background and raises its events on the SynchronizingObject's thread.
Imports System.ComponentModel
Imports System.Net.Sockets

Namespace TELTANORSystem.TELTANORNetBase.Networks

    Public Class ClientSocket
        Inherits Component

        Private Shared ReadOnly _Encoding As Text.Encoding = Text.Encoding.GetEncoding(28591)
        Private ReadOnly _Timer As New Timer
        Private _Client As TcpClient
        Private _TimeOutEnabled As Boolean

        Public Event Connected(ByVal connected As Boolean)
        Public Event Receive(ByVal receiveData As String)
        Public Event TimeoutWhileProcessing()
        Public Event Exception(ByVal ex As System.Exception)

        Public Property EOLChar As Char
        Public Property LineMode As Boolean
        Public Property PacketSize As Integer = 32768
        Public Property SentinelBegin As String = ""
        Public Property SentinelEnd As String = ""
        Public Property SynchronizingObject As ISynchronizeInvoke
        Public Property TimeOutInterval As Double = 90000
        Public Property CurrentCustomerName As String = ""
        Public Property CurrentPort As Integer
        Public Property Port As Integer

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            AddHandler _Timer.Tick, AddressOf TimerTick
        End Sub

        ''' <summary>True (re)starts the TimeOutInterval timer, False stops it.</summary>
        Public Property TimeOutEnabled As Boolean
            Get
                Return _TimeOutEnabled
            End Get
            Set(ByVal value As Boolean)
                _TimeOutEnabled = value
                _Timer.Stop()
                If value Then
                    _Timer.Interval = CInt(TimeOutInterval)
                    _Timer.Start()
                End If
            End Set
        End Property

        Public Function Connect(ByVal host As String, ByVal pPort As Integer) As Boolean
            CurrentCustomerName = host
            CurrentPort = pPort
            Port = pPort
            Dim client As New TcpClient
            Try
                client.Connect(host, pPort)
            Catch ex As System.Exception
                client.Close()
                Return False
            End Try
            _Client = client
            RaiseEvent Connected(True)
            Dim reader As New Threading.Thread(Sub() ReadLoop(client)) With {.IsBackground = True}
            reader.Start()
            Return True
        End Function

        Public Sub Send(ByVal data As String)
            Dim bytes() As Byte = _Encoding.GetBytes(data)
            _Client.GetStream.Write(bytes, 0, bytes.Length)
        End Sub

        Public Sub Close()
            Dim client As TcpClient = _Client
            _Client = Nothing
            If client IsNot Nothing Then client.Close()
            RaiseEvent Connected(False)
        End Sub

        Private Sub ReadLoop(ByVal client As TcpClient)
            Dim buffer(PacketSize - 1) As Byte
            Try
                Do
                    Dim count As Integer = client.GetStream.Read(buffer, 0, buffer.Length)
                    If count = 0 Then Exit Do
                    Dim data As String = _Encoding.GetString(buffer, 0, count)
                    RaiseFor(client, Sub() RaiseEvent Receive(data))
                Loop
                RaiseFor(client, Sub()
                                     _Client = Nothing
                                     client.Close()
                                     RaiseEvent Connected(False)
                                 End Sub)
            Catch ex As System.Exception
                RaiseFor(client, Sub() RaiseEvent Exception(ex))
            End Try
        End Sub

        ''' <summary>Raises an event of this connection, unless Close or a new Connect has replaced it by then.</summary>
        Private Sub RaiseFor(ByVal client As TcpClient, ByVal raise As Action)
            Dim guarded As Action = Sub()
                                        If client Is _Client Then raise()
                                    End Sub
            If SynchronizingObject Is Nothing Then
                guarded()
            Else
                Try
                    SynchronizingObject.BeginInvoke(guarded, Nothing)
                Catch ex As System.Exception
                    ' The synchronizing form is gone: the program is closing.
                End Try
            End If
        End Sub

        Private Sub TimerTick(ByVal sender As Object, ByVal e As EventArgs)
            TimeOutEnabled = False
            RaiseEvent TimeoutWhileProcessing()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                _Timer.Dispose()
                If _Client IsNot Nothing Then _Client.Close()
                _Client = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
