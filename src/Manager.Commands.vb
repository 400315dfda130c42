' Turns replies read back from a radio into form state, and drives the form's read, write and
' connect buttons. ProcessACommand takes one command name and its reply text, normalises the reply
' into a numeric value, a first-digit value and a boolean, then updates the matching controls and
' per-channel arrays. Trigger replies build up TriggerBits in steps, which ShowTrigBitInfo then
' shows in three checked lists. Editing a control ticks an UpdateN box, and WriteButton_Click runs
' the Store routine for each ticked box and clears it. ReadButton_Click clears those boxes before
' ReadAllSettings, and ChannelNumber sets which slot of the frequency arrays a reply fills.
Partial Public Class Manager
  Inherits System.Windows.Forms.Form

  Public Function ProcessACommand(ByVal TheModelNumber As Integer, ByVal Cmd As String, ByVal ParmS As String) As Boolean
    ' Any runtime error in parsing or in setting a control jumps to BadTest and returns False, but
    ' controls already changed keep their new values.
    On Error GoTo BadTest
    Dim NumyVal As Integer
    Dim Numy As Integer
    Dim BoolVal As Boolean
    Dim Pos As Integer
    Dim i As Integer
    Dim P As Integer
    Dim Line As String

    ' The result stays True unless an error occurs, including for command names that match no
    ' Case.
    ProcessACommand = True
    Cmd = UCase(Trim(Cmd))
    ParmS = Trim(ParmS)

    ' Val reads the leading number, so "1" and "01" give True, while "0", "" or "2" give False.
    If Val(ParmS) = 1 Then BoolVal = True Else BoolVal = False
    Pos = 0
    ' Parse the string for easy access to things.
    ' It is worth remembering that Some Strings actually have a valid "0"
    ' in the response!
    If Len(ParmS) > 0 Then
      ' A non-numeric reply such as "A5" gives NumyVal 0. A decimal such as "2.6" is rounded to 3
      ' when stored in the Integer.
      If (IsNumeric(ParmS)) Then
        NumyVal = Val(ParmS)
      Else
        NumyVal = 0
      End If
      ' Pos is only ever the reply length, so "Pos > 0" means a reply was received. This lets a
      ' reply of "0" still update a control.
      Pos = Len(ParmS)
      ' Numy holds the first character's digit value, so "1 ABC" gives 1. ATX uses it as the entry
      ' number.
      Numy = Val(Mid(ParmS, 1, 1))
    Else
      NumyVal = 0 : Numy = 0 : Pos = 0
    End If
    Select Case Cmd
      Case "MODEL"
        ParmS = UCase(Trim(ParmS))
        ' The checks run in this order, so a later match overrides an earlier one. "RV-M7-GX"
        ' first sets 1 from "RV-M7" and then 2. If nothing matches, the caller's value stays,
        ' because TheModelNumber is ByVal.
        If (InStr(ParmS, "RV-M7")) > 0 Then TheModelNumber = 1
        If (InStr(ParmS, "M7-PL")) > 0 Then TheModelNumber = 5
        If (InStr(ParmS, "RV-M7-GX")) > 0 Then TheModelNumber = 2
        If (InStr(ParmS, "RV-M5")) > 0 Then TheModelNumber = 3
        If (InStr(ParmS, "RV-M3")) > 0 Then TheModelNumber = 4
        ' Setting SelectedIndex to a new value also raises ModelNumBox_SelectedIndexChanged, which
        ' resets the model and firmware fields.
        ModelNumBox.SelectedIndex = TheModelNumber
        InitConfigWindows(ModelNumBox.SelectedIndex)
      Case "BAND"
        If (Pos > 0) Then
          BandBox.Enabled = True
          BandBox.Visible = True
          BandLabel.Enabled = True
          BandLabel.Visible = True
          ' Words 1 to 3 of the reply are the band name, the lower bound and the upper bound. A
          ' reply like "X 450 470" shows "Band: 450MHz - 470MHz". A non-numeric bound makes
          ' Convert.ToSingle throw and ends at BadTest.
          BandBox.Text = GetWordInString(ParmS, 1)
          LowerFreq = Convert.ToSingle(GetWordInString(ParmS, 2))
          UpperFreq = Convert.ToSingle(GetWordInString(ParmS, 3))
          FreqRangeText.Text = "Band: " & LowerFreq.ToString & "MHz - " & UpperFreq.ToString & "MHz"
          FreqRangeText.ForeColor = System.Drawing.Color.Black
          BandFreqLabel.Enabled = True
          BandFreqLabel.Visible = True
          BandFreqLabel.Text = LowerFreq.ToString & "-" & UpperFreq.ToString
        Else
          BandBox.Enabled = False
          BandLabel.Enabled = False
          BandFreqLabel.Visible = False
        End If
      Case "PING"
        P = 0 : Line = ""
        ParseRPRresponse(P, Line)
        PingResult.Visible = True
        ' The text shows whatever P and Line hold once ParseRPRresponse has returned.
        PingResult.Text = "OK. From " & P.ToString & " (" & Line & "dBm)"
      Case "ATRT"
        If Pos > 0 Then
          RadioTypeBox.Text = ParmS : CurrentRadioType = NumyVal
        Else
          RadioTypeBox.Text = "??" : CurrentRadioType = -1
        End If
      Case "ATSL"
        If Pos > 0 Then
          SerialBox.Text = ParmS
        Else
          SerialBox.Text = "??"
        End If
      Case "ATBW"
        If Pos > 0 Then
          DisplayIF(ParmS)
          ' The bandwidth is stored against the current ChannelNumber, so the channel must be
          ' selected before this reply arrives.
          IFbandwidth(ChannelNumber.Value).Parameter = ParmS
          IFbox.Enabled = True
          IFbox.Visible = True
        Else
          DisplayIF("")
          IFbox.Enabled = False
        End If
      Case "ATSM"
        If (NumyVal = 0) Then SM0.Checked = True
        If (NumyVal = 1) Then SM1.Checked = True
        If (NumyVal = 2) Then SM2.Checked = True
        If (NumyVal = 4) Then SM4.Checked = True
      Case "ATVR"
        If Pos > 0 Then
          VersionBox.Text = ParmS
        Else
          VersionBox.Text = ""
        End If
      Case "ATHP"
        If Pos > 0 Then
          ' Changing the value raises ChannelNumber_ValueChanged, which expands that channel's
          ' tree node and ticks Update1. A value outside the control's range throws and ends at
          ' BadTest.
          ChannelNumber.Value = NumyVal
        Else
          ChannelNumber.Value = -1
        End If
      Case "ATBD"
        ' An index past the list, or an empty reply, falls back to the first baud rate.
        If (NumyVal < Serial1BaudList.Items.Count And Pos > 0) Then
          Serial1BaudList.SelectedIndex = NumyVal
        Else
          Serial1BaudList.SelectedIndex = 0
        End If
      Case "ATR2"
        If NumyVal < OTABaudList.Items.Count And Pos > 0 Then
          OTABaudList.SelectedIndex = NumyVal
        End If
      Case "ATBC"
        If Pos > 0 Then
          BCLcheck.Checked = BoolVal
        End If
      Case "ATCH"
        If Pos > 0 Then
          HW_Flow_Control.Checked = BoolVal
        End If
      Case "ATNS"
        If Pos > 0 Then
          StopBitsBox.Value = NumyVal
        End If
      Case "ATND"
        If Pos > 0 And NumyVal >= NumDataBits.Minimum And NumyVal <= NumDataBits.Maximum Then
          NumDataBits.Value = NumyVal
        End If
      Case "ATGP"
        If Pos > 0 Then
          GroupNum.Value = NumyVal
        End If
      Case "ATNB"
        If Pos > 0 Then
          If NumyVal <= ComParity.Items.Count Then ComParity.SelectedIndex = NumyVal
        End If
      Case "ATF"
        If Pos > 0 Then ParseFrequencies()
        ShowFreqs()
      Case "ATFR"
        If Pos > 0 Then
          ' The entry is marked as read from the radio and not changed by the user. It goes into
          ' the slot of the current ChannelNumber, so ATHP has to be handled first for the right
          ' channel.
          RXfrequency(ChannelNumber.Value).ReadIn = True
          RXfrequency(ChannelNumber.Value).Changed = False
          RXfrequency(ChannelNumber.Value).UserSet = False
          RXfrequency(ChannelNumber.Value).Parameter = Trim(ParmS)
          LastRXfreq = NumyVal
          ShowFreqs()
        End If
      Case "ATFT"
        If Pos > 0 Then
          TXfrequency(ChannelNumber.Value).ReadIn = True
          TXfrequency(ChannelNumber.Value).Changed = False
          TXfrequency(ChannelNumber.Value).UserSet = False
          TXfrequency(ChannelNumber.Value).Parameter = Trim(ParmS)
          ShowFreqs()
        End If
      Case "ATMY"
        If Pos > 0 Then
          MyIDBox.Text = ParmS
          UnitIdText.Text = MyIDBox.Text
        End If
      Case "SLOTNUM"
        If (Pos > 0 And NumyVal > 0 And NumyVal <= 9999) Then
          SlotNumber.Value = NumyVal
        End If
      Case "SLOTQTY"
        If (Pos > 0 And NumyVal > 0 And NumyVal <= 99) Then
          SlotQty.Value = NumyVal
        End If
      Case "ATDT"
        If Pos > 0 Then
          TOIDbox.Text = ParmS
        End If
      Case "ATMK"
        If Pos > 0 Then
          AddrMask.Text = MakeMask(ParmS)
        End If
      Case "TOID"
        If Pos > 0 Then
          TOIDbox.Text = ParmS
        End If
      Case "ATX"
        ' The reply's first character was already read into Numy. It is stripped here so that
        ' ParseRepeaterEntry gets only the entry text. For example, "1 ABC" becomes entry 1 with
        ' text "ABC".
        If Pos > 0 And NewComms.TotalLines < 2 Then
          ParmS = Microsoft.VisualBasic.Right(ParmS, Len(ParmS) - 1) : ' get rid of the first char
          ParmS = Trim(ParmS) : ' and make sure of spaces.
          ParseRepeaterEntry(Numy, ParmS)
          ' we can DO this with a single command since one line
          ' of text has all the workings in it. This changes
          ' stuff alot on the RV.
        Else
          ParseRepeaterTable()
          ' This command returns a window of text that we need
          ' to parse.
        End If
      Case "ATX1"
        If Pos > 0 Then
          ParseRepeaterEntry(1, ParmS)
        End If
      Case "ATX2"
        If Pos > 0 Then
          ParseRepeaterEntry(2, ParmS)
        End If
      Case "ATIO"
        If (NumyVal <= (IOModeCombo.Items.Count - 1)) And Pos > 0 Then
          IOModeCombo.SelectedIndex = NumyVal
        End If
      Case "ATXR"
        If Pos > 0 Then
          RepeatEnable.Checked = BoolVal
        End If
      Case "ATL"
        If Pos > 0 Then
          ' The two buttons always take opposite states. A reply of "1" checks LEDsOFF and
          ' unchecks LEDsButton.
          LEDsButton.Checked = Not BoolVal
        End If
        If Pos > 0 Then
          LEDsOFF.Checked = BoolVal
        End If
      Case "ATPO"
        If Pos > 0 And NumyVal >= PowerOutputSetting.Minimum And NumyVal <= PowerOutputSetting.Maximum Then
          PowerOutputSetting.Value = NumyVal
        End If
      Case "ATR3"
        If Pos > 0 Then
          SerTimeout.Value = NumyVal
        End If
      Case "ATRV"
        If Pos > 0 Then
          ' The checkbox is the inverse of the reply, so "1" leaves remote access unchecked.
          RemoteAccessCheck.Checked = Not BoolVal
        End If
      Case "NMEAOUT"
        If Pos > 0 Then
          NMEAout.Checked = BoolVal
        End If
      Case "ATTT"
        If Pos > 0 Then
          MaxPacket.Value = NumyVal
        End If
      Case "STAT3"
        If Pos > 0 Then
          CompileDate.Text = ParmS
        End If
      Case "GPS"
        If (NumyVal <= GPSmode.Items.Count And Pos > 0) Then
          GPSmode.SelectedIndex = NumyVal
        End If
      Case "MANDOWN"
        If (Pos > 0) Then
          ManDownTimer.Value = NumyVal
        Else
          ManDownTimer.Value = 0
        End If
      Case "SLOTTIME"
        If (Pos > 0 And NumyVal >= SlotTimeBox.Minimum And NumyVal <= SlotTimeBox.Maximum) Then
          SlotTimeBox.Value = NumyVal
        End If
      Case "NMEARATE"
        If (Pos > 0 And NumyVal >= NMEAinterval.Minimum And NumyVal <= NMEAinterval.Maximum) Then
          NMEAinterval.Value = NumyVal
        End If
      Case "DATAMUTE"
        If (Pos > 0) Then
          DataMute.Checked = BoolVal
        End If
      Case "TDMATIME"
        If Pos > 0 Then
          FrameTime.Value = NumyVal
        End If
      Case "TXRATE"
        If Pos > 0 Then
          PositionUpDown(TXrate, NumyVal)
        End If
      Case "ATSV"
        If Pos > 0 Then
          ' Only a non-empty reply to ATSV clears the connected flag.
          Connected2Radio = False
        End If
      Case "PREFIX"
        If Pos > 0 Then
          WPLPrefix.Text = ParmS
        End If
      Case "IDLERATE"
        If (Pos > 0) Then
          IdleRate.Value = NumyVal
        End If
      Case "TRIGDX"
        If Pos > 0 Then
          TrigDXbox.Value = NumyVal
        End If
      Case "TRIGSPEED"
        If Pos > 0 Then
          TrigSpeed.Value = NumyVal
        End If
      Case "PROX"
        If Pos > 0 Then
          ProxTrigger.Value = NumyVal
        End If
      Case "TRIGBITS"
        If (Pos > 0) Then
          ' Each bit of the mask gives one input's base state. NumyVal 5 (binary 101) sets inputs
          ' 0 and 2 to 1 and input 1 to 0. TRIGEX and TRIGPOL only change entries that are not
          ' zero, so TRIGBITS must be handled before them.
          For i = 0 To NumOfTrigBits - 1
            If (2 ^ i) And NumyVal Then
              TriggerBits(i) = 1 ' normal state
            Else
              TriggerBits(i) = 0 ' triggered state (inverted to avoid floating pin problems!)
            End If
          Next
          ShowTrigBitInfo()
        End If
      Case "TRIGEX"
        If (Pos > 0) Then
          For i = 0 To NumOfTrigBits - 1
            ' A set mask bit moves an input already in state 1 or 2 to state 3. If TRIGEX and
            ' TRIGPOL both name the same input, whichever is handled last wins.
            If ((2 ^ i) And NumyVal) > 0 Then
              If (TriggerBits(i) = 0) Then
                ' DO NOTHING - imagine a high/low/exclude trigger.
              Else
                TriggerBits(i) = 3 ' exclude
              End If
            End If
          Next
          ShowTrigBitInfo()
        End If
      Case "KEYPHRASE"
        ' A one-character reply counts as no key and turns encryption off. A longer key ticks
        ' Update7, so the next write sends the phrase again.
        If Pos > 1 Then
          EncryptionCheck.Checked = True
          KeyPhrase.Text = ParmS
          Update7.Checked = True
        Else
          EncryptionCheck.Checked = False
          KeyPhrase.Text = ""
        End If
      Case "TRIGPOL"
        If (Pos > 0) Then
          For i = 0 To NumOfTrigBits - 1
            If ((2 ^ i) And NumyVal) > 0 Then
              If (TriggerBits(i) = 0) Then
                ' do nothing - exclude trigger.
              Else
                TriggerBits(i) = 2 ' complement
              End If
            End If
          Next
          ShowTrigBitInfo()
        End If
      Case "ATR9"
        ' These calibration controls are enabled even when the reply is empty, in which case they
        ' keep their previous value.
        If Pos > 0 Then Balance.Value = NumyVal
        Balance.Enabled = True
      Case "ATRL"
        If Pos > 0 Then LowBalance.Value = NumyVal
        LowBalance.Enabled = True
      Case "ATRH"
        If Pos > 0 Then HighBalance.Value = NumyVal
        HighBalance.Enabled = True
      Case "AT$P"
        If Pos > 0 Then PowerCalibration.Value = NumyVal
        PowerCalibration.Enabled = True
      Case "ATR0"
        If Pos > 0 Then modulation.Value = NumyVal
        modulation.Enabled = True
      Case "ATRA"
        If Pos > 0 Then CarrierDetectThreshold.Value = NumyVal
        CarrierDetectThreshold.Enabled = True
      Case "ATR8"
        If Pos > 0 Then FreqOffset.Value = NumyVal
        FreqOffset.Enabled = True
      Case "ATRQ"
        If Pos > 0 Then
          RSSIval.Text = ParmS
          RSSIval.Tag = True
          RSSIval.Enabled = True
        End If
      Case "CALVALUE"
        ' A row is added even when the reply is empty.
        DefaultValues.AddDefaultValueRow(ParmS)
    End Select
    Exit Function
BadTest:
    ProcessACommand = False

  End Function

  ''' <summary>
  ''' Shows each input's TriggerBits state, 0 to 3, as the one checked item in its list, so each
  ''' list's item order must match those state codes.
  ''' </summary>
  Public Sub ShowTrigBitInfo()
    Dim i As Integer

    ' The loop bound comes from In0List, so In1List and In2List need at least as many items.
    For i = 0 To In0List.Items.Count - 1
      In0List.SetItemChecked(i, False)
      In1List.SetItemChecked(i, False)
      In2List.SetItemChecked(i, False)
    Next

    If TriggerBits(0) <= In0List.Items.Count Then In0List.SetItemChecked(TriggerBits(0), True)
    If TriggerBits(1) <= In1List.Items.Count Then In1List.SetItemChecked(TriggerBits(1), True)
    If TriggerBits(2) <= In2List.Items.Count Then In2List.SetItemChecked(TriggerBits(2), True)

  End Sub

  ''' <summary>
  ''' The match ignores case. Any other value, including "", disables both buttons and leaves
  ''' whichever was checked before unchanged.
  ''' </summary>
  Private Sub DisplayIF(ByVal P As String)

    Select Case P.ToUpper
      Case "W"
        WideButton.Checked = True
        WideButton.Enabled = True
        NarrowButton.Enabled = True
      Case "N"
        NarrowButton.Checked = True
        WideButton.Enabled = True
        NarrowButton.Enabled = True
      Case Else
        WideButton.Enabled = False
        NarrowButton.Enabled = False
    End Select

  End Sub

  ''' <summary>
  ''' Acts as a toggle based on whether the serial port is open. When it is open, EXIT is queued
  ''' after FlushQueue and the form marks itself disconnected. When it is closed, it moves ComState
  ''' to DISCOVER.
  ''' </summary>
  Private Sub ConnectionButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnLineButton.Click

    TerminalWindow.Clear()
    FlushQueue()
    If (SerialPort1.IsOpen) Then
      PutInCommandQueue("EXIT", "")
      ' Ethernet radios does not have an EXIT command so have to deal with it
      ' by making the window go away.
      Connected2Radio = False
      CurrentOperation = 5
    Else
      ComState = CommStates.DISCOVER

    End If
  End Sub

  Private Sub TabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Click

  End Sub

  ''' <summary>
  ''' Each ticked Update box runs its Store routine and is cleared. Update1, 2, 3 and 9 run even if
  ''' disabled, while the others also need Enabled. CurrentOperation ends as the value of the last
  ''' group that ran: with Update2 and Update5 ticked it goes 2, then 1, so it ends at 1.
  ''' </summary>
  Private Sub WriteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteButton.Click
    Dim AllIsDone As Boolean
    Dim UsingOldRadio As Boolean

    AllIsDone = False
    ErrorLog = ""
    UsingOldRadio = False
    TerminalWindow.Clear()
    Successful = True
    CurrentOperation = 1
    If Update1.Checked Then
      CurrentOperation = 1
      StoreFrequencies(False)
      Update1.Checked = False
      AllIsDone = True
    End If
    If Update2.Checked Then
      Update2.Checked = False
      StoreRadioSettings()
      CurrentOperation = 2
      AllIsDone = True
      ' Any of groups 2 to 4 sent to firmware older than B16 makes one ATSV get queued, after all
      ' the store commands.
      If VersionIsAtLeast("B16") = False Then UsingOldRadio = True
    End If
    If (Update3.Checked) Then
      Update3.Checked = False
      StoreSerialSettings()
      CurrentOperation = 2
      AllIsDone = True
      If VersionIsAtLeast("B16") = False Then UsingOldRadio = True
    End If
    If (Update4.Checked And Update4.Enabled) Then
      Update4.Checked = False
      StoreAdvancedSettings()
      CurrentOperation = 2
      AllIsDone = True
      If VersionIsAtLeast("B16") = False Then UsingOldRadio = True
    End If
    If (Update10.Checked And Update10.Enabled) Then
      Update10.Checked = False
      StoreGPSmodeSetting()
      CurrentOperation = 1
      AllIsDone = True
    End If
    If (Update5.Checked And Update5.Enabled) Then
      Update5.Checked = False
      StoreGPSsettings()
      CurrentOperation = 1
      AllIsDone = True
    End If
    If (Update6.Checked And Update6.Enabled) Then
      Update6.Checked = False
      StoreTDMAsettings()
      CurrentOperation = 1
      AllIsDone = True
    End If
    If (Update7.Checked And Update7.Enabled) Then
      Update7.Checked = False
      StoreKeyphrase()
      CurrentOperation = 1
      AllIsDone = True
    End If
    If (Update8.Checked And Update8.Enabled) Then
      Update8.Checked = False
      StoreTrigSettings()
      CurrentOperation = 1
      AllIsDone = True
    End If
    If (Update9.Checked) Then
      Update9.Checked = False
      StoreRepeaterSettings()
      CurrentOperation = 1
      AllIsDone = True
    End If
    If (UpdatePL1.Checked And UpdatePL1.Enabled) Then
      StoreManDown()
      UpdatePL1.Checked = False
      CurrentOperation = 1
      AllIsDone = True
    End If
    ' CurrentOperation is reset to 0 so no operation is left pending when nothing was queued.
    If Not AllIsDone Then
      MsgBox("Nothing was selected for update. Click the UPDATE box or edit a parameter.")
      CurrentOperation = 0
    Else
      If UsingOldRadio Then PutInCommandQueue("ATSV", "")
    End If
  End Sub

  Private Sub MyIDBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyIDBox.KeyPress
    ' Any keystroke or leaving the box marks the radio settings group for the next write.
    Update2.Checked = True
  End Sub

  Private Sub MyIDBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyIDBox.Leave
    Update2.Checked = True
  End Sub

  Private Sub MyIDBox_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MyIDBox.MaskInputRejected
  End Sub

  Private Sub ReadButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadButton.Click
    Successful = True
    ErrorLog = ""
    TerminalWindow.Clear()
    ' The Update boxes are cleared first so the read starts with no pending writes. Replies
    ' handled during the read can still tick some of them again, for example through ChannelNumber
    ' or KEYPHRASE.
    ClearUpdateChecks()
    ReadAllSettings(ModelNumBox.SelectedIndex)
    CurrentOperation = 3
  End Sub

  Private Sub ChannelNumber_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChannelNumber.ValueChanged
    Dim ChannelNum As Integer

    ' Channel numbers start at 1 while tree nodes start at 0, so channel 3 expands Nodes(2). Every
    ' change, including one made by an ATHP reply, ticks Update1.
    If ChannelNumber.Value <= FreqTree.Nodes.Count Then
      FreqTree.CollapseAll()
      ChannelNum = ChannelNumber.Value - 1
      FreqTree.Nodes(ChannelNum).Expand()
    End If
    Update1.Checked = True

  End Sub

  Private Sub ModelNumBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelNumBox.SelectedIndexChanged
    InitConfigWindows(ModelNumBox.SelectedIndex)
    ' The model and firmware fields show "-" until the next read fills them for the newly chosen
    ' model.
    RadioModel = "-"
    FirmwareVersion = "-"
    DefaultValues.InitDefaultGrid()

  End Sub

  Private Sub OTABaudList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Update4.Checked = True
  End Sub

  ''' <summary>
  ''' UpdatePL1 is cleared along with Update1 to Update10, so every group WriteButton_Click checks
  ''' is left unticked.
  ''' </summary>
  Public Sub ClearUpdateChecks()
    Update1.Checked = False
    Update2.Checked = False
    Update3.Checked = False
    Update4.Checked = False
    Update5.Checked = False
    Update6.Checked = False
    Update7.Checked = False
    Update8.Checked = False
    Update9.Checked = False
    Update10.Checked = False
    UpdatePL1.Checked = False
  End Sub

  Private Sub TOIDbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TOIDbox.KeyPress
    Update2.Checked = True
  End Sub

  Private Sub TOIDbox_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles TOIDbox.MaskInputRejected
  End Sub

  Private Sub AddrMask_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AddrMask.KeyDown
  End Sub

  Private Sub AddrMask_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AddrMask.KeyPress
    ' Only permit hex digits, "*" and backspace to be entered.
    Dim CValue As Char
    Dim cc As String, i As Integer

    CValue = e.KeyChar
    ' Upper-casing lets lowercase a to f pass. InStr returns the match position, so any match
    ' counts as true. A key such as "g" is marked Handled and never reaches the box, while
    ' backspace, Chr(8), is let through and also ticks Update2.
    CValue = UCase(CValue)
    i = Asc(CValue)
    cc = "1234567890ABCDEF*"
    If InStr(cc, CValue) Or CValue = Chr(8) Then
      Update2.Checked = True
      ' we need to be able to accept the back up easily.
    Else
      e.Handled = True
    End If

  End Sub

End Class
