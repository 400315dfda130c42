' Binds the radio manager form's controls to the radio: button, slider and box handlers queue text
' commands through PutInCommandQueue or write to SerialPort1, and edits to configuration controls
' tick one of the UpdateN boxes for their group. Frequencies flow from the RXfrequency and
' TXfrequency arrays into FreqTree through ShowFreqs; UpdateTestSettings then copies them into the
' test labels and preset buttons, and TestChannel_ValueChanged sends the chosen channel to the
' radio. The factory sliders send only while the port is open, Connected2Radio is set, ComState is
' OPERATING and the user holds focus on them. Each of those writes clears ChangesSaved, and the
' ATSV button sets it again.
Imports System
Imports System.IO.Ports
Imports System.Text

Partial Public Class Manager
    Inherits System.Windows.Forms.Form


    Private Sub RepeatEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepeatEnable.CheckedChanged

        ' Enabling on a hidden grid fills both columns of every row with "****", so it holds no
        ' stale values. Either way the change ticks Update9.
        If RepeatEnable.Checked = True Then
            RepeaterGrid.Enabled = True
            RepeatCaption.Enabled = True
            If RepeaterGrid.Visible = False Then
                For Index = 1 To RepeaterGrid.RowCount
                    RepeaterGrid.Item(0, Index - 1).Value = "****"
                    RepeaterGrid.Item(1, Index - 1).Value = "****"
                Next
            End If
        Else
            RepeaterGrid.Enabled = False
            RepeatCaption.Enabled = False
            ' Deselecting the current cell stops the disabled grid from showing a highlighted
            ' cell.
            If RepeaterGrid.CurrentCell IsNot Nothing Then RepeaterGrid.CurrentCell.Selected = False
        End If
        Update9.Checked = True
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Builds the defaults path from the application folder, DataDirectory and the file name
        ' for the selected model, with ".rdat" appended. Str puts a leading space before a
        ' positive count, so 12 entries reads "Loading defaults.   12 entries.". The update ticks
        ' are then cleared, so the freshly loaded values are not marked as edited.
        SatusTextTop.Text = "Loading defaults.  " & Str(LoadProductConfig(My.Application.Info.DirectoryPath & DataDirectory & "\" & DefaultFileNames(ModelNumBox.SelectedIndex) & ".rdat")) & " entries."
        ClearUpdateChecks()
    End Sub

    Private Sub RepeaterGrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RepeaterGrid.CellContentClick

    End Sub

    Private Sub RepeaterGrid_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RepeaterGrid.CellLeave
        ' Each time a cell loses focus, the whole grid is normalised again, not just the cell that
        ' was left.
        ValidateRepeaterEntries()
    End Sub
    Private Sub RepeaterGrid_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RepeaterGrid.CellValueChanged
        Update9.Checked = True

    End Sub

    ''' <summary>
    ''' Pads every entry in both repeater columns to exactly four characters. A lone "*" first
    ''' becomes "****". Then "0000" is prefixed to the trimmed text and the last four characters are
    ''' kept, so "12" gives "0012", "12345" gives "2345", and an empty or Nothing cell gives "0000".
    ''' </summary>
    Public Sub ValidateRepeaterEntries()
        ' Commits any edit still in progress, so the value being typed is formatted along with the
        ' rest.
        RepeaterGrid.EndEdit()

        For Index = 1 To RepeaterGrid.RowCount


            If RepeaterGrid.Item(1, Index - 1).Value = "*" Then
                RepeaterGrid.Item(1, Index - 1).Value = "****"
            End If

            If RepeaterGrid.Item(0, Index - 1).Value = "*" Then
                RepeaterGrid.Item(0, Index - 1).Value = "****"
            End If

            ' Right of "0000" plus the text always yields four characters, because the padded
            ' string is at least four long.
            RepeaterGrid.Item(1, Index - 1).Value = Microsoft.VisualBasic.Right("0000" + Trim(CType(RepeaterGrid.Item(1, Index - 1).Value, String)), 4)
            RepeaterGrid.Item(0, Index - 1).Value = Microsoft.VisualBasic.Right("0000" + Trim(CType(RepeaterGrid.Item(0, Index - 1).Value, String)), 4)
        Next

    End Sub

    Private Sub Update9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update9.CheckedChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clearing the terminal and the command queue before queuing the status request leaves
        ' that request's reply as the only new traffic.
        TerminalWindow.Clear()
        FlushQueue()
        PutInCommandQueue("Stat 2", "")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TerminalWindow.Clear()
        FlushQueue()
        PutInCommandQueue("Stat 1", "")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TerminalWindow.Clear()
        FlushQueue()
        PutInCommandQueue("Stat", "")

    End Sub

    Private Sub GroupNum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupNum.ValueChanged
        Update2.Checked = True

    End Sub

    Private Sub ClearUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearUpdates.Click
        ClearUpdateChecks()
    End Sub

    Private Sub RepeaterGrid_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepeaterGrid.Leave
        ValidateRepeaterEntries()
    End Sub
    ''' <summary>
    ''' Creates or refreshes one FreqTree node per channel, 0 to TotalChannels - 1. Each node has an
    ''' RX child at position 0 and a TX child at position 1, read from the 1-based frequency arrays
    ''' (node 0 uses element 1). A child is unchecked only when its text actually changes, so the
    ''' check marks flag frequencies that have not changed since Update1 set them.
    ''' </summary>
    Public Sub ShowFreqs()
        Dim freq As String

        For index = 0 To TotalChannels - 1

            freq = "Channel " & Str(index + 1)

            ' Existing nodes are updated in place, and nodes past TotalChannels are left as they
            ' are.
            If index < FreqTree.Nodes.Count Then

                If FreqTree.Nodes.Item(index).Nodes.Item(0).Text <> RXfrequency(index + 1).Parameter Then

                    FreqTree.Nodes.Item(index).Nodes.Item(0).Text = RXfrequency(index + 1).Parameter
                    FreqTree.Nodes.Item(index).Nodes.Item(0).Checked = False
                End If


                If FreqTree.Nodes.Item(index).Nodes.Item(1).Text <> TXfrequency(index + 1).Parameter Then
                    FreqTree.Nodes.Item(index).Nodes.Item(1).Text = TXfrequency(index + 1).Parameter
                    FreqTree.Nodes.Item(index).Nodes.Item(1).Checked = False
                End If
            Else
                ' A new channel node gets image 0, its RX child image 1 and its TX child image 2.
                ' This is the layout that UpdateTestSettings and the other readers of
                ' Nodes.Item(n).Nodes.Item(0/1) rely on.
                FreqTree.Nodes.Add(freq)
                FreqTree.Nodes.Item(index).ImageIndex = 0
                FreqTree.Nodes.Item(index).SelectedImageIndex = 0

                FreqTree.Nodes.Item(index).Nodes.Add("RX")
                FreqTree.Nodes.Item(index).Nodes.Add("TX")

                FreqTree.Nodes.Item(index).Nodes.Item(0).Text = RXfrequency(index + 1).Parameter
                FreqTree.Nodes.Item(index).Nodes.Item(0).ImageIndex = 1
                FreqTree.Nodes.Item(index).Nodes.Item(0).SelectedImageIndex = 1
                FreqTree.Nodes.Item(index).Nodes.Item(0).Checked = False

                FreqTree.Nodes.Item(index).Nodes.Item(1).Text = TXfrequency(index + 1).Parameter
                FreqTree.Nodes.Item(index).Nodes.Item(1).ImageIndex = 2
                FreqTree.Nodes.Item(index).Nodes.Item(1).SelectedImageIndex = 2
                FreqTree.Nodes.Item(index).Nodes.Item(1).Checked = False

                ' Runs once per added node, so the tree ends collapsed with only the first channel
                ' open.
                FreqTree.CollapseAll()
                FreqTree.Nodes.Item(0).Expand()


            End If

        Next

    End Sub


    Private Sub TerminalWindow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalWindow.TextChanged

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub WPLPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles WPLPrefix.KeyPress
        Update5.Checked = True
    End Sub

    Private Sub WPLPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WPLPrefix.TextChanged
        Update5.Checked = True
    End Sub

    Private Sub EncryptionCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptionCheck.CheckedChanged
        If EncryptionCheck.Checked = True Then
            ' Checking the box fills KeyPhrase with a fixed phrase, and unchecking it sets "0".
            ' Both paths tick Update7.
            KeyPhrase.Text = "TORNETO"
        Else
            KeyPhrase.Text = "0"
        End If
        Update7.Checked = True

    End Sub

    Private Sub VersionBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionBox.TextChanged

    End Sub

    Private Sub InteractionTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractionTab.Click
        UpdateTestSettings()
    End Sub

    Private Sub InteractionTab_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractionTab.DoubleClick
        ' Only a Ctrl+double-click toggles the factory panel. FactoryFunctions is kept equal to
        ' the panel's visibility.
        If My.Computer.Keyboard.CtrlKeyDown Then
            If FactoryBox.Visible = True Then
                FactoryFunctions = False
                FactoryBox.Visible = False
            Else
                FactoryFunctions = True
                FactoryBox.Visible = True
            End If
        End If

    End Sub

    Private Sub Button3_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Each transmit button (ATTD with 1, 3, 7 or 8) sets RadioIsTransmitting and turns
        ' UnkeyButton red. While that flag is set, Button10 and Button11 send nothing.
        If SerialPort1.IsOpen Then
            PutInCommandQueue("ATTD", "1")
            RadioIsTransmitting = True
            UnkeyButton.BackColor = System.Drawing.Color.Red
        End If

    End Sub

    Private Sub CWbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CWbutton.Click
        If SerialPort1.IsOpen Then
            PutInCommandQueue("ATTD", "7")
            RadioIsTransmitting = True
            UnkeyButton.BackColor = System.Drawing.Color.Red
        End If

    End Sub

    Private Sub TXsquarebutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXsquarebutton.Click
        If SerialPort1.IsOpen Then
            PutInCommandQueue("ATTD", "3")
            RadioIsTransmitting = True
            UnkeyButton.BackColor = System.Drawing.Color.Red
        End If
    End Sub

    Private Sub UnkeyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnkeyButton.Click
        If SerialPort1.IsOpen Then
            ' The two carriage returns go straight to the port, not through the command queue, so
            ' they are not held behind queued commands. The unkey button then takes its normal
            ' colour back from TXsquarebutton.
            SerialPort1.Write(Chr(13))
            SerialPort1.Write(Chr(13))
            RadioIsTransmitting = False
            UnkeyButton.BackColor = TXsquarebutton.BackColor
        End If

    End Sub
    ''' <summary>
    ''' First makes TestChannel accept the same range as ChannelNumber, so a later value assignment
    ''' from a preset button stays within the allowed channels.
    ''' </summary>
    Public Sub UpdateTestSettings()
        Dim channel As Integer
        TestChannel.Minimum = ChannelNumber.Minimum
        TestChannel.Maximum = ChannelNumber.Maximum

        channel = CInt(TestChannel.Value)

        ' FreqTree positions are 0-based and channels are 1-based. For example, with three nodes,
        ' channel 3 reads node 2, and channel 4 shows "undefined".
        If FreqTree.Nodes.Count >= channel Then
            RXfreq.Text = "RX  " + FreqTree.Nodes.Item(channel - 1).Nodes.Item(0).Text
            TXfreq.Text = "TX  " + FreqTree.Nodes.Item(channel - 1).Nodes.Item(1).Text
        Else
            RXfreq.Text = "RX  undefined"
            TXfreq.Text = "TX  undefined"
        End If

        ' The preset buttons are labelled with the RX frequencies of channels 1 to 3 and 4 to 5. A
        ' set is labelled only when all of its nodes exist; otherwise its labels are blanked. Any
        ' exception here is swallowed, leaving the labels as they were.
        Try
            If FreqTree.Nodes.Count >= 3 Then
                LowButton.Text = FreqTree.Nodes.Item(0).Nodes.Item(0).Text
                MidButton.Text = FreqTree.Nodes.Item(1).Nodes.Item(0).Text
                UpperButton.Text = FreqTree.Nodes.Item(2).Nodes.Item(0).Text
            Else
                LowButton.Text = ""
                MidButton.Text = ""
                UpperButton.Text = ""
            End If

            If FreqTree.Nodes.Count >= 5 Then

                CH4button.Text = FreqTree.Nodes.Item(3).Nodes.Item(0).Text
                Ch5button.Text = FreqTree.Nodes.Item(4).Nodes.Item(0).Text
            Else
                CH4button.Text = ""
                Ch5button.Text = ""

            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub TestChannel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestChannel.ValueChanged
        Dim channel As Integer
        Dim freqstring As String
        Dim freqval As Single


        channel = CInt(TestChannel.Value)
        ' A channel outside 1 to 9 is treated as channel 1. Channels 6 to 9 leave every preset
        ' button white, because only 1 to 5 have a button.
        If channel < 1 Or channel >= 10 Then channel = 1

        LowButton.BackColor = System.Drawing.Color.White
        MidButton.BackColor = System.Drawing.Color.White
        UpperButton.BackColor = System.Drawing.Color.White
        CH4button.BackColor = System.Drawing.Color.White
        Ch5button.BackColor = System.Drawing.Color.White

        Select Case channel
            Case 1
                LowButton.BackColor = System.Drawing.Color.Azure
            Case 2
                MidButton.BackColor = System.Drawing.Color.Azure
            Case 3
                UpperButton.BackColor = System.Drawing.Color.Azure
            Case 4
                CH4button.BackColor = System.Drawing.Color.Azure
            Case 5
                Ch5button.BackColor = System.Drawing.Color.Azure
        End Select

        Try
            TerminalWindow.Text = ""

            UpdateTestSettings()
            ' TXfreq holds "TX  " plus the frequency, so Substring(3) drops "TX " and keeps a
            ' leading space. For example, "TX  450.125" gives " 450.125", which IsNumeric accepts.
            ' "TX  undefined" still queues the channel commands, but its text is not numeric, so
            ' the range colour is left unchanged.
            If TXfreq.Text.Length > 4 Then
                freqstring = TXfreq.Text.Substring(3)
                If SerialPort1.IsOpen Then
                    ' ATHP and then ATFX are queued with the channel number, only while the port
                    ' is open. The range check below runs whether or not the port is open.
                    PutInCommandQueue("ATHP", channel.ToString)
                    PutInCommandQueue("ATFX", channel.ToString)
                End If


                If (freqstring.Length >= 3 And IsNumeric(freqstring)) Then
                    freqval = System.Convert.ToSingle(freqstring)
                    ' An out-of-range TX frequency, below LowerFreq or above UpperFreq, turns the
                    ' range caption red; an in-range value turns it black.
                    If (freqval < LowerFreq Or freqval > UpperFreq) Then
                        FreqRangeText.ForeColor = System.Drawing.Color.Red
                    Else
                        FreqRangeText.ForeColor = System.Drawing.Color.Black
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Load the radio configuration if the button is pressed...
        TerminalWindow.Text = ""
        UpdateTestSettings()

        ' Queues reads for the same command names that the factory sliders write: ATR9 balance,
        ' ATRH high balance, AT$P power, ATR8 offset, ATR0 modulation, ATRA threshold and ATRQ
        ' signal level, plus ATRT and ATRL.
        If Connected2Radio Then
            PutInCommandQueue("ATRT", "")
            PutInCommandQueue("ATR9", "")
            PutInCommandQueue("ATRL", "")
            PutInCommandQueue("ATRH", "")
            PutInCommandQueue("AT$P", "")
            PutInCommandQueue("ATR8", "")
            PutInCommandQueue("ATR0", "")
            PutInCommandQueue("ATRA", "")
            PutInCommandQueue("ATRQ", "")
        End If

    End Sub


    ''' <summary>
    ''' Fixes every calibration slider to -127 to 127 and the carrier threshold to 0 to 999 (default
    ''' 300). Values set here raise ValueChanged, but nothing is sent, because the controls do not
    ''' have focus.
    ''' </summary>
    Private Sub SetupFactoryObjects()
        modulation.Minimum = -127
        modulation.Maximum = 127
        modulation.Value = 0
        Balance.Minimum = -127
        Balance.Maximum = 127
        Balance.Value = 100

        LowBalance.Minimum = -127
        LowBalance.Maximum = 127

        HighBalance.Minimum = -127
        HighBalance.Maximum = 127

        FreqOffset.Minimum = -127
        FreqOffset.Maximum = 127
        FreqOffset.Value = 0

        PowerCalibration.Minimum = -127
        PowerCalibration.Maximum = 127
        PowerCalibration.Value = 0

        CarrierDetectThreshold.Minimum = 0
        CarrierDetectThreshold.Maximum = 999
        CarrierDetectThreshold.Value = 300

    End Sub

    Private Sub Balance_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Balance.ValueChanged
        TerminalWindow.Text = ""
        ' Requiring both Enabled and Focused means that only a user moving the focused slider
        ' sends ATR9. A value assigned from code while the slider is unfocused, or while
        ' NoFactorySettings has disabled it, sends nothing. The same guard chain is used by the
        ' other calibration handlers below.
        If Balance.Enabled = True And Balance.Focused = True Then
            If SerialPort1.IsOpen = True Then
                If Connected2Radio = True Then
                    If ComState = CommStates.OPERATING Then
                        PutInCommandQueue("ATR9", Balance.Value)
                        ' ChangesSaved stays False until Button7 queues ATSV.
                        ChangesSaved = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub HighBalance_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HighBalance.ValueChanged
        TerminalWindow.Text = ""
        If HighBalance.Enabled = True And HighBalance.Focused = True Then
            If SerialPort1.IsOpen = True Then
                If Connected2Radio = True Then
                    If ComState = CommStates.OPERATING Then
                        PutInCommandQueue("ATRH", HighBalance.Value)
                        ChangesSaved = False
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub LowBalance_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowBalance.ValueChanged
        TerminalWindow.Text = ""

        If LowBalance.Enabled = True And LowBalance.Focused = True Then
            If SerialPort1.IsOpen = True Then
                If Connected2Radio = True Then
                    If ComState = CommStates.OPERATING Then
                        PutInCommandQueue("ATRl", LowBalance.Value)
                        ChangesSaved = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub FreqOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FreqOffset.ValueChanged
        TerminalWindow.Text = ""

        If FreqOffset.Enabled = True And FreqOffset.Focused = True Then
            If SerialPort1.IsOpen = True Then
                If Connected2Radio = True Then
                    If ComState = CommStates.OPERATING Then
                        PutInCommandQueue("ATR8", FreqOffset.Value)
                        ChangesSaved = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub modulation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles modulation.ValueChanged
        TerminalWindow.Text = ""
        If modulation.Enabled = True And modulation.Focused = True Then
            If SerialPort1.IsOpen = True Then
                If Connected2Radio = True Then
                    If ComState = CommStates.OPERATING Then
                        PutInCommandQueue("ATR0", modulation.Value)
                        ChangesSaved = False

                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If SerialPort1.IsOpen = True Then
            PutInCommandQueue("ATSV", "")
            ChangesSaved = True
        End If
    End Sub

    Private Sub CarrierDetectThreshold_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CarrierDetectThreshold.ValueChanged
        TerminalWindow.Text = ""

        If CarrierDetectThreshold.Enabled = True And CarrierDetectThreshold.Focused = True Then
            If SerialPort1.IsOpen = True Then
                If Connected2Radio = True Then
                    If ComState = CommStates.OPERATING Then
                        PutInCommandQueue("ATRA", CarrierDetectThreshold.Value)
                        ChangesSaved = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disabling the seven calibration controls blocks their handlers, which all test Enabled
    ''' before sending.
    ''' </summary>
    Public Sub NoFactorySettings()
        Balance.Enabled = False
        LowBalance.Enabled = False
        HighBalance.Enabled = False
        modulation.Enabled = False
        FreqOffset.Enabled = False
        PowerCalibration.Enabled = False
        CarrierDetectThreshold.Enabled = False

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If SerialPort1.IsOpen = True Then
            ' Both buttons queue ATPO, with 10 or 100, whenever the port is open; Connected2Radio
            ' and ComState are not checked.
            PutInCommandQueue("ATPO", "10")
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If SerialPort1.IsOpen = True Then
            PutInCommandQueue("ATPO", "100")
        End If
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)

    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        ' Mono's ShowHelpIndex does nothing: the viewer opens the file, its index beside the contents.
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace)

    End Sub

    Private Sub BandScopeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BandScopeButton.Click


        Dim channel As Integer

        channel = CInt(ChannelNumber.Value)

        ' When not connected, nothing happens. When connected, the spectrum window opens only
        ' after the user confirms with OK, and its centre is set to the RX frequency of the
        ' ChannelNumber channel. If that node does not exist, the lookup throws and the centre
        ' falls back to "450.000".
        If Connected2Radio Then
            If MsgBox("This function may erase the frequency stored in the radio. Do you wish to proceed.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Spectrum.Show()


                Try
                    Spectrum.CenterFreq.Text = FreqTree.Nodes.Item(channel - 1).Nodes.Item(0).Text
                Catch ex As Exception
                    Spectrum.CenterFreq.Text = "450.000"

                End Try
            Else
                Exit Sub
            End If
        End If


    End Sub
    ''' <summary>
    ''' Sends "ATFR " with the trimmed RX frequency of the ChannelNumber channel and a carriage
    ''' return appended. A missing node, or no connection, shows the same error message.
    ''' </summary>
    Public Sub RestoreFrequency()

        Dim channel As Integer
        channel = CInt(ChannelNumber.Value)

        If Connected2Radio Then
            Try
                PutInCommandQueue("ATFR ", Trim(FreqTree.Nodes.Item(channel - 1).Nodes.Item(0).Text) & Chr(13))

            Catch ex As Exception
                MsgBox("Error. Could not restore radio's receive frequency. Please check it.")
            End Try
        Else
            MsgBox("Error. Could not restore radio's receive frequency. Please check it.")
        End If
    End Sub

    Private Sub GPSmode_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPSmode.SelectedIndexChanged
        Update10.Checked = True
    End Sub


    Private Sub DataMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataMute.CheckedChanged
        Update6.Checked = True


    End Sub


    ''' <summary>
    ''' Returns False when an over-the-air model has conflicting timing, colouring the offending
    ''' boxes light salmon and unticking Update6. Conflicting timing means a nonzero TXrate below
    ''' FrameTime (TXrate 5 with FrameTime 10 fails, TXrate 0 passes), or a slot time below
    ''' PositionDuration for the chosen OTA baud. Other models only update the no-report warning. An
    ''' exception before result is set leaves it False; after that, the failures found so far stand.
    ''' </summary>
    Function ValidateSettings() As Boolean
        Dim result As Boolean
        Dim otaradio As Boolean

        otaradio = False
        Try

            Dim color As Drawing.Color
            Dim OriginalColor As Drawing.Color


            ' The model box's background colour is what valid boxes get reset to.
            OriginalColor = ModelNumBox.BackColor
            color = Drawing.Color.LightSalmon
            result = True


            Select Case ModelNumBox.SelectedIndex
                Case ProtocolTypes.ORDINARY_RADIO_PROTOCOL
                Case ProtocolTypes.CSMA_OTA_PROTOCOL
                    otaradio = True
                Case ProtocolTypes.TDMA_OTA_PROTOCOL
                    otaradio = True
            End Select

            If otaradio Then

                If TXrate.Value < FrameTime.Value And TXrate.Value > 0 Then

                    TXrate.BackColor = color
                    FrameTime.BackColor = color
                    Update6.Checked = False
                    result = False
                Else
                    TXrate.BackColor = OriginalColor
                    FrameTime.BackColor = OriginalColor
                End If

                ' With no baud selected, the slot time cannot be checked, so its box is simply
                ' reset.
                If OTABaudList.SelectedIndex < 0 Then
                    SlotTimeBox.BackColor = OriginalColor

                Else

                    If SlotTimeBox.Value < PositionDuration(OTABaudList.SelectedIndex) Then

                        SlotTimeBox.BackColor = color
                        Update6.Checked = False
                        result = False
                    Else
                        SlotTimeBox.BackColor = OriginalColor

                    End If
                End If
            End If

            ' Both rates at zero only shows the warning and does not make the settings invalid.
            If TXrate.Value = 0 And IdleRate.Value = 0 Then
                NoReportWarning.Visible = True

            Else
                NoReportWarning.Visible = False
            End If

        Catch ex As Exception

        End Try


        Return result
    End Function
    Private Sub StopBitsBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopBitsBox.ValueChanged
        Update3.Checked = True
    End Sub

    Private Sub TDMAsettings_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDMAsettings.Enter

    End Sub

    Private Sub WMXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WMXToolStripMenuItem.Click
        If SerialPort1.IsOpen Then
            WMX.Show()
        End If


    End Sub

    Private Sub Manager_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The terminal is sized relative to the form, leaving 450 pixels of width and 500 of
        ' height for the other controls.
        TerminalWindow.Width = Me.Width - 450
        TerminalWindow.Height = Me.Height - 500

    End Sub

    Private Sub ManDownTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManDownTimer.ValueChanged
        ' The timer and the enable box keep each other consistent. Ticking the box on a zero timer
        ' sets 15, and unticking it sets 0. Each Value change re-derives Checked, to the same
        ' state, so the exchange settles after one round.
        If ManDownTimer.Value > 0 Then
            ManDownEnabled.Checked = True
        Else
            ManDownEnabled.Checked = False
        End If
        UpdatePL1.Checked = True
    End Sub

    Private Sub ManDownEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManDownEnabled.CheckedChanged
        If ManDownEnabled.Checked Then
            If ManDownTimer.Value = 0 Then
                ManDownTimer.Value = 15
            End If
        Else
            If ManDownTimer.Value > 0 Then
                ManDownTimer.Value = 0
            End If
        End If
    End Sub

    Private Sub NMEAinterval_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NMEAinterval.ValueChanged
        Update5.Checked = True
    End Sub

    Private Sub PowerCalibration_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerCalibration.ValueChanged
        TerminalWindow.Text = ""

        If PowerCalibration.Focused = True And PowerCalibration.Enabled = True Then
            If SerialPort1.IsOpen = True Then
                If Connected2Radio = True Then
                    If ComState = CommStates.OPERATING Then
                        PutInCommandQueue("AT$P", PowerCalibration.Value)
                        ChangesSaved = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ShowSerialViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SerialViewer.Show()
    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived


    End Sub
    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub ConfgureTCPIPConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfgureTCPIPConnectionToolStripMenuItem.Click
        IPComm.Show()
    End Sub

    Private Sub ComPortList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComPortList.SelectedIndexChanged

    End Sub

    Private Sub BasicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BasicToolStripMenuItem.Click
        ProgramOperation = viewMODES.BASIC
        ChangeProgramMode()
    End Sub
    Private Sub ExpertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpertToolStripMenuItem.Click
        ProgramOperation = viewMODES.EXPERT
        ChangeProgramMode()

    End Sub

    Public Sub ChangeProgramMode()
        InitConfigWindows(ModelNumBox.SelectedIndex)
    End Sub

    Private Sub RXallButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RXallButton.CheckedChanged
        ' The mask is overwritten only when the sender's type differs from AddrMask's type, so a
        ' call passing AddrMask as sender leaves the typed mask alone. "Receive all" writes "0000"
        ' and "receive mine" writes "FFFF"; both tick Update2.
        If sender.GetType.ToString <> AddrMask.GetType.ToString Then

            If RXallButton.Checked Then
                AddrMask.Text = "0000"
            End If
        End If
        Update2.Checked = True

    End Sub
    Private Sub RXmeButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RXmeButton.CheckedChanged
        If sender.GetType.ToString <> AddrMask.GetType.ToString Then

            If RXmeButton.Checked Then
                AddrMask.Text = "FFFF"
            End If
        End If
        Update2.Checked = True

    End Sub
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' These radio commands need Shift held during the click, an open port and no transmission
        ' in progress.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            If SerialPort1.IsOpen Then
                If RadioIsTransmitting = False Then
                    PutInCommandQueue("AT$B", "")
                End If
            End If
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            If SerialPort1.IsOpen Then
                If RadioIsTransmitting = False Then
                    PutInCommandQueue("AT$A", "")
                End If

            End If
        End If


    End Sub
    Private Sub DTRindicator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UpperButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpperButton.Click
        ' Each preset button only sets TestChannel. TestChannel_ValueChanged then highlights the
        ' button and sends the channel commands; if the value is already the same, no event is
        ' raised and nothing is sent.
        TestChannel.Value = 3
    End Sub

    Private Sub MidButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MidButton.Click
        TestChannel.Value = 2
    End Sub


    Private Sub LowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LowButton.Click
        TestChannel.Value = 1
    End Sub

    Private Sub FactoryBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactoryBox.Enter

    End Sub

    Private Sub FactoryBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FactoryBox.GotFocus

    End Sub


    Private Sub Button10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.DoubleClick

    End Sub

    Private Sub Button11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.DoubleClick

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        DefaultValues.Show()
    End Sub

    Private Sub AdvancedGroup1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvancedGroup1.Enter

    End Sub

    Private Sub Update1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Ticks the RX and TX child of every channel node. ShowFreqs unticks any that later change.
    ''' Nodes without two children throw, which stops the loop, and the exception is swallowed.
    ''' </summary>
    Private Sub Update1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Update1.MouseDown

        Try

            For index = 0 To FreqTree.Nodes.Count - 1
                FreqTree.Nodes.Item(index).Nodes.Item(0).Checked = True
                FreqTree.Nodes.Item(index).Nodes.Item(1).Checked = True
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Interaction_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Interaction.GotFocus
        UpdateTestSettings()
    End Sub

    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click

        If SerialPort1.IsOpen Then
            PutInCommandQueue("ATTD", "8")
            RadioIsTransmitting = True
            UnkeyButton.BackColor = System.Drawing.Color.Red
        End If


    End Sub
    Private Sub PingButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PingButton.Click
        Dim id As Short

        ' An empty box or unparsable text leaves id at 0, so nothing is sent. Text beyond Int16
        ' range fails the conversion and gives 0 as well.
        If PingIDbox.Text.Length = 0 Then
            MsgBox("Enter and ID to send the PING message to.")
            id = 0
        Else
            Try
                id = System.Convert.ToInt16(PingIDbox.Text)
            Catch ex As Exception
                id = 0
            End Try
        End If
        Try
            ' Only IDs 1 to 9998 are sent, padded to four digits, so 42 goes out as "0042". Any
            ' other value just hides the result label.
            If SerialPort1.IsOpen And id < 9999 And id > 0 And Connected2Radio Then

                PingResult.Visible = True

                TerminalWindow.Text = ""
                PingResult.Text = "Sending..."

                PutInCommandQueue("PING", Microsoft.VisualBasic.Right("0000" & id.ToString.Trim, 4))

            Else

                PingResult.Visible = False

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RSSIval_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RSSIval.MouseClick
        If SerialPort1.IsOpen Then
            ' Clicking the signal-level readout queues ATRQ whenever the port is open.
            PutInCommandQueue("ATRQ", "")
        End If
    End Sub


    Private Sub RSSIval_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RSSIval.TextChanged

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Passes True to StoreFrequencies.
        StoreFrequencies(True)

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub CH4button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CH4button.Click
        TestChannel.Value = 4
    End Sub

    Private Sub Ch5button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch5button.Click
        TestChannel.Value = 5

    End Sub

    Private Sub SlotNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlotNumber.ValueChanged
        Update6.Checked = True

    End Sub
End Class
