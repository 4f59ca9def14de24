' Stand-in for a commercial video capture/playback control: preview and network streaming members.
' It renders nothing: a server sends the file source as a plain byte stream over TCP, a network player counts what arrives.

Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Threading

Namespace VidGrab

    Partial Public Class VideoGrabber

        Public Event OnPreviewStarted As EventHandler
        Public Event OnPlayerBufferingData As EventHandler(Of TOnPlayerBufferingDataEventArgs)

        Public Property ASFAudioBitRate As Integer
        Public Property ASFAudioChannels As Integer
        Public Property ASFBufferWindow As Integer
        Public Property ASFDeinterlaceMode As TASFDeinterlaceMode
        Public Property ASFFixedFrameRate As Boolean
        Public Property ASFMediaServerPublishingPoint As String
        Public Property ASFMediaServerRemovePublishingPointAfterDisconnect As Boolean
        Public Property ASFMediaServerTemplatePublishingPoint As String
        Public Property ASFNetworkMaxUsers As Integer
        Public Property ASFNetworkPort As Integer
        Public Property ASFProfile As Integer
        Public Property ASFProfileFromCustomFile As String
        Public Property ASFProfileVersion As TASFProfileVersion
        Public Property ASFVideoBitRate As Integer
        Public Property ASFVideoFrameRate As Double
        Public Property ASFVideoHeight As Integer
        Public Property ASFVideoMaxKeyFrameSpacing As Integer
        Public Property ASFVideoQuality As Integer
        Public Property ASFVideoWidth As Integer
        Public Property NetworkStreamingType As TNetworkStreamingType
        Public Property VideoSource_FileOrURL As String
        Public Property VideoSource_FileOrURL_StartTime As Long
        Public Property VideoSource_FileOrURL_StopTime As Long

        ' Sending a file source without a readable length: bytes per second.
        Private Const DefaultSendRate As Long = 65536
        ' A sender sends a tenth of a second of the file at a time.
        Private Const SendIntervalMs As Integer = 100

        Private _networkStreaming As TNetworkStreaming
        ' The server: its listener, its connected clients and whether sending is paused.
        Private _listener As TcpListener
        Private ReadOnly _clients As New List(Of TcpClient)
        Private _sendPaused As Boolean
        ' Whether the server serves a file, where in it serving began, its length (0: unknown) and
        ' the serving clock, which stands still while sending is paused.
        Private _servingFile As Boolean
        Private _servedFrom As Long
        Private _servedLength As Long
        Private ReadOnly ServeClock As New Diagnostics.Stopwatch
        ' The network player's connection; Nothing when none is open.
        Private _receiver As TcpClient
        Private _bufferingPosted As Integer

        Public Property NetworkStreaming As TNetworkStreaming
            Get
                Return _networkStreaming
            End Get
            Set(value As TNetworkStreaming)
                _networkStreaming = value
                If value <> TNetworkStreaming.nsServer Then StopServer()
            End Set
        End Property

        ''' <summary>The address a receiver opens while the server listens (this machine's address), or "".</summary>
        Public ReadOnly Property StreamingURL As String
            Get
                If _listener Is Nothing Then Return ""
                Return "mms://" & LocalAddress() & ":" & ASFNetworkPort
            End Get
        End Property

        Public Function ASFStreaming_GetConnectedClientsCount() As Integer
            SyncLock _clients
                Return _clients.Count
            End SyncLock
        End Function

        ''' <summary>The connected clients' addresses (ip:port), one a line.</summary>
        Public Function ASFStreaming_GetConnectedClients() As String
            Dim names As New List(Of String)
            SyncLock _clients
                For Each client In _clients
                    Try
                        names.Add(client.Client.RemoteEndPoint.ToString())
                    Catch ex As Exception
                    End Try
                Next
            End SyncLock
            Return String.Join(vbCrLf, names)
        End Function

        ''' <summary>Starts the preview; with NetworkStreaming = nsServer it also listens on ASFNetworkPort and serves the file source.</summary>
        Public Function StartPreview() As Boolean
            StopServer()
            If _networkStreaming = TNetworkStreaming.nsServer Then
                Dim listener As New TcpListener(IPAddress.Any, ASFNetworkPort)
                Try
                    listener.Start()
                Catch ex As SocketException
                    Return False
                End Try
                _listener = listener
                _sendPaused = False
                Dim source As String = If(VideoSource = TVideoSource.vs_VideoFileOrURL, If(VideoSource_FileOrURL, ""), "")
                Dim startTime As Long = VideoSource_FileOrURL_StartTime
                _servingFile = IO.File.Exists(source)
                _servedFrom = startTime
                _servedLength = If(_servingFile, MediaDuration(source), 0)
                ServeClock.Restart()
                Dim accepting As New Thread(Sub() AcceptClients(listener, source, startTime)) With {.IsBackground = True}
                accepting.Start()
            End If
            RaiseEvent OnPreviewStarted(Me, EventArgs.Empty)
            Return True
        End Function

        Public Sub StopPreview()
            StopServer()
        End Sub

        Public Function PausePreview() As Boolean
            If _listener Is Nothing Then Return False
            _sendPaused = True
            ServeClock.Stop()
            Return True
        End Function

        Public Function ResumePreview() As Boolean
            If _listener Is Nothing Then Return False
            _sendPaused = False
            ServeClock.Start()
            Return True
        End Function

        Public Sub ResetPreview()
        End Sub

        ' Closes the listener and its clients; their senders then end.
        Private Sub StopServer()
            If _listener IsNot Nothing Then
                _listener.Stop()
                _listener = Nothing
            End If
            SyncLock _clients
                For Each client In _clients
                    client.Close()
                Next
                _clients.Clear()
            End SyncLock
            _sendPaused = False
            _servingFile = False
            ServeClock.Reset()
        End Sub

        ' The position reached in the served file, up to its end.
        Private Function ServedPosition() As Long
            Dim position As Long = _servedFrom + ServeClock.Elapsed.Ticks
            Return If(_servedLength > 0, Math.Min(position, _servedLength), position)
        End Function

        Private Sub AcceptClients(listener As TcpListener, source As String, startTime As Long)
            Do
                Dim client As TcpClient
                Try
                    client = listener.AcceptTcpClient()
                Catch ex As Exception
                    Exit Do ' the listener was stopped
                End Try
                SyncLock _clients
                    If _listener IsNot listener Then
                        client.Close()
                        Exit Do
                    End If
                    _clients.Add(client)
                End SyncLock
                Dim sender As New Thread(Sub() SendTo(client, source, startTime)) With {.IsBackground = True}
                sender.Start()
            Loop
        End Sub

        ' Sends the file from startTime at its own pace (its length over its duration) until its end,
        ' then closes the client. A camera or screen source (no file) sends nothing.
        Private Sub SendTo(client As TcpClient, source As String, startTime As Long)
            Dim file As FileStream = Nothing
            Try
                Dim rate As Long = DefaultSendRate
                If source <> "" AndAlso IO.File.Exists(source) Then
                    Dim duration As Long = MediaDuration(source)
                    file = New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    If duration > 0 Then
                        rate = Math.Max(1, CLng(file.Length * TicksPerSecond / duration))
                        If startTime > 0 Then file.Position = Math.Min(file.Length, CLng(file.Length * (startTime / duration)))
                    End If
                End If
                Dim network As NetworkStream = client.GetStream()
                Dim buffer(CInt(Math.Max(1, rate * SendIntervalMs \ 1000)) - 1) As Byte
                Do While Not ClientClosed(client)
                    If file IsNot Nothing AndAlso Not _sendPaused Then
                        Dim count As Integer = file.Read(buffer, 0, buffer.Length)
                        If count = 0 Then Exit Do
                        network.Write(buffer, 0, count)
                    End If
                    Thread.Sleep(SendIntervalMs)
                Loop
            Catch ex As Exception
                ' The client or the server went away.
            Finally
                If file IsNot Nothing Then file.Dispose()
                client.Close()
                SyncLock _clients
                    _clients.Remove(client)
                End SyncLock
            End Try
        End Sub

        ' True when the other side closed the connection (what it sent is read and dropped).
        Private Shared Function ClientClosed(client As TcpClient) As Boolean
            Dim socket As Socket = client.Client
            If socket Is Nothing Then Return True
            Dim scratch(1023) As Byte
            Do While socket.Poll(0, SelectMode.SelectRead)
                If socket.Receive(scratch) = 0 Then Return True
            Loop
            Return False
        End Function

        Private Shared Function MediaDuration(fileName As String) As Long
            Try
                Using media = TagLib.File.Create(fileName)
                    Return media.Properties.Duration.Ticks
                End Using
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ' The first IPv4 address of a working network interface, or the loopback address.
        Private Shared Function LocalAddress() As String
            For Each nic In NetworkInterface.GetAllNetworkInterfaces()
                If nic.OperationalStatus <> OperationalStatus.Up OrElse nic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                For Each unicast In nic.GetIPProperties().UnicastAddresses
                    If unicast.Address.AddressFamily = AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(unicast.Address) Then
                        Return unicast.Address.ToString()
                    End If
                Next
            Next
            Return IPAddress.Loopback.ToString()
        End Function

        ' Called by OpenPlayer when PlayerFileName is a network address (mms:// or http://): connects
        ' to its host and port; what arrives raises OnPlayerBufferingData, the sender closing ends the stream.
        Friend Sub OpenNetworkPlayer()
            Dim url As New Uri(PlayerFileName)
            Dim port As Integer = If(url.Port > 0, url.Port, 1755)
            Dim client As New TcpClient
            Try
                If Not client.ConnectAsync(url.Host, port).Wait(5000) Then Throw New TimeoutException("no answer")
            Catch ex As Exception
                client.Close()
                Dim reason As Exception = If(TypeOf ex Is AggregateException, ex.InnerException, ex)
                Err.Raise(5, "VideoGrabber", "Cannot connect to " & PlayerFileName & ": " & reason.Message)
            End Try
            _receiver = client
            PlayerDuration = 0
            PlayerOpened()
            Dim reader As New Thread(Sub() Receive(client)) With {.IsBackground = True}
            reader.Start()
        End Sub

        ' A network stream has no length for the play timer to run to: playing only shows the state.
        Private Sub NetworkPlayerStateChanged(sender As Object, e As TOnPlayerStateChangedEventArgs) Handles Me.OnPlayerStateChanged
            If _receiver IsNot Nothing AndAlso e.newPlayerState <> TPlayerState.psClosed Then PlayTimer.Stop()
        End Sub

        Private Sub Receive(client As TcpClient)
            Dim buffer(65535) As Byte
            Try
                Dim network As NetworkStream = client.GetStream()
                Do While network.Read(buffer, 0, buffer.Length) > 0
                    ' One notice at a time waits for the UI thread.
                    If Interlocked.Exchange(_bufferingPosted, 1) = 0 Then
                        OnUIThread(Sub()
                                       _bufferingPosted = 0
                                       If _receiver Is client Then RaiseEvent OnPlayerBufferingData(Me, New TOnPlayerBufferingDataEventArgs)
                                   End Sub)
                    End If
                Loop
            Catch ex As Exception
                ' Closed by the player or the sender.
            End Try
            OnUIThread(Sub()
                           If _receiver IsNot client Then Exit Sub
                           StopNetworkPlayer()
                           SetPlayerState(TPlayerState.psStopped)
                           RaisePlayerEndOfStream()
                       End Sub)
        End Sub

        Private Sub OnUIThread(action As Action)
            Try
                If IsHandleCreated Then BeginInvoke(action)
            Catch ex As Exception
                ' The control is gone.
            End Try
        End Sub

        ' Closes the network player's connection (StopPlayer and ClosePlayer call this).
        Private Sub StopNetworkPlayer()
            If _receiver Is Nothing Then Exit Sub
            _receiver.Close()
            _receiver = Nothing
        End Sub

        Private Sub StreamingDisposed(sender As Object, e As EventArgs) Handles Me.Disposed
            StopServer()
            StopNetworkPlayer()
        End Sub

    End Class

End Namespace
