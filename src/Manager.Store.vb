' Holds part of the Manager form: control handlers that set one of the numbered UpdateN check
' boxes when a setting changes, and Store routines that read the form's controls and pass each
' setting to PutInCommandQueue as a command name and a value string. Controls in one settings
' group share a flag; for example, serial controls set Update3 and trigger controls set Update8.
' StoreAllBut_Click sets every flag and marks every frequency node. Other handlers normalise input
' as it is typed or validated: IDs go through MakeHex, the address mask through MakeMask, and the
' TX and idle rates snap to multiples of the TDMA frame time. Menu handlers save the setup to an
' .rdat file or load one through LoadProductConfig, and MakeInputBitPatterns packs the three input
' lists into RadioInputs bit fields.
Option Strict Off
Option Explicit On
Imports System.IO.Ports


Partial Public Class Manager
    Inherits System.Windows.Forms.Form

    Private Sub AddrMask_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AddrMask.KeyUp

    End Sub
    Private Sub AddrMask_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles AddrMask.MaskInputRejected

    End Sub

    ''' <summary>
    ''' A change to BCL sets Update2, the flag shared by the ID and address-mask handlers below.
    ''' </summary>
    Private Sub BCLcheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCLcheck.CheckedChanged
        Update2.Checked = True
    End Sub


    ''' <summary>
    ''' The baud, parity, flow-control, timeout and data-bit controls all set the same Update3 flag.
    ''' </summary>
    Private Sub Serial1BaudList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Serial1BaudList.SelectedIndexChanged
        Update3.Checked = True
    End Sub

    Private Sub StopBitsBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Update3.Checked = True
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Update3.Checked = True
    End Sub

    Private Sub ComParity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComParity.SelectedIndexChanged
        Update3.Checked = True
    End Sub

    Private Sub HW_Flow_Control_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HW_Flow_Control.CheckedChanged
        Update3.Checked = True
    End Sub

    Private Sub IOModeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Update3.Checked = True
    End Sub

    Private Sub SerTimeout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerTimeout.ValueChanged
        Update3.Checked = True
    End Sub

    Private Sub FreqTree_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles FreqTree.AfterLabelEdit
        Dim i As Integer
        Dim j As Integer
        Update1.Checked = True
        i = e.Node.Index
        ' Only a frequency child is edited; a top-level channel node has no Parent and keeps its name.
        If e.Node.Parent Is Nothing Then e.CancelEdit = True : Exit Sub
        ' Checking both children of the parent channel marks the channel for StoreFrequencies,
        ' which queues a channel when child 0 is checked and then clears both children.
        j = e.Node.Parent.Index
        FreqTree.Nodes.Item(j).Nodes(0).Checked = True
        FreqTree.Nodes.Item(j).Nodes(1).Checked = True
    End Sub

#Region "Store Values in Command Queue"


    ''' <summary>
    ''' Queues the own ID, the destination ID, the address mask after MaskToDecimal, and the BCL
    ''' flag, in that order. The group number is added only when GroupNum is enabled.
    ''' </summary>
    Public Sub StoreRadioSettings()
        Dim S As String

        S = MyIDBox.Text
        PutInCommandQueue("ATMY", S)
        S = TOIDbox.Text
        PutInCommandQueue("ATDT", S)
        S = AddrMask.Text
        MaskToDecimal(S)  ' Convert to decimal string

        PutInCommandQueue("ATMK", S)
        S = IsTrue(BCLcheck.Checked)
        PutInCommandQueue("ATBC", S)
        If GroupNum.Enabled Then
            ' Str gives a non-negative number a leading space, so a group value of 5 is queued as
            ' " 5".
            PutInCommandQueue("ATGP", Str(GroupNum.Value))
        End If
    End Sub
    Public Sub StoreSerialSettings()
        Dim S As String
        ' Re-selecting by FindString makes SelectedIndex match the typed text, so the queued value
        ' is the item's position in the list rather than its text.
        Serial1BaudList.SelectedIndex = Serial1BaudList.FindString(Serial1BaudList.Text)
        ' The index is passed as an Integer rather than through Str, unlike the other settings in
        ' this routine.
        PutInCommandQueue("ATBD", Serial1BaudList.SelectedIndex)
        If StopBitsBox.Enabled Then
            PutInCommandQueue("ATNS", Str(StopBitsBox.Value))
        End If
        ' Parity is re-selected before the Enabled check, so the list is resynced even when no
        ' parity command is queued.
        ComParity.SelectedIndex = ComParity.FindString(ComParity.Text)
        If ComParity.Enabled Then
            PutInCommandQueue("ATNB", Str(ComParity.SelectedIndex))
        End If
        S = Str(IsTrue(HW_Flow_Control.Checked))

        ' Each of the remaining serial settings is queued only while its control is enabled, so a
        ' setting disabled for this radio sends nothing.
        If HW_Flow_Control.Enabled Then
            PutInCommandQueue("ATCH", S)
        End If
        S = Str(SerTimeout.Value)
        If SerTimeout.Enabled Then
            PutInCommandQueue("ATR3", S)
        End If
        If NumDataBits.Enabled Then
            PutInCommandQueue("ATND", Str(NumDataBits.Value))
        End If
    End Sub
    Public Sub StoreKeyphrase()
        If EncryptionCheck.Checked Then
            ' The trimmed text is checked and queued. An invalid length shows a message and queues
            ' nothing.
            If Trim(KeyPhrase.Text).Length >= 3 And Trim(KeyPhrase.Text).Length <= 16 Then
                PutInCommandQueue("KEYPHRASE", Trim(KeyPhrase.Text))
            Else
                MsgBox("Invalid Keyphrase. It must be 3-16 characters.")
            End If
        Else
            PutInCommandQueue("KEYPHRASE", "0")
        End If

    End Sub


    ''' <summary>
    ''' The GPS mode is sent as the position of the selected item in GPSmode, after FindString
    ''' re-selects it from the displayed text.
    ''' </summary>
    Public Sub StoreGPSmodeSetting()
        GPSmode.SelectedIndex = GPSmode.FindString(GPSmode.Text)
        PutInCommandQueue("GPS", Str(GPSmode.SelectedIndex))
    End Sub

    Public Sub StoreGPSsettings()
        Dim S As String
        ' The waypoint prefix is sent as raw text. The NMEA interval goes through ToString, so it
        ' has no leading space, while NMEAOUT goes through Str.
        PutInCommandQueue("PREFIX", WPLPrefix.Text)

        S = Str(IsTrue(NMEAout.Checked))
        PutInCommandQueue("NMEAOUT", S)
        PutInCommandQueue("NMEARATE", NMEAinterval.Value.ToString)



    End Sub

    ''' <summary>
    ''' Runs only when RepeatEnable is enabled. It queues the repeat flag, then one ATX command for
    ''' each grid row, with rows numbered from 1.
    ''' </summary>
    Public Sub StoreRepeaterSettings()
        Dim i As Integer
        Dim temp As String
        Dim addressMask As String = ""
        Dim addressAccept As String = ""
        Dim idMask As String = ""
        Dim idAccept As String = ""

        If RepeatEnable.Enabled Then
            PutInCommandQueue("ATXR", Str(IsTrue(RepeatEnable.Checked)))
            'store values in grid
            For i = 1 To RepeaterGrid.RowCount
                ' Left-pads the address cell with zeros and keeps the rightmost four characters,
                ' so "1A" becomes "001A" and "12345" becomes "2345".
                temp = Microsoft.VisualBasic.Right("0000" & Trim(RepeaterGrid.Item(0, i - 1).Value), 4)
                ' The four-character text is split by ConvertMask into the accept and mask strings
                ' that the ATX line below reads.
                ConvertMask(temp, addressAccept, addressMask)
                temp = Microsoft.VisualBasic.Right("0000" & Trim(RepeaterGrid.Item(1, i - 1).Value), 4)
                ConvertMask(temp, idAccept, idMask)
                ' Trim removes Str's leading space from the row number. The line then holds the
                ' address accept and mask, then the ID accept and mask, separated by spaces and
                ' ended with a carriage return.
                PutInCommandQueue("ATX", Trim(Str(i)) & " " & addressAccept & " " & addressMask & " " & idAccept & " " & idMask & Chr(13))
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Queues the distance, speed and proximity trigger values, then three 3-bit masks built from
    ''' the first three rows of each input list.
    ''' </summary>
    Public Sub StoreTrigSettings()
        Dim EnabledMask As Integer
        Dim bitmask As Integer
        PutInCommandQueue("TRIGDX", Str(TrigDXbox.Value))
        PutInCommandQueue("TRIGSPEED", Str(TrigSpeed.Value))
        PutInCommandQueue("PROX", Str(ProxTrigger.Value))
        bitmask = 0

        ' EnabledMask keeps the enabled inputs: a bit is set when item 0 of that list is unchecked.
        ' Bit 0 is In0List, bit 1 is In1List and bit 2 is In2List.
        If Not (In0List.GetItemChecked(0)) Then bitmask += 1
        If Not (In1List.GetItemChecked(0)) Then bitmask += 2
        If Not (In2List.GetItemChecked(0)) Then bitmask += 4

        EnabledMask = bitmask
        PutInCommandQueue("TRIGBITS", Str(bitmask))

        bitmask = 0
        If (In0List.GetItemChecked(2)) Then bitmask += 1
        If (In1List.GetItemChecked(2)) Then bitmask += 2
        If (In2List.GetItemChecked(2)) Then bitmask += 4
        ' Polarity is masked by the enabled inputs, so a disabled input always sends 0. For
        ' example, with inputs 0 and 2 enabled, EnabledMask = 5; if In1List and In2List both check
        ' item 2, the result is 6 And 5 = 4.
        bitmask = bitmask And EnabledMask
        PutInCommandQueue("TRIGPOL", Str(bitmask))

        ' The item-3 mask is built the same way as polarity and is also limited to enabled inputs.
        bitmask = 0
        If (In0List.GetItemChecked(3)) Then bitmask += 1
        If (In1List.GetItemChecked(3)) Then bitmask += 2
        If (In2List.GetItemChecked(3)) Then bitmask += 4
        bitmask = bitmask And EnabledMask
        PutInCommandQueue("TRIGEX", Str(bitmask))

    End Sub

    ''' <summary>
    ''' Sends the TX rate, idle rate, frame time, slot time and slot count, in that order, and then
    ''' the data-mute state as "1" or "0".
    ''' </summary>
    Public Sub StoreTDMAsettings()

        PutInCommandQueue("TXRATE", Str(TXrate.Value))
        PutInCommandQueue("IDLERATE", Str(IdleRate.Value))
        PutInCommandQueue("TDMATIME", Str(FrameTime.Value))
        PutInCommandQueue("SLOTTIME", Str(SlotTimeBox.Value))
        PutInCommandQueue("SLOTQTY", Str(SlotQty.Value))
        If DataMute.Checked Then
            PutInCommandQueue("datamute", "1")
        Else
            PutInCommandQueue("datamute", "0")
        End If

        If SlotNumber.Enabled Then
            ' ToString is used here, so the slot number has no leading space, unlike the values
            ' sent through Str above.
            PutInCommandQueue("SLOTNUM", SlotNumber.Value.ToString) ' Send slot number
        End If

    End Sub
    Public Sub StoreManDown()
        PutInCommandQueue("MANDOWN", Str(ManDownTimer.Value))
    End Sub

    Public Sub StoreAdvancedSettings()
        ' IO mode is re-selected before its Enabled check, but OTA baud is re-selected only inside
        ' its own check.
        IOModeCombo.SelectedIndex = IOModeCombo.FindString(IOModeCombo.Text)
        If IOModeCombo.Enabled Then
            PutInCommandQueue("ATIO", Str(IOModeCombo.SelectedIndex))
        End If
        If LEDgroup.Enabled Then
            PutInCommandQueue("ATL", Str(IsTrue(LEDsOFF.Checked)))
        End If
        If RemoteAccessCheck.Enabled Then
            ' The value is inverted, so a checked RemoteAccessCheck queues IsTrue(False).
            PutInCommandQueue("ATRV", Str(IsTrue(Not (RemoteAccessCheck.Checked))))
        End If
        If PowerOutputSetting.Enabled Then
            PutInCommandQueue("ATPO", Str(PowerOutputSetting.Value))
        End If
        If MaxPacket.Enabled Then
            PutInCommandQueue("ATTT", Str(MaxPacket.Value))
        End If
        If OTABaudList.Enabled Then
            OTABaudList.SelectedIndex = OTABaudList.FindString(OTABaudList.Text)
            PutInCommandQueue("ATR2", Str(OTABaudList.SelectedIndex))
        End If

        ' Bandwidth is sent only when both IFbox and NarrowButton are enabled. If neither radio
        ' button is checked, nothing is queued.
        If IFbox.Enabled And NarrowButton.Enabled Then
            If NarrowButton.Checked Then PutInCommandQueue("ATBW", "N")
            If WideButton.Checked Then PutInCommandQueue("ATBW", "W")
        End If
        ' Only sleep modes 0, 1, 2 and 4 have buttons. With none checked, ATSM is not queued.
        If SleepModeGroup.Enabled Then
            If SM0.Checked Then PutInCommandQueue("ATSM", "0")
            If SM1.Checked Then PutInCommandQueue("ATSM", "1")
            If SM2.Checked Then PutInCommandQueue("ATSM", "2")
            If SM4.Checked Then PutInCommandQueue("ATSM", "4")
        End If
    End Sub

    ''' <summary>
    ''' Walks channels 1 to TotalChannels, where channel j is FreqTree root node j-1. A channel is
    ''' queued when its child 0 is checked or StoreAll is True, as ATHP to select the channel,
    ''' followed by ATFR and ATFT with the two child texts.
    ''' </summary>
    Public Sub StoreFrequencies(ByVal StoreAll As Boolean)
        Dim S As String
        Dim i, j As Integer
        For j = 1 To TotalChannels
            If FreqTree.Nodes.Item(j - 1).Nodes(0).Checked Or StoreAll Then

                S = Trim(Str(j))
                PutInCommandQueue("ATHP", S)

                ' Str turns the node text into a number and back, and Trim drops the leading
                ' space, so the queued value is the numeric form of the text.
                S = Trim(Str(FreqTree.Nodes.Item(j - 1).Nodes(0).Text))
                PutInCommandQueue("ATFR", S)

                S = Trim(Str(FreqTree.Nodes.Item(j - 1).Nodes(1).Text))
                PutInCommandQueue("ATFT", S)
                ' Both children are unchecked after queuing, so the next pass without StoreAll
                ' skips this channel unless it is edited again.
                FreqTree.Nodes.Item(j - 1).Nodes(0).Checked = False
                FreqTree.Nodes.Item(j - 1).Nodes(1).Checked = False
            End If
        Next j
        ' The loop leaves the last queued channel selected, so this ATHP selects ChannelNumber's
        ' channel again. It is queued even when the loop stored no channel.
        S = Trim(Str(ChannelNumber.Value))
        PutInCommandQueue("ATHP", S)
        ' Verify we are back where we wanted to be, in case we got intermediate status updates
    End Sub

#End Region
    Private Sub MyIDBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyIDBox.TextChanged
        ' The mirror in UnitIdText follows each keystroke, before MakeHex reformats the box on
        ' validation.
        UnitIdText.Text = MyIDBox.Text
    End Sub

    Private Sub MyIDBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyIDBox.Validated
        MyIDBox.Text = MakeHex(MyIDBox.Text)
        Update2.Checked = True

    End Sub

    ''' <summary>
    ''' Sets all ten update flags and checks both children of every channel node, so the next
    ''' StoreFrequencies call queues every channel.
    ''' </summary>
    Private Sub StoreAllBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoreAllBut.Click
        Dim j As Integer
        Update1.Checked = True
        Update2.Checked = True
        Update3.Checked = True
        Update4.Checked = True
        Update5.Checked = True
        Update6.Checked = True
        Update7.Checked = True
        Update8.Checked = True
        Update9.Checked = True
        Update10.Checked = True

        For j = 0 To FreqTree.Nodes.Count - 1
            FreqTree.Nodes(j).Nodes(0).Checked = True ' Mark every channel for Update
            FreqTree.Nodes(j).Nodes(1).Checked = True
        Next j

    End Sub

    Private Sub Update7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update7.CheckedChanged

    End Sub

    Private Sub Label24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Snaps TX rate down to a multiple of its Increment, which FrameTime_ValueChanged keeps equal
    ''' to the frame time. For example, with Increment 50 and value 130, the rate becomes 100. A
    ''' nonzero value below one frame becomes the frame time instead of 0.
    ''' </summary>
    Private Sub TXrate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXrate.ValueChanged
        Update6.Checked = True
        Try
            Dim SnappedRate As Integer
            If TXrate.Value > 0 Then
                ' Int rounds down, so the rate drops to the nearest lower multiple of Increment.
                ' If Increment is 0, the Decimal division throws and the Catch sets the rate to
                ' the frame time.
                SnappedRate = CInt(TXrate.Increment * Int(TXrate.Value / TXrate.Increment))
                If SnappedRate = 0 Then SnappedRate = CInt(FrameTime.Value)
            Else
                SnappedRate = 0
            End If
            If SnappedRate >= 0 Then
                ' Assigning Value raises this handler again only when the value changes. The
                ' nested call sees a rate that is already a multiple, so it leaves the value as it
                ' is.
                TXrate.Value = SnappedRate
            End If
        Catch ex As Exception
            TXrate.Value = FrameTime.Value
        End Try
        Try
            ValidateSettings()
            ' A rate of 0 is accepted without the warning. Any other rate below the frame time
            ' shows the message but keeps the value.
            If TXrate.Value < FrameTime.Value And TXrate.Value <> 0 Then
                MsgBox("TX Rate cannot be less than the TDMA Frame Time." & vbCr & "Decrease Frame Time or increase TX Rate")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PositionGroup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionGroup.Enter

    End Sub


    Private Sub TrigDXbox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrigDXbox.ValueChanged
        Update8.Checked = True
    End Sub

    Private Sub TrigSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrigSpeed.ValueChanged
        Update8.Checked = True
    End Sub

    Private Sub ProxTrigger_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxTrigger.ValueChanged
        Update8.Checked = True
    End Sub

    ''' <summary>
    ''' Makes each input list act as a single choice: when an item's check changes, every other item
    ''' in the sender list is unchecked. Exceptions are swallowed.
    ''' </summary>
    Private Sub ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles In0List.ItemCheck, In1List.ItemCheck, In2List.ItemCheck
        Dim h As Integer
        Dim n As Integer
        n = e.Index
        Dim o As CheckedListBox
        Try


            o = CType(sender, CheckedListBox)
            Update8.Checked = True
            For h = 0 To o.Items.Count - 1
                If h <> n Then
                    o.SetItemChecked(h, False)
                End If
            Next
        Catch ex As Exception
        End Try 'Catches for checkeditem changes from transfers

    End Sub

    Private Sub TOIDbox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOIDbox.Validated
        TOIDbox.Text = MakeHex(TOIDbox.Text)
        Update2.Checked = True
    End Sub

    ''' <summary>
    ''' Rewrites the text through MakeMask and moves the caret to the end. It then picks the
    ''' receive-mode button from the result: "FFFF" selects RXme, and the all-wildcard forms select
    ''' RXall.
    ''' </summary>
    Private Sub AddrMask_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddrMask.TextChanged
        Dim temp As String = MakeMask(AddrMask.Text)
        ' The assignment raises TextChanged again, but the second pass finds MakeMask's output
        ' unchanged and stops.
        If temp <> AddrMask.Text.Trim Then
            AddrMask.Text = temp
            AddrMask.SelectionStart = AddrMask.TextLength
        End If
        Update2.Checked = True
        If Not AddrMask.Visible Then
            ' While the box is hidden, more forms count as receive-all, including "0", "1000",
            ' "F000" and a single "*".
            If AddrMask.Text.ToUpper = "FFFF" Then RXmeButton.Checked = True
            If AddrMask.Text.ToUpper = "0" Or AddrMask.Text.ToUpper = "1000" Or AddrMask.Text.ToUpper = "0000" Or AddrMask.Text.ToUpper = "F000" Or AddrMask.Text.ToUpper = "****" Or AddrMask.Text.ToUpper = "*" Then RXallButton.Checked = True
        Else
            If AddrMask.Text.ToUpper = "FFFF" Then RXmeButton.Checked = True
            If AddrMask.Text.ToUpper = "0000" Or AddrMask.Text.ToUpper = "****" Then RXallButton.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Uppercases the text, keeps the characters 1 to 9 and A to F, turns each 0 or * into *, and
    ''' drops everything else. For example, "0a-f" becomes "*AF", and an empty input returns "".
    ''' </summary>
    Private Function MakeMask(ByVal m As String) As String
        Dim i As Integer
        Dim n As String
        Dim c As Char
        If m.Length > 0 Then
            m = m.ToUpper()
            n = ""
            For i = 1 To m.Length
                c = Mid(m, i, 1)
                ' InStr returns the match position, and Option Strict Off treats any nonzero
                ' position as True.
                If InStr("123456789ABCDEF", c) Then
                    n = n & c

                ElseIf InStr("0*", c) Then
                    n = n & "*"

                End If
            Next
        Else
            n = ""
        End If
        Return n
    End Function

    Private Sub AddrMask_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddrMask.Validated
        ' When MakeHex changes the text, this assignment raises AddrMask_TextChanged, which passes
        ' the result through MakeMask.
        AddrMask.Text = MakeHex(AddrMask.Text)
        Update2.Checked = True
    End Sub

#Region "Menu Events"

    Private Sub NumDataBits_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumDataBits.ValueChanged
        Update3.Checked = True
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("Radio Manager.  Version " & Me.ProductVersion)
    End Sub


    Private Sub PowerOutputSetting_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerOutputSetting.ValueChanged
        Update4.Checked = True

    End Sub

    Private Sub MaxPacket_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxPacket.ValueChanged
        Update4.Checked = True


    End Sub

    Private Sub IOModeCombo_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IOModeCombo.SelectedIndexChanged
        Update4.Checked = True

    End Sub


    Private Sub EchoCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Update4.Checked = True

    End Sub

    Private Sub RemoteAccessCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteAccessCheck.CheckedChanged
        Update4.Checked = True
    End Sub


    Private Sub LEDsOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LEDsOFF.CheckedChanged
        Update4.Checked = True

    End Sub

    Private Sub LEDsButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LEDsButton.CheckedChanged
        Update4.Checked = True

    End Sub


    Private Sub SatusTextTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatusTextTop.Click

    End Sub

    Private Sub SatusTextTop_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatusTextTop.MouseHover
        ' The tooltip shows the full ErrorLog text when it is non-empty, otherwise "No Errors".
        If Len(ErrorLog) > 0 Then
            mytip.Active = True

            mytip.SetToolTip(SatusTextTop, ErrorLog)
        Else
            mytip.Active = True
            mytip.SetToolTip(SatusTextTop, "No Errors")
        End If
    End Sub

    Private Sub SaveRadioSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveRadioSetupToolStripMenuItem.Click

        ' The suggested file name is the trimmed SerialBox text, and AddExtension adds ".rdat" to
        ' it.
        SaveFileDialog1.FileName = Trim(SerialBox.Text)
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = "rdat"
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.Title = "Save Radio Setup Information"
        SaveFileDialog1.Filter = "Radio config files (*.rdat)| *.rdat"
        ' A remembered folder of more than one character is reused; otherwise the dialog opens in
        ' the application folder plus DataDirectory.
        If LastStoreDirectory.Length > 1 Then
            SaveFileDialog1.InitialDirectory = LastStoreDirectory
        Else
            SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath + DataDirectory

        End If
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If Len(SaveFileDialog1.FileName) > 0 Then
            SaveRadioData(SaveFileDialog1.FileName)
            ' Characters are removed from the end of the saved path until it ends in a backslash,
            ' so "D:\setups\a.rdat" leaves "D:\setups\" for the next save.
            LastStoreDirectory = SaveFileDialog1.FileName
            Dim found As Boolean = False
            While LastStoreDirectory.Length > 0 And Not found
                If Microsoft.VisualBasic.Right(LastStoreDirectory, 1) <> "\" Then
                    LastStoreDirectory = Microsoft.VisualBasic.Left(LastStoreDirectory, LastStoreDirectory.Length - 1)
                Else
                    found = True
                End If
            End While

        End If

    End Sub

    Private Sub LoadRadioSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadRadioSetupToolStripMenuItem.Click
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.DefaultExt = "rdat"
        OpenFileDialog1.Title = "Load Radio Setup Information"
        OpenFileDialog1.FileName = "*rdat"
        OpenFileDialog1.Filter = "Radio Config Files (*.rdat)|*rdat"
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath + DataDirectory
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' CheckFileExists reads the dialog's option setting rather than testing the chosen file.
        If OpenFileDialog1.CheckFileExists() Then
            Dim i As Integer
            ' The text after the last backslash is shown as the configuration name, or the whole
            ' name when there is no backslash.
            i = InStrRev(OpenFileDialog1.FileName, "\")
            If i > 0 Then
                ConfigFileText.Text = Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, OpenFileDialog1.FileName.Length - i)

            Else
                ConfigFileText.Text = OpenFileDialog1.FileName
            End If


            ' The default grid is reset before loading. The status line then shows the count that
            ' LoadProductConfig returns.
            DefaultValues.InitDefaultGrid()

            SatusTextTop.Text = "Loaded " + Str(LoadProductConfig(OpenFileDialog1.FileName)) + " entries."  ' load into queue
        End If
    End Sub


#End Region

#Region "Make Trig Bit Patterns"

    ''' <summary>
    ''' Packs the enable, polarity and item-3 states of the three inputs into RadioInputs. Unlike
    ''' StoreTrigSettings, TrigPol and TrigEX are not limited to the enabled inputs here.
    ''' </summary>
    Public Sub MakeInputBitPatterns()
        RadioInputs.TrigBits = 0
        ' Only In0List's item count and Enabled state decide whether any bits are built; otherwise
        ' all three fields are zeroed.
        If (In0List.Items.Count >= 3) And In0List.Enabled Then  ' Check for sufficient inputs to be able to enable/disable inputs


            If Not (In0List.GetItemChecked(0)) Then RadioInputs.TrigBits = RadioInputs.TrigBits Or 1
            If Not (In1List.GetItemChecked(0)) Then RadioInputs.TrigBits = RadioInputs.TrigBits Or 2
            If Not (In2List.GetItemChecked(0)) Then RadioInputs.TrigBits = RadioInputs.TrigBits Or 4
            RadioInputs.TrigPol = 0
            If (In0List.GetItemChecked(2)) Then RadioInputs.TrigPol = RadioInputs.TrigPol Or 1
            If (In1List.GetItemChecked(2)) Then RadioInputs.TrigPol = RadioInputs.TrigPol Or 2
            If (In2List.GetItemChecked(2)) Then RadioInputs.TrigPol = RadioInputs.TrigPol Or 4
            RadioInputs.TrigEX = 0
            If (In0List.GetItemChecked(3)) Then RadioInputs.TrigEX = RadioInputs.TrigEX Or 1
            If (In1List.GetItemChecked(3)) Then RadioInputs.TrigEX = RadioInputs.TrigEX Or 2
            If (In2List.GetItemChecked(3)) Then RadioInputs.TrigEX = RadioInputs.TrigEX Or 4

        Else
            'Disables all inputs if any are disabled

            RadioInputs.TrigEX = 0
            RadioInputs.TrigBits = 0
            RadioInputs.TrigPol = 0
        End If
    End Sub
#End Region

#Region "Loads"
    Private Sub LoadConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.DefaultExt = ".ini"
        ' The dialog starts with ConfigFile as the suggested name and passes the chosen path to
        ' LoadConfig.
        OpenFileDialog1.FileName = ConfigFile
        OpenFileDialog1.Title = "Load Manager Configuration"
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.CheckFileExists() Then
            LoadConfig(OpenFileDialog1.FileName)

        End If
    End Sub

    Private Sub LoadSetingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region
#Region "Save"
    Private Sub SaveSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


#End Region
    Private Sub OTABaudList_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OTABaudList.SelectedIndexChanged
        ' The new OTA baud is checked by ValidateSettings before the advanced-settings flag
        ' Update4 is set.
        ValidateSettings()
        Update4.Checked = True

    End Sub

#Region "GPS Settings Update and Enables"
    Private Sub NMEAout_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NMEAout.CheckedChanged
        ' The NMEA interval and its label can be edited only while NMEA output is checked,
        ' although StoreGPSsettings queues NMEARATE either way.
        NMEAinterval.Enabled = NMEAout.Checked
        NMEAmessageLabel.Enabled = NMEAout.Checked
        Update5.Checked = True
    End Sub

#End Region


#Region "TDMA SETTINGS"

    Private Sub SlotTimeBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlotTimeBox.ValueChanged
        Update6.Checked = True
        ValidateSettings()
    End Sub

    Private Sub SlotQty_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlotQty.ValueChanged
        Update6.Checked = True
    End Sub

    Private Sub FrameTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameTime.ValueChanged
        ' Both rate steps follow the frame time, so the arrows move by one frame, and the rate
        ' handlers snap to multiples of it.
        IdleRate.Increment = FrameTime.Value
        TXrate.Increment = FrameTime.Value
        Update6.Checked = True
        ValidateSettings()

    End Sub

    Private Sub IdleRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IdleRate.ValueChanged
        IdleRate.Increment = FrameTime.Value
        Try
            ' Rounds the idle rate down to a multiple of the frame time; for example, a frame time
            ' of 40 and a value of 130 give 120. Unlike the TX rate, a nonzero value below one
            ' frame becomes 0, and a frame time of 0 throws and also gives 0.
            IdleRate.Value = FrameTime.Value * Int(IdleRate.Value / IdleRate.Increment)
        Catch ex As Exception
            IdleRate.Value = 0
        End Try

        Try
            Update6.Checked = True
            ValidateSettings()
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
