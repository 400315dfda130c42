Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' TCP listener behind the IPComm dialog (used as My.Forms.MyTCPio, never shown). One listener
''' at a time: it accepts one client, appends everything the client sends to InputBuffer(channel)
''' and counts the bytes in RxBytes(channel); when the client goes away it waits for the next one.
''' </summary>
Public Class MyTCPio

    Public PortNumber As Integer
    Public MyIPaddress As IPAddress = IPAddress.Loopback
    Public MyState As IPComm.TCPIOstates = IPComm.TCPIOstates.NONEXISTANT
    Public RxBytes(IPComm.MAX_CHANNELS) As Long
    ''' <summary>
    ''' Received text per channel, one character per byte (Latin-1). The receive thread appends
    ''' under SyncLock InputBuffer; readers that take text out should lock the same array.
    ''' </summary>
    Public InputBuffer() As String = EmptyBuffers()

    Private ReadOnly StateLock As New Object
    Private Listener As TcpListener
    Private Client As TcpClient
    Private Session As Integer              'Bumped on every start and stop; older threads quit

    Private Shared Function EmptyBuffers() As String()
        Dim B(IPComm.MAX_CHANNELS) As String
        For I = 0 To IPComm.MAX_CHANNELS
            B(I) = ""
        Next
        Return B
    End Function

    ''' <summary>
    ''' Sets MyIPaddress to this machine's first IPv4 address, or the loopback address when the
    ''' name lookup fails or finds none.
    ''' </summary>
    Public Sub GetTCPconfiguration()
        Dim Found As IPAddress = Nothing
        Try
            For Each A As IPAddress In Dns.GetHostEntry(Dns.GetHostName()).AddressList
                If A.AddressFamily = AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(A) Then
                    Found = A
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        If Found Is Nothing Then Found = IPAddress.Loopback
        MyIPaddress = Found
    End Sub

    ''' <summary>
    ''' Stops any previous listener and listens on all local addresses at port for data for
    ''' channel. Returns False when the channel or port is invalid or the port cannot be opened.
    ''' </summary>
    Public Function MyTCPioStart(ByVal channel As Integer, ByVal port As Integer) As Boolean
        StopListening()
        MyState = IPComm.TCPIOstates.STOPPED
        If channel < 0 Or channel > IPComm.MAX_CHANNELS Then Return False
        If port < 1 Or port > 65535 Then Return False

        Dim L As TcpListener
        Try
            L = New TcpListener(IPAddress.Any, port)
            L.Start()
        Catch ex As Exception
            Return False
        End Try

        Dim MySession As Integer
        SyncLock StateLock
            Session += 1
            MySession = Session
            Listener = L
            PortNumber = port
            MyState = IPComm.TCPIOstates.WAITING
        End SyncLock

        Dim T As New Thread(Sub() ListenLoop(L, channel, MySession))
        T.IsBackground = True
        T.Name = "TCP listener " & port.ToString
        T.Start()
        Return True
    End Function

    ''' <summary>
    ''' Stops listening and drops the client.
    ''' </summary>
    Public Sub MyTCPioPause(ByVal channel As Integer)
        StopListening()
        MyState = IPComm.TCPIOstates.STOPPED
    End Sub

    Private Sub StopListening()
        Dim L As TcpListener
        Dim C As TcpClient
        SyncLock StateLock
            Session += 1
            L = Listener
            C = Client
            Listener = Nothing
            Client = Nothing
        End SyncLock
        Try
            If L IsNot Nothing Then L.Stop()
        Catch ex As Exception
        End Try
        Try
            If C IsNot Nothing Then C.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Background thread: accept a client, read it until it disconnects, wait for the next.
    ''' Ends when the listener is stopped.
    ''' </summary>
    Private Sub ListenLoop(ByVal L As TcpListener, ByVal channel As Integer, ByVal MySession As Integer)
        Dim Latin1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Dim Buf(4095) As Byte
        Dim N As Integer
        Dim C As TcpClient

        Do
            Try
                C = L.AcceptTcpClient()
            Catch ex As Exception
                Exit Do                                 'Listener stopped
            End Try

            SyncLock StateLock
                If MySession <> Session Then
                    C.Close()
                    Exit Do
                End If
                Client = C
                MyState = IPComm.TCPIOstates.RUNNING
            End SyncLock

            Try
                Dim S As NetworkStream = C.GetStream()
                Do
                    N = S.Read(Buf, 0, Buf.Length)
                    If N <= 0 Or MySession <> Session Then Exit Do
                    SyncLock InputBuffer
                        InputBuffer(channel) &= Latin1.GetString(Buf, 0, N)
                        RxBytes(channel) += N
                    End SyncLock
                Loop
            Catch ex As Exception
            End Try
            Try
                C.Close()
            Catch ex As Exception
            End Try

            SyncLock StateLock
                If MySession <> Session Then Exit Do
                Client = Nothing
                MyState = IPComm.TCPIOstates.WAITING
            End SyncLock
        Loop
    End Sub

End Class
