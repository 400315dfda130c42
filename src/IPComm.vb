' Form that configures and monitors up to six TCP listening channels, handing the socket work to
' the MyTCPio form. OpenThePorts takes channels 1 to 6 through OpenAport. OpenAport checks each
' enabled channel's port and then asks MyTCPio to start a listener, recording the result in the
' shared DataChannel array. While the form is open, the TCP_listen and TCP_none controls start or
' pause the listener for MyChannel. A timer polls MyTCPio's state, byte count and input buffer,
' moving received text into TCP_RXdata.
Imports System.Net
Imports System.Net.Sockets

Public Class IPComm

#Region "Data"
    ''' <summary>
    ''' Set by each Timer1 tick: True only while MyTCPio's state reads RUNNING.
    ''' </summary>
    Friend IsConnected As Boolean = False

    ''' <summary>
    ''' Per-channel status record; OpenAport reads Enabled and IPPort and writes Connected,
    ''' Bytecount, OpenErr, OpenTries and FormatErrors.
    ''' </summary>
    Public Structure IPparameters
        Dim Enabled As Boolean
        Dim Connected As Boolean
        Dim Bytecount As Int64
        Dim Messages As Integer
        Dim ConnectID As Integer
        Dim RemoteIP As String
        Dim IPPort As Integer
        Dim OpenErr As Boolean
        Dim OpenTries As Short
        Dim FormatErrors As Integer
        Dim Locked As Boolean
        Dim TimeUsed As Single
        Dim TCPconnectionState As TCPIOstates
    End Structure

#End Region
#Region "Public Constants"

    Public Enum TCPIOstates
        NONEXISTANT = 0
        STOPPED = 1
        RESTART = 2
        WAITING = 3
        RUNNING = 4
    End Enum

    ''' <summary>
    ''' Arrays below have upper bound MAX_CHANNELS and so hold seven elements; the loops here use
    ''' indices 1 to 6.
    ''' </summary>
    Public Const MAX_CHANNELS As Integer = 6

    Public Const CHAN_RS232 As Short = 1
    Public Const CHAN_UDP As Short = 2
    Public Const CHAN_TCP As Short = 3

    ''' <summary>
    ''' Channel the form's controls act on; set to 1 on load and passed to MyTCPio for start, pause,
    ''' byte count and input buffer.
    ''' </summary>
    Friend MyChannel As Integer

    ''' <summary>
    ''' Gathers text the timer drains from MyTCPio's input buffer; cleared on load and whenever
    ''' listening starts.
    ''' </summary>
    Friend TCP_RXdata As String
    Friend TCP_TXdata As String

    Dim LocalIPAddr As IPAddress
    Dim HostName As IPHostEntry = Dns.GetHostEntry(Dns.GetHostName())

    Dim tcpListener01 As TcpListener
    Dim tcpClient01 As TcpClient
    Dim stream01 As NetworkStream

    Public MyTcpClient(MAX_CHANNELS) As TcpListener
    Public IPChannel(MAX_CHANNELS) As IPparameters
    Public MyPorts(MAX_CHANNELS) As IO.Ports.SerialPort

    Dim MyIP As IPHostEntry
#End Region

    Public Sub OpenThePorts()
        Dim J As Short

        ' An exception from one channel is swallowed so the remaining channels are still tried.
        For J = 1 To MAX_CHANNELS
            Try
                OpenAport(J)
            Catch ex As Exception

            End Try
        Next J

    End Sub
    ''' <summary>
    ''' Callers learn the outcome from DataChannel(I).OpenErr, not a return value; disabled channels
    ''' are left untouched.
    ''' </summary>
    Public Sub OpenAport(ByVal I As Integer)

        Dim IsThere As Boolean
        Dim StartupMsg As String
        Dim ThisHost As IPHostEntry = Dns.GetHostEntry(Dns.GetHostName())
        Dim X As Short
        Dim Choice As Short
        Try
            DataChannel(I).FormatErrors = 0
            If DataChannel(I).Enabled Then
                IsThere = False
                StartupMsg = "Closing port COM"
                ' If MyPorts(I) was never assigned, this throws and the outer handler marks the
                ' channel as failed.
                If (MyPorts(I).IsOpen) Then
                    MyPorts(I).Close()
                    DataChannel(I).Bytecount = 0
                    DataChannel(I).Connected = False
                End If
                StartupMsg = "Initializing WINSOCK " & Str(I)
                DataChannel(I).Connected = False
                DataChannel(I).Bytecount = 0

                'First - loop goes from 1 to 6
                For X = 1 To MAX_CHANNELS
                    ' Checks every other channel, enabled or not; e.g. channels 2 and 5 both on
                    ' 5000 make channel 2 fail here.
                    If DataChannel(X).IPPort = DataChannel(I).IPPort And X <> I Then
                        IsThere = True
                        StartupMsg = "Duplicate IP Listening Port Number"
                    End If
                Next X

                ' Values below 1024 are rejected; 1024 itself passes.
                If (DataChannel(I).IPPort) < 1024 Then
                    IsThere = True
                    StartupMsg = "Port number must tbe greater than 1024."
                End If

                'Second - start the TCP listener
                If Not IsThere Then

                    Try
                        MyTCPio.PortNumber = DataChannel(I).IPPort
                        ' A False return also marks failure, but StartupMsg keeps the
                        ' "Initializing WINSOCK" text.
                        If Not MyTCPio.MyTCPioStart(CShort(I), DataChannel(I).IPPort) Then
                            IsThere = True
                        End If
                    Catch ex As Exception
                        IsThere = True
                        StartupMsg = "Cannot start TCP Listener thread.  " & ex.Message
                    End Try

                End If

                If IsThere Then
                    Choice = MsgBox("Error with Port:" & Str(I) & ". Check Communication configuration. " & StartupMsg & "   The port number may be used by another application. ", MsgBoxStyle.Critical)

                    DataChannel(I).OpenErr = True
                Else
                    DataChannel(I).OpenErr = False
                End If
                ' Counts attempts that reach here, successful or not; an exception above skips the
                ' increment.
                DataChannel(I).OpenTries = DataChannel(I).OpenTries + 1
            End If

        Catch ex As Exception
            DataChannel(I).OpenErr = True
            MsgBox("Error with Port:" & Str(I) & ". Check Communication configuration. " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


    Public Function OutputData(ByRef Port As Short, ByRef DataString As String) As Boolean

    End Function

#Region "IP Config form"

    Private Sub IPComm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads MyTCPio's configuration first so its MyIPaddress can be shown below.
        My.Forms.MyTCPio.GetTCPconfiguration()


        Call InitializeComponent()
        MyIPaddressText.Text = My.Forms.MyTCPio.MyIPaddress.ToString

        ConnectionStatus.Text = "Nothing"
        MyChannel = 1
        TCP_RXdata = ""
        TCP_TXdata = ""

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking; only checking starts the listener. Val
    ''' turns non-numeric text into 0.
    ''' </summary>
    Private Sub TCP_listen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCP_listen.CheckedChanged
        If Not TCP_listen.Checked Then Exit Sub
        Try
            Dim MyPort As Integer
            MyPort = CType(Val(PortTexBox.Text), Integer)
            TCP_RXdata = ""
            TCP_TXdata = ""
            My.Forms.MyTCPio.MyTCPioStart(MyChannel, MyPort)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ConnectionStatus.Text = CType(My.Forms.MyTCPio.MyState, TCPIOstates).ToString

        ' Only MyChannel's count is displayed.
        RXbyteText.Text = CType(My.Forms.MyTCPio.RxBytes(MyChannel), String)
        If (My.Forms.MyTCPio.MyState = TCPIOstates.RUNNING) Then
            IsConnected = True
        Else
            IsConnected = False
        End If
        ' Moves the buffer into TCP_RXdata one character per pass, trimming from the front until
        ' empty; e.g. "AB" takes two passes.
        While (My.Forms.MyTCPio.InputBuffer(MyChannel).Length > 0)
            TCP_RXdata += Strings.Left(My.Forms.MyTCPio.InputBuffer(MyChannel), 1)
            My.Forms.MyTCPio.InputBuffer(MyChannel) = Strings.Right(My.Forms.MyTCPio.InputBuffer(MyChannel), My.Forms.MyTCPio.InputBuffer(MyChannel).Length - 1)
        End While

    End Sub


    ''' <summary>
    ''' This also fires when the button is unchecked; only checking it stops the listener.
    ''' </summary>
    Private Sub TCP_none_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCP_none.CheckedChanged
        If TCP_none.Checked Then My.Forms.MyTCPio.MyTCPioPause(MyChannel)
    End Sub


    Public Delegate Sub myDelegate()

    ''' <summary>
    ''' Shared per-channel table that OpenAport reads and updates, indexed 1 to MAX_CHANNELS.
    ''' </summary>
    Public DataChannel(MAX_CHANNELS) As IPparameters


#End Region


End Class
