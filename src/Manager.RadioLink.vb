Partial Public Class Manager
    Inherits System.Windows.Forms.Form

    ' The lines of the radio's reply in hand.
    Public Structure ReplyLines
        ''' <summary>
        ''' Holds the trimmed, non-empty lines that came before the OK or ERROR line. Timer1_Tick
        ''' sets it just before it calls ProcessACommand.
        ''' </summary>
        Dim Line() As String
        ''' <summary>
        ''' Timer1_Tick sets this to the line count while ProcessACommand runs and resets it to 0
        ''' afterwards; the Line array is left in place.
        ''' </summary>
        Dim TotalLines As Integer
    End Structure

    ''' <summary>
    ''' ReplyWait grows by Timer1.Interval on each tick, so this limit is measured in tick intervals
    ''' rather than on a clock.
    ''' </summary>
    Const REPLY_TIMEOUT As Integer = 3000 ' milliseconds
    ''' <summary>
    ''' The reply parsers (ParseFrequencies, ParseRepeaterTable, ParseRPRresponse) read this
    ''' structure, so they only see the right data while Timer1_Tick is handling that command's
    ''' reply.
    ''' </summary>
    Public NewComms As ReplyLines
    ''' <summary>
    ''' Each entry is a two-element array: the trimmed command name, then the trimmed value text,
    ''' which may be empty.
    ''' </summary>
    Private CommandQueue As New Queue(Of String())
    ''' <summary>
    ''' Holds the name of the command waiting for a reply. An empty string means the link is free
    ''' and the next queued command can be sent.
    ''' </summary>
    Private PendingCommand As String = ""
    ''' <summary>
    ''' Collects everything received since the last command was sent, because one reply can arrive
    ''' over several ticks.
    ''' </summary>
    Private ReplyText As String = ""
    Private ReplyWait As Integer = 0
    ''' <summary>
    ''' Counts the commands queued since the queue last emptied. The progress bar uses it as its
    ''' total.
    ''' </summary>
    Private QueuedTotal As Integer = 0
    ''' <summary>
    ''' Stops Timer1_Tick from running again while an earlier tick is still busy, for example while
    ''' DiscoverRadio is probing ports.
    ''' </summary>
    Private InTick As Boolean = False

#Region "Start-up and model windows"

    ''' <summary>
    ''' The lists are filled before LoadConfig and PositionCombo, so the saved port and baud can be
    ''' selected. The timer starts last, so no tick runs before setup is done.
    ''' </summary>
    Private Sub Manager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComPortList.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        COMBaudBox.Items.AddRange(New String() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        ModelNumBox.Items.AddRange(New String() {"Unknown", "RV-M7", "RV-M7-GX", "RV-M5", "RV-M3", "M7-PL"})
        ModelNumBox.SelectedIndex = 1
        LoadConfig(ConfigFile)
        Try
            PositionCombo(ComPortList, SerPortNum)
        Catch ex As Exception
            ' Runs when the saved port cannot be selected. The first listed port is used instead,
            ' and nothing is selected if the PC has no ports.
            If ComPortList.Items.Count > 0 Then ComPortList.SelectedIndex = 0
        End Try
        Try
            PositionCombo(COMBaudBox, SerBaud)
        Catch ex As Exception
            ' Index 3 is "9600" in the list above.
            COMBaudBox.SelectedIndex = 3
        End Try
        SetupFactoryObjects()
        NoFactorySettings()
        ClearUpdateChecks()
        Timer1.Start()
    End Sub

    ' Shows the tabs, groups, lists and ranges of the model and the view mode.
    Public Sub InitConfigWindows(ByVal Model As Integer)
        Dim Expert As Boolean = (ProgramOperation = viewMODES.EXPERT)
        ' Model 5 counts as both GX and PL, so it gets both tabs.
        Dim IsGX As Boolean = (Model = 2 Or Model = 5)
        Dim IsPL As Boolean = (Model = 5)

        ' Clamping after IsGX and IsPL are set does no harm, because an out-of-range value is
        ' neither 2 nor 5.
        If Model < 0 Or Model > UBound(ModelChannels) Then Model = 0
        ' An empty Serial1BaudList marks the first call, so later model changes do not add the
        ' items twice.
        If Serial1BaudList.Items.Count = 0 Then
            Serial1BaudList.Items.AddRange(New String() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
            ComParity.Items.AddRange(New String() {"None", "Even", "Odd"})
            OTABaudList.Items.AddRange(New String() {"1200", "2400", "4800", "9600", "19200"})
            IOModeCombo.Items.AddRange(New String() {"RS-232", "RS-485", "TTL"})
            GPSmode.Items.AddRange(New String() {"Off", "Position Reporting", "Reporting and Relay"})
            For Each L As CheckedListBox In New CheckedListBox() {In0List, In1List, In2List}
                L.Items.AddRange(New String() {"Input Off", "Normal", "Inverted", "Exclude"})
            Next
            RepeaterGrid.RowCount = 8
            StopBitsBox.Minimum = 1 : StopBitsBox.Maximum = 2
            NumDataBits.Minimum = 7 : NumDataBits.Maximum = 8
            GroupNum.Maximum = 255
            SerTimeout.Maximum = 9999
            MaxPacket.Minimum = 1 : MaxPacket.Maximum = 2048
            FrameTime.Minimum = 1 : FrameTime.Maximum = 3600
            TXrate.Maximum = 9999
            TrigDXbox.Maximum = 9999 : TrigSpeed.Maximum = 999 : ProxTrigger.Maximum = 9999
            SlotQty.Minimum = 1 : SlotQty.Maximum = 99
            SlotTimeBox.Maximum = 9999
        End If

        TotalChannels = ModelChannels(Model)
        ' Both channel spinners take their range from the selected model's channel count.
        ChannelNumber.Minimum = 1 : ChannelNumber.Maximum = TotalChannels
        TestChannel.Minimum = 1 : TestChannel.Maximum = TotalChannels
        ' Clearing the tree drops extra channel nodes when switching to a model with fewer
        ' channels. ShowFreqs runs after this.
        If FreqTree.Nodes.Count > TotalChannels Then FreqTree.Nodes.Clear()
        ShowFreqs()

        ' Tabs are rebuilt in a fixed order on every call: TabPage1 first, then the optional tabs,
        ' then InteractionTab.
        Interaction.TabPages.Clear()
        Interaction.TabPages.Add(TabPage1)
        If Expert Then Interaction.TabPages.Add(TabPage2)
        If IsGX Then Interaction.TabPages.Add(GXtab)
        If IsPL Then Interaction.TabPages.Add(PLtab)
        Interaction.TabPages.Add(InteractionTab)
        TabPage2.Enabled = Expert
        GXtab.Enabled = IsGX
        PLtab.Enabled = IsPL

        ' Basic view hides what only an expert sets.
        For Each C As Control In New Control() {AddrMask, AddrMaskLabel, StopBitsBox, StopBitsLabel, NumDataBits, DataBitsLabel, ComParity, ParityLabel, SerTimeout, SerTimeoutLabel, SerTimeoutUnits, HW_Flow_Control}
            C.Visible = Expert
        Next
        BasicToolStripMenuItem.Checked = Not Expert
        ExpertToolStripMenuItem.Checked = Expert
    End Sub

#End Region

#Region "Radio link"

    ' Queue a command; Value is a number, empty for a query, or text that may end in Chr(13).
    Public Sub PutInCommandQueue(ByVal Command As String, ByVal Value As Object)
        ' VB Trim removes only spaces, so a trailing Chr(13) in Value survives and Timer1_Tick
        ' does not add a second one. Str's leading space on numbers is removed.
        CommandQueue.Enqueue(New String() {Trim(Command), Trim(CStr(Value))})
        QueuedTotal += 1
    End Sub

    Public Sub FlushQueue()
        ' A reply still arriving for the dropped command is not parsed, because PendingCommand is
        ' empty. ReplyText is cleared when the next command is sent.
        CommandQueue.Clear()
        PendingCommand = ""
        QueuedTotal = 0
    End Sub

    ' Query every setting that the model has.
    Public Sub ReadAllSettings(ByVal Model As Integer)
        Dim C As String
        ' Each query is queued with an empty value, so it goes out as the bare name followed by a
        ' carriage return.
        For Each C In New String() {"MODEL", "ATVR", "ATSL", "BAND", "ATRT", "STAT3", "ATMY", "ATDT", "ATMK", "ATGP", "ATBC", _
                                    "ATBD", "ATNB", "ATNS", "ATND", "ATCH", "ATR3", "ATR2", "ATIO", "ATL", "ATRV", "ATPO", "ATTT", "ATSM", _
                                    "ATXR", "ATX", "ATF", "ATBW", "ATHP"}
            PutInCommandQueue(C, "")
        Next
        ' The OTA protocol types get the extra position, TDMA and trigger queries. Only CSMA also
        ' gets MANDOWN.
        If Model = ProtocolTypes.TDMA_OTA_PROTOCOL Or Model = ProtocolTypes.CSMA_OTA_PROTOCOL Then
            For Each C In New String() {"GPS", "PREFIX", "NMEAOUT", "NMEARATE", "TDMATIME", "TXRATE", "IDLERATE", "SLOTTIME", "SLOTQTY", "SLOTNUM", "DATAMUTE", _
                                        "TRIGDX", "TRIGSPEED", "PROX", "TRIGBITS", "TRIGEX", "TRIGPOL", "KEYPHRASE"}
                PutInCommandQueue(C, "")
            Next
        End If
        If Model = ProtocolTypes.CSMA_OTA_PROTOCOL Then PutInCommandQueue("MANDOWN", "")
    End Sub

    Private Sub SendToRadio(ByVal S As String)
        ' Every outgoing character is echoed to the TX viewer before the port write.
        For Each c As Char In S
            SerialViewer.UpdateTXviewer(c, AscW(c))
        Next
        SerialPort1.Write(S)
    End Sub

    Private Function ReceiveFromRadio() As String
        Dim S As String = ""
        ' ReadExisting is called only when bytes are waiting; otherwise S stays empty.
        If SerialPort1.BytesToRead > 0 Then S = SerialPort1.ReadExisting()
        For Each c As Char In S
            SerialViewer.UpdateRXviewer(c, AscW(c))
            ' Only the low byte of each character is passed to WMX.
            If WMX.Visible Then WMX.InputWMXchars(CByte(AscW(c) And 255))
        Next
        If S.Length > 0 Then
            ' Carriage returns and NULs are removed only for the terminal display. The returned
            ' text keeps them, so reply parsing can still split on CR.
            TerminalWindow.AppendText(S.Replace(vbCr, "").Replace(Chr(0), ""))
            TerminalWindow.ScrollToCaret()
        End If
        Return S
    End Function

    ' Sends a query and waits for its answer; Nothing when the radio does not answer.
    Private Function AskRadio(ByVal Command As String) As String
        Dim S As String = ""
        Dim Waited As Integer
        SendToRadio(Command & vbCr)
        ' 51 polls of 20 ms each, about 1020 ms in total.
        For Waited = 0 To 1000 Step 20
            Threading.Thread.Sleep(20)
            S = S & ReceiveFromRadio()
            ' OK is only recognized after a line feed, so an OK on the very first line does not
            ' end the wait.
            If InStr(S, vbLf & "OK") > 0 Then Return Trim(Split(Replace(S, vbLf, ""), vbCr)(0))
        Next
        Return Nothing
    End Function

    Private Sub DiscoverRadio()
        Dim Ports As New List(Of String), Bauds As New List(Of String)
        Dim Answer As String

        ' The state is reset before probing. If no radio is found it stays IDLE, so the next tick
        ' does not start discovery again.
        ComState = CommStates.IDLE
        Connected2Radio = False
        ' With auto-detect, every listed port is tried at every listed baud. Otherwise only the
        ' selected pair is tried.
        If AutoDetect.Checked Then
            For Each P As Object In ComPortList.Items : Ports.Add(P) : Next
            For Each B As Object In COMBaudBox.Items : Bauds.Add(B) : Next
        Else
            Ports.Add(ComPortList.Text) : Bauds.Add(COMBaudBox.Text)
        End If
        For Each P As String In Ports
            For Each B As String In Bauds
                SatusTextTop.Text = "Looking for the radio on " & P & " at " & B & " baud"
                ' Refresh repaints at once, because this loop holds the UI thread.
                SatusTextTop.Refresh()
                Try
                    ' SerialPort refuses a PortName change while open, so the port is closed
                    ' first.
                    If SerialPort1.IsOpen Then SerialPort1.Close()
                    SerialPort1.PortName = P
                    SerialPort1.BaudRate = CInt(B)
                    SerialPort1.Open()
                    ' ATVR is the probe, and any answer to it is kept as the firmware version.
                    Answer = AskRadio("ATVR")
                    If Answer IsNot Nothing Then
                        ComPortList.Text = P : COMBaudBox.Text = B
                        FirmwareVersion = Answer
                        Connected2Radio = True
                        ComState = CommStates.OPERATING
                        SatusTextTop.Text = "Radio found on " & P & " at " & B & " baud"
                        ' Switching to OPERATING lets Timer1_Tick send these first queries from
                        ' the next tick onwards.
                        FlushQueue()
                        For Each C As String In New String() {"MODEL", "ATVR", "ATSL", "BAND"}
                            PutInCommandQueue(C, "")
                        Next
                        ' On success the port is left open for the rest of the session.
                        Exit Sub
                    End If
                    SerialPort1.Close()
                Catch ex As Exception
                    ' A port that fails to open, or fails while in use, is closed and the search
                    ' moves on.
                    If SerialPort1.IsOpen Then SerialPort1.Close()
                End Try
            Next
        Next
        SatusTextTop.Text = "No radio found on " & String.Join(", ", Ports.ToArray)
    End Sub

    ' Sends the queue one command at a time and hands each reply to ProcessACommand.
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick handles at most one reply, then sends at most one command.
        Dim Reply As String, Done As Boolean, Failed As Boolean
        If InTick Then Exit Sub
        InTick = True
        Try
            ' Discovery runs inside the tick and sets ComState itself, so it runs once per
            ' DiscoverButton press.
            If ComState = CommStates.DISCOVER Then DiscoverRadio()
            If SerialPort1.IsOpen Then
                DSRindicator.Checked = SerialPort1.DsrHolding
                CTSindicator.Checked = SerialPort1.CtsHolding
                CDindicator.Checked = SerialPort1.CDHolding
                ReplyText = ReplyText & ReceiveFromRadio()
                If PendingCommand <> "" Then
                    Dim Lines As New List(Of String)
                    ' Line feeds are turned into carriage returns, so CR LF, lone LF and lone CR
                    ' all split the text. For example, "12 450" CR LF "OK" gives Lines = {"12
                    ' 450"} and Done.
                    For Each L As String In Split(Replace(ReplyText, vbLf, vbCr), vbCr)
                        If Trim(L) = "OK" Then Done = True : Exit For
                        If Trim(L) = "ERROR" Then Done = True : Failed = True : Exit For
                        If Trim(L) <> "" Then Lines.Add(Trim(L))
                    Next
                    ' With an interval of 100 ms, for example, the 31st tick without OK or ERROR
                    ' goes past REPLY_TIMEOUT.
                    ReplyWait += Timer1.Interval
                    If Done Then
                        NewComms.Line = Lines.ToArray
                        NewComms.TotalLines = Lines.Count
                        Reply = String.Join(" ", NewComms.Line)
                        ' OrElse means ProcessACommand is not called after an ERROR reply. A False
                        ' result from it is logged in the same way.
                        If Failed OrElse Not ProcessACommand(ModelNumBox.SelectedIndex, PendingCommand, Reply) Then
                            Successful = False
                            ErrorLog = ErrorLog & PendingCommand & ": " & IIf(Failed, "ERROR", Reply) & vbCrLf
                        End If
                        ' The firmware version is updated from any ATVR reply, whatever
                        ' ProcessACommand returned.
                        If UCase(PendingCommand) = "ATVR" Then FirmwareVersion = Reply
                        NewComms.TotalLines = 0
                        PendingCommand = ""
                    ElseIf ReplyWait > REPLY_TIMEOUT Then
                        Successful = False
                        ErrorLog = ErrorLog & PendingCommand & ": no reply" & vbCrLf
                        SatusTextTop.Text = "No reply to " & PendingCommand
                        PendingCommand = ""
                    End If
                End If
                ' Commands are only sent while OPERATING, so queued commands wait during IDLE and
                ' DISCOVER.
                If PendingCommand = "" And CommandQueue.Count > 0 And ComState = CommStates.OPERATING Then
                    Dim Cmd() As String = CommandQueue.Dequeue()
                    Dim Line As String = Cmd(0)
                    ' The value follows a single space. For example, ("ATMY", "1A2B") becomes
                    ' "ATMY 1A2B" CR, and a query becomes just the name and CR.
                    If Cmd(1) <> "" Then Line = Line & " " & Cmd(1)
                    If Not Line.EndsWith(vbCr) Then Line = Line & vbCr
                    ' Only the name is kept, not the value, so ProcessACommand sees just the name.
                    PendingCommand = Cmd(0)
                    ' Text received before this send is thrown away, so the next parse only sees
                    ' this command's reply.
                    ReplyText = "" : ReplyWait = 0
                    SendToRadio(Line)
                End If
            End If
            QueueSize.Text = CommandQueue.Count.ToString
            ' Math.Max keeps the Maximum at least 1. For example, with 10 commands queued and 4
            ' left, the bar shows 6 of 10.
            ProgressBar2.Maximum = Math.Max(QueuedTotal, 1)
            ProgressBar2.Value = Math.Min(QueuedTotal - CommandQueue.Count, ProgressBar2.Maximum)
            ' Runs on every idle tick, but CurrentOperation is reset to 0 after the first pass, so
            ' the final status is set only once.
            If PendingCommand = "" And CommandQueue.Count = 0 Then
                QueuedTotal = 0
                Select Case CurrentOperation
                    Case 1, 2
                        SatusTextTop.Text = IIf(Successful, "Store complete.", "Store finished with errors.")
                    Case 3
                        SatusTextTop.Text = IIf(Successful, "Read complete.", "Read finished with errors.")
                    ' Operation 5 disconnects only after every queued command has been answered or
                    ' has timed out.
                    Case 5
                        If SerialPort1.IsOpen Then SerialPort1.Close()
                        Connected2Radio = False
                        ComState = CommStates.IDLE
                        SatusTextTop.Text = "Disconnected."
                End Select
                CurrentOperation = 0
            End If
            RadioStatus.Text = IIf(Connected2Radio, "Connected", "Not Connected")
            RadioStatus.ForeColor = IIf(Connected2Radio, Color.Green, Color.Red)
        Catch ex As Exception
            ' Any exception is logged as a failure. Because the Catch swallows it, InTick is still
            ' cleared below.
            Successful = False
            ErrorLog = ErrorLog & ex.Message & vbCrLf
        End Try
        InTick = False
    End Sub

    Private Sub DiscoverButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscoverButton.Click
        TerminalWindow.Clear()
        FlushQueue()
        ' The next tick sees DISCOVER and runs DiscoverRadio.
        ComState = CommStates.DISCOVER
    End Sub

    Private Sub ApplyPCBaud(ByVal sender As Object, ByVal e As System.EventArgs) Handles COMBaudBox.SelectedIndexChanged, COMBaudBox.MouseClick
        ' The baud change applies at once, even to an open port. IsNumeric skips text that is not
        ' a number.
        If IsNumeric(COMBaudBox.Text) Then SerialPort1.BaudRate = CInt(COMBaudBox.Text)
    End Sub

    Private Sub TerminalWindow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TerminalWindow.KeyPress
        ' Keystrokes go straight to the port, outside the queue. With no PendingCommand set, any
        ' reply to them is shown but not parsed.
        If SerialPort1.IsOpen Then SendToRadio(e.KeyChar)
    End Sub

    ' What is typed goes at the end, after the radio's replies.
    Private Sub TerminalWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TerminalWindow.KeyDown
        TerminalWindow.SelectionStart = TerminalWindow.TextLength
    End Sub

#End Region

#Region "Replies"

    ' ATF: one line a channel, "channel rx tx".
    Public Sub ParseFrequencies()
        Dim N As Integer
        For Each L As String In NewComms.Line
            ' Val gives 0 for a first word that is not a number, so such lines and out-of-range
            ' channels are skipped. For example, "3 450.125 455.125" sets channel 3.
            N = Val(GetWordInString(L, 1))
            If N >= 1 And N <= MAX_CHANNELS Then
                RXfrequency(N).Parameter = GetWordInString(L, 2) : RXfrequency(N).ReadIn = True
                TXfrequency(N).Parameter = GetWordInString(L, 3) : TXfrequency(N).ReadIn = True
            End If
        Next
    End Sub

    ' One repeater entry, "accept mask accept mask", back into the IDs of grid row N.
    Public Sub ParseRepeaterEntry(ByVal N As Integer, ByVal S As String)
        ' For each of the four digits, a mask digit of "0" or a missing digit gives "*"; otherwise
        ' the accept digit is copied. For example, accept "1234" with mask "FF00" gives "12**".
        Dim Col As Integer, i As Integer, ID As String, Accept As String, Mask As String
        ' Column 0 takes words 1 and 2, and column 1 takes words 3 and 4.
        For Col = 0 To 1
            Accept = GetWordInString(S, Col * 2 + 1)
            Mask = GetWordInString(S, Col * 2 + 2)
            ID = ""
            For i = 1 To 4
                If Mid(Mask, i, 1) = "0" Or Mid(Mask, i, 1) = "" Then ID = ID & "*" Else ID = ID & Mid(Accept, i, 1)
            Next
            ' N is 1-based, so entry N fills grid row N-1.
            RepeaterGrid.Item(Col, N - 1).Value = ID
        Next
    End Sub

    ' ATX: the whole table, one line an entry, "n accept mask accept mask".
    Public Sub ParseRepeaterTable()
        Dim L As String
        For Each L In NewComms.Line
            ' For example, "2 1234 FF00 0000 0000" passes N = 2 and the text after the entry
            ' number.
            ParseRepeaterEntry(Val(GetWordInString(L, 1)), Trim(Mid(Trim(L), Len(GetWordInString(L, 1)) + 1)))
        Next
    End Sub

    ' PING: the pinged unit's answer, "RPR id level".
    Public Sub ParseRPRresponse(ByRef P As Integer, ByRef Line As String)
        ' The first RPR line wins. P and Line are returned through ByRef.
        For Each L As String In NewComms.Line
            If UCase(GetWordInString(L, 1)) = "RPR" Then
                P = Val(GetWordInString(L, 2))
                Line = GetWordInString(L, 3)
                Exit Sub
            End If
        Next
        ' Raises error 5 when no RPR line is present, so the caller must be ready to catch it.
        Err.Raise(5, , "No answer from the pinged unit")
    End Sub

#End Region

#Region "Menus and labels"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The configuration is saved before the form closes.
        SaveConfig(ConfigFile)
        Me.Close()
    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click
    End Sub

    Private Sub AdvancedLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvancedLabel.Click
    End Sub

    Private Sub Label6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.Click
    End Sub

    Private Sub Label8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.Click
    End Sub

    Private Sub KeyPhrase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyPhrase.TextChanged
        ' Marks the key phrase group as changed, so it is included in the next store.
        Update7.Checked = True
    End Sub

#End Region

End Class
