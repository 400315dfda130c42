' Stand-in for the radio modem, used to run Radio Manager without hardware.
' It speaks the modem's serial protocol as raw bytes on standard input/output
' (start-radio.sh joins it to a pseudo-terminal with socat).
' Usage: RadioStandIn.exe [MODEL] [NEIGHBOUR-ID]   defaults: RV-M7-GX 0042
Imports System.Globalization

''' <summary>
''' Acts as a radio on standard input and output. Main fills the identity, settings, channel and
''' repeater tables, then reads bytes: CR-ended text lines go to HandleLine, and SOH to EOT frames,
''' where 0xFF escapes the next byte, go to HandleFrame. Both paths pass through Execute and Reply,
''' which answer from the shared module tables and update them, so a value stored by one command is
''' what later reads and frames report. After ATTD the line path ignores every line except an empty
''' one. A PING is answered only for the neighbour id, and Send writes nothing for an empty list.
''' </summary>
Module StandIn
    Const Channels As Integer = 16
    Const RepeaterEntries As Integer = 8
    Const SOH As Byte = 1, STX As Byte = 2, ETX As Byte = 3, EOT As Byte = 4, DLE As Byte = &H10

    ReadOnly Models As String() = {"RV-M7-GX", "RV-M7", "RV-M5", "RV-M3", "M7-PL"}
    ReadOnly RadioTypes As String() = {"7", "7", "5", "3", "8"}
    ReadOnly TextSettings As String() = {"ATMY", "ATDT", "PREFIX", "KEYPHRASE"}
    ReadOnly PlainDefaults As String() = {
        "ATBD=5", "ATR2=2", "ATBC=0", "ATCH=0", "ATNS=1", "ATND=8", "ATGP=0", "ATNB=0",
        "ATMY=0001", "ATDT=FFFF", "ATIO=0", "ATXR=0", "ATL=0", "ATPO=50", "ATR3=10", "ATRV=0",
        "NMEAOUT=0", "ATTT=256", "GPS=0", "MANDOWN=0", "SLOTTIME=100", "SLOTQTY=10", "SLOTNUM=1", "NMEARATE=5",
        "DATAMUTE=0", "TDMATIME=10", "TXRATE=30", "PREFIX=RM", "IDLERATE=60", "TRIGDX=0",
        "TRIGSPEED=0", "PROX=0", "TRIGBITS=7", "TRIGEX=0", "TRIGPOL=0", "KEYPHRASE=0",
        "ATSM=0", "ATR9=100", "ATRL=0", "ATRH=0", "AT$P=0", "ATR0=0", "ATRA=300", "ATR8=0", "ATFX=0"}
    ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Dim Output As Stream
    Dim Identity As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Dim Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Dim Mask As Integer = &HFFFF
    Dim Channel As Integer = 1
    Dim RxFreq(Channels), TxFreq(Channels), Bandwidth(Channels) As String
    Dim Repeater(RepeaterEntries) As String
    Dim Neighbour As String
    Dim LinkLevel As Integer = -67
    Dim SignalMHz As Double
    Dim TestLevelA As Integer = -100, TestLevelB As Integer = -70
    Dim BandLow As Double = 450, BandHigh As Double = 470
    Dim Transmitting, InSession As Boolean
    Dim Commands, Replies, Errors, Frames, Pings, Keyups, Saves, Sessions, Reports As Integer

    Sub Main(args As String())
        Dim model = If(args.Length > 0, args(0), "RV-M7-GX").ToUpperInvariant()
        Neighbour = HexWord(If(args.Length > 1, args(1), "0042"))
        If Not Models.Contains(model) OrElse Neighbour Is Nothing Then
            Console.Error.WriteLine("usage: RadioStandIn.exe [" & String.Join("|", Models) & "] [neighbour id, 1-4 hex digits]")
            Environment.Exit(2)
        End If
        Identity("MODEL") = model
        Identity("ATVR") = "B18"
        Identity("ATSL") = "100234"
        Identity("BAND") = "UHF " & BandLow.ToString(Inv) & " " & BandHigh.ToString(Inv)
        Identity("STAT3") = "Jan 15 2021 10:42:07"
        Identity("ATRT") = RadioTypes(Array.IndexOf(Models, model))
        For Each pair In PlainDefaults
            Dim kv = pair.Split("="c)
            Settings(kv(0)) = kv(1)
        Next
        For k = 1 To Channels
            RxFreq(k) = (450 + 0.125 * k).ToString("F4", Inv)
            TxFreq(k) = RxFreq(k)
            Bandwidth(k) = "W"
        Next
        SignalMHz = Double.Parse(RxFreq(1), Inv)
        For k = 1 To RepeaterEntries
            Repeater(k) = "0000 0000 0000 0000"
        Next

        Output = Console.OpenStandardOutput()
        Dim input = Console.OpenStandardInput()
        Dim buf(4095) As Byte
        Dim line As New List(Of Byte)
        Dim frame As List(Of Byte) = Nothing
        Dim escaped = False
        Do
            Dim n = input.Read(buf, 0, buf.Length)
            If n <= 0 Then Exit Do
            For i = 0 To n - 1
                Dim b = buf(i)
                If frame IsNot Nothing Then
                    frame.Add(b)
                    If escaped Then
                        escaped = False
                    ElseIf b = &HFF Then
                        escaped = True
                    ElseIf b = EOT Then
                        HandleFrame(frame)
                        frame = Nothing
                    ElseIf frame.Count > 4096 Then
                        frame = Nothing
                    End If
                ElseIf b = SOH Then
                    frame = New List(Of Byte)
                    escaped = False
                ElseIf b = 13 Then
                    HandleLine(Encoding.ASCII.GetString(line.ToArray()))
                    line.Clear()
                ElseIf b <> 0 AndAlso b <> 10 Then
                    line.Add(b)
                End If
            Next
        Loop
    End Sub

    Sub HandleLine(text As String)
        text = text.Trim()
        If Transmitting Then
            If text = "" Then
                Transmitting = False
                Send(New List(Of String) From {"UNKEYED", "OK"})
            End If
            Return
        End If
        If text = "" Then Return
        If Not InSession Then
            InSession = True
            Sessions += 1
        End If
        Commands += 1
        Send(Execute(text))
    End Sub

    ' All lines to send for one command line, final OK/ERROR included; empty = stay silent.
    Function Execute(text As String) As List(Of String)
        Dim sp = text.IndexOf(" "c)
        Dim cmd = If(sp < 0, text, text.Substring(0, sp)).ToUpperInvariant()
        Dim value = If(sp < 0, "", text.Substring(sp + 1).Trim())
        If cmd = "PING" Then
            Pings += 1
            Dim id = HexWord(value)
            If id Is Nothing OrElse id <> Neighbour Then Return New List(Of String)
            Return New List(Of String) From {"RPR " & Neighbour & " " & LinkLevel.ToString(Inv), "OK"}
        End If
        Dim lines = Reply(cmd, value)
        If lines Is Nothing Then
            Errors += 1
            Return New List(Of String) From {"ERROR"}
        End If
        lines.Add("OK")
        Return lines
    End Function

    ' Reply lines for a command (Nothing = unknown command or bad value).
    Function Reply(cmd As String, value As String) As List(Of String)
        If Identity.ContainsKey(cmd) Then Return If(value = "", One(Identity(cmd)), Nothing)
        If Settings.ContainsKey(cmd) Then
            If value <> "" Then
                If cmd = "ATMY" OrElse cmd = "ATDT" Then
                    value = HexWord(value)
                    If value Is Nothing Then Return Nothing
                ElseIf Not TextSettings.Contains(cmd) AndAlso Not Double.TryParse(value, NumberStyles.Float, Inv, 0.0) Then
                    Return Nothing
                End If
                Settings(cmd) = value
            End If
            Return One(Settings(cmd))
        End If
        Select Case cmd
            Case "ATMK"
                If value <> "" Then
                    Dim m As Integer
                    If Not Integer.TryParse(value, NumberStyles.None, Inv, m) OrElse m > &HFFFF Then Return Nothing
                    Mask = m
                End If
                Return One(Mask.ToString("X4"))
            Case "ATHP"
                If value <> "" Then
                    Dim c As Integer
                    If Not Integer.TryParse(value, NumberStyles.None, Inv, c) OrElse c < 1 OrElse c > Channels Then Return Nothing
                    Channel = c
                End If
                Return One(Channel.ToString(Inv))
            Case "ATFR", "ATFT"
                Dim table = If(cmd = "ATFR", RxFreq, TxFreq)
                If value <> "" Then
                    Dim f As Double
                    If Not Double.TryParse(value, NumberStyles.Float, Inv, f) OrElse f < BandLow OrElse f > BandHigh Then Return Nothing
                    table(Channel) = value
                End If
                Return One(table(Channel))
            Case "ATBW"
                If value <> "" Then
                    value = value.ToUpperInvariant()
                    If value <> "W" AndAlso value <> "N" Then Return Nothing
                    Bandwidth(Channel) = value
                End If
                Return One(Bandwidth(Channel))
            Case "ATF"
                Return Enumerable.Range(1, Channels).Select(Function(k) k & " " & RxFreq(k) & " " & TxFreq(k)).ToList()
            Case "ATX"
                If value = "" Then Return Enumerable.Range(1, RepeaterEntries).Select(Function(k) k & " " & Repeater(k)).ToList()
                Dim parts = Words(value)
                Dim n As Integer
                If Not Integer.TryParse(parts(0), NumberStyles.None, Inv, n) OrElse n < 1 OrElse n > RepeaterEntries Then Return Nothing
                If parts.Length > 1 Then
                    Dim entry = HexWords(parts.Skip(1).ToArray())
                    If entry Is Nothing Then Return Nothing
                    Repeater(n) = entry
                End If
                Return One(n & " " & Repeater(n))
            Case "ATX1", "ATX2"
                Dim n = If(cmd = "ATX1", 1, 2)
                If value <> "" Then
                    Dim entry = HexWords(Words(value))
                    If entry Is Nothing Then Return Nothing
                    Repeater(n) = entry
                End If
                Return One(Repeater(n))
            Case "ATRQ"
                Dim rx = Double.Parse(RxFreq(Channel), Inv)
                Return One(CInt(Math.Round(Math.Max(-120.0, -50.0 - 2000.0 * Math.Abs(rx - SignalMHz)))).ToString(Inv))
            Case "ATTD"
                If value <> "1" AndAlso value <> "3" AndAlso value <> "7" AndAlso value <> "8" Then Return Nothing
                Transmitting = True
                Keyups += 1
                Return One(value)
            Case "AT$A"
                Return One(TestLevelA.ToString(Inv))
            Case "AT$B"
                Return One(TestLevelB.ToString(Inv))
            Case "STAT"
                If value = "" Then Return New List(Of String) From {
                    "Commands received: " & Commands, "Replies sent: " & Replies, "Errors: " & Errors, "WMX frames: " & Frames}
                If value = "2" Then Return New List(Of String) From {
                    "Pings: " & Pings, "TX keyups: " & Keyups, "Settings saved: " & Saves, "Sessions: " & Sessions}
                If value = "1" Then Return New List(Of String) From {
                    "GPS mode: " & Settings("GPS"), "NMEA out: " & Settings("NMEAOUT"), "Reports sent: " & Reports}
                Return Nothing
            Case "ATSV"
                Saves += 1
                Return One("SAVED")
            Case "EXIT"
                InSession = False
                Return New List(Of String)
        End Select
        Return Nothing
    End Function

    ' raw = the bytes after SOH up to and including EOT.
    Sub HandleFrame(raw As List(Of Byte))
        Frames += 1
        Dim header As New StringBuilder
        Dim data As New List(Of Byte)
        Dim inData = False, escaped = False
        For i = 1 To raw.Count - 1
            Dim b = raw(i)
            If escaped Then
                data.Add(CByte(&HFF - b))
                escaped = False
            ElseIf Not inData Then
                If b = STX Then inData = True Else header.Append(ChrW(b))
            ElseIf b = &HFF Then
                escaped = True
            ElseIf b = DLE OrElse b = ETX OrElse b = EOT Then
                Exit For
            Else
                data.Add(b)
            End If
        Next
        Dim fields = header.ToString().Split("!"c, """"c, "#"c)
        ' The response goes back to the sender (the source field of the request), from this unit.
        Dim sender = If(fields.Length < 2 OrElse fields(1) = "", "0", fields(1))
        Dim seq = If(fields.Length > 2, fields(2), "")
        Dim answer As String
        If raw(0) = &H44 Then
            Dim lines = Execute(Encoding.ASCII.GetString(data.ToArray()).Trim(ControlChars.NullChar, " "c, ControlChars.Cr, ControlChars.Lf))
            answer = If(lines.Count > 0, lines(0), "ERROR")
        Else
            Reports += 1
            answer = "ACK " & data.Count
        End If
        Dim head = Cut(sender, 4) & "!" & Cut(Settings("ATMY"), 4) & """" & Cut(seq, 3) & "#" & Cut(Settings("ATGP"), 3) &
            "$" & Cut(Math.Abs(LinkLevel).ToString(Inv), 4)
        Dim bytes As New List(Of Byte) From {SOH, &H45}
        bytes.AddRange(Encoding.ASCII.GetBytes(head))
        bytes.Add(STX)
        bytes.AddRange(Encoding.ASCII.GetBytes(answer))
        bytes.AddRange({DLE, ETX, EOT})
        Output.Write(bytes.ToArray(), 0, bytes.Count)
        Output.Flush()
    End Sub

    Sub Send(lines As List(Of String))
        If lines.Count = 0 Then Return
        Replies += 1
        Dim bytes = Encoding.ASCII.GetBytes(String.Concat(lines.Select(Function(l) l & vbCrLf)))
        Output.Write(bytes, 0, bytes.Length)
        Output.Flush()
    End Sub

    Function One(text As String) As List(Of String)
        Return New List(Of String) From {text}
    End Function

    Function Cut(text As String, max As Integer) As String
        Return If(text.Length > max, text.Substring(0, max), text)
    End Function

    Function Words(text As String) As String()
        Return text.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' 1-4 hex digits as 4 upper-case digits, or Nothing.
    Function HexWord(text As String) As String
        Dim v As Integer
        If text.Length < 1 OrElse text.Length > 4 OrElse Not Integer.TryParse(text, NumberStyles.AllowHexSpecifier, Inv, v) Then Return Nothing
        Return v.ToString("X4")
    End Function

    ' Four hex words joined by spaces, or Nothing.
    Function HexWords(parts As String()) As String
        If parts.Length <> 4 Then Return Nothing
        Dim hex = parts.Select(Function(p) HexWord(p)).ToArray()
        If hex.Contains(Nothing) Then Return Nothing
        Return String.Join(" ", hex)
    End Function
End Module
