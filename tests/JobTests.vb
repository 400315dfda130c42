' One test a job of the program, driven through its own forms against the radio stand-in.
Public Class JobTests

    ''' <summary>
    ''' Each call gives a new path in the temp folder, made unique by the dash-less GUID even when
    ''' Name repeats, so a test gets a file that does not exist yet; the Missing ini case below
    ''' depends on this.
    ''' </summary>
    Private Function Temp(ByVal Name As String) As String
        Return Path.Combine(Path.GetTempPath(), "rm-" & Guid.NewGuid.ToString("N") & "-" & Name)
    End Function

    <Fact>
    Public Sub StartFillsTheListsAndReadsTheIni()
        Assert.Contains(PORT, Act(Function() Main.ComPortList.Items.Cast(Of String).ToList))
        Assert.Equal(8, Act(Function() Main.COMBaudBox.Items.Count))
        ' Index 2 must hold RV-M7-GX; LoadConfig below is expected to select RV-M5 at index 3, and
        ' the box is put back to index 2 afterwards.
        Assert.Equal("RV-M7-GX", Act(Function() Main.ModelNumBox.Items(2)))
        Assert.Equal(4, Act(Function() Main.In2List.Items.Count))
        Dim Ini As String = Temp("Manager.ini")
        ' Each ini line is a key, a comma and a value; these three keys set the port name, the
        ' model selection and the factory-functions flag read back in the asserts.
        File.WriteAllText(Ini, "SerPortNum, /dev/ttyUSB5" & vbCrLf & "MODEL, RV-M5" & vbCrLf & "FactoryFunctions, 1" & vbCrLf)
        Act(Sub() LoadConfig(Ini))
        Assert.Equal("/dev/ttyUSB5", SerPortNum)
        Assert.Equal(3, Act(Function() Main.ModelNumBox.SelectedIndex))
        Assert.True(FactoryFunctions)
        File.WriteAllText(Ini, "MODEL, RV-X9" & vbCrLf)
        ' An unsupported model stops at a dialog, so the load is started with Begin, and the text
        ' Answer returns after pressing OK must name the rejected model.
        Begin(Sub() LoadConfig(Ini))
        Assert.Contains("Unsupported model: RV-X9", Answer("OK"))
        Act(Sub() Main.ModelNumBox.SelectedIndex = 2)
        ' Nothing has created this fresh temp path, so LoadConfig finds no ini and must offer to
        ' recreate it.
        Dim Missing As String = Temp("Manager.ini")
        Begin(Sub() LoadConfig(Missing))
        Assert.Contains("Recreate it?", Answer("Yes"))
        ' The file appears only after the dialog is answered, so it is polled with WaitFor rather
        ' than checked at once.
        Assert.True(WaitFor(Function() File.Exists(Missing)))
        Assert.Contains("MODEL", File.ReadAllText(Missing))
    End Sub

    <Fact>
    Public Sub DiscoverFindsTheRadioOrSaysThereIsNone()
        ' No radio is expected on this port name, so discovery must fail, say so in the status
        ' text, and leave both the connected flag and the serial port off.
        Act(Sub() Main.ComPortList.Text = "/dev/ttyUSB99")
        Act(Sub() Main.DiscoverButton.PerformClick())
        Assert.True(WaitFor(Function() Main.SatusTextTop.Text.StartsWith("No radio found")))
        Assert.False(Act(Function() Connected2Radio Or Main.SerialPort1.IsOpen))
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        Assert.Equal("100234", Act(Function() Main.SerialBox.Text))
        Assert.Equal("UHF", Act(Function() Main.BandBox.Text))
        Assert.Equal("Connected", Act(Function() Main.RadioStatus.Text))
    End Sub

    <Fact>
    Public Sub StoreSendsTheTickedGroupsAndAReadShowsThem()
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        Act(Sub() Main.ReadButton.PerformClick())
        Settle()
        Act(Sub()
                ' ClearUpdates unticks the groups, so only the groups ticked or tripped by the
                ' edits below are stored.
                Main.ClearUpdates.PerformClick()
                Main.MyIDBox.Text = "00A5"
                Main.AddrMask.Text = "F***"
                Main.Update2.Checked = True
                Main.FreqTree.Nodes(1).Nodes(0).Text = "451.5"
                Main.FreqTree.Nodes(1).Nodes(0).Checked = True
                Main.Update1.Checked = True
                Main.RepeatEnable.Checked = True
                Main.RepeaterGrid.Item(0, 2).Value = "12**"
                Main.RepeaterGrid.Item(1, 2).Value = "0042"
                Main.PowerOutputSetting.Value = 30
                Main.Update4.Checked = True
            End Sub)
        ' Update9 is never ticked by hand above, so one of the repeater edits must tick it for the
        ' repeater table to be stored.
        Assert.True(Act(Function() Main.Update9.Checked))
        Act(Sub() Main.WriteButton.PerformClick())
        Settle()
        ' ErrorLog is passed as the failure message, so a failed store shows what went wrong.
        Assert.True(Successful, ErrorLog)
        Assert.Equal("Store complete.", Act(Function() Main.SatusTextTop.Text))
        Act(Sub()
                Main.MyIDBox.Text = ""
                Main.AddrMask.Text = ""
                Main.RepeaterGrid.Item(0, 2).Value = ""
                Main.ReadButton.PerformClick()
            End Sub)
        Settle()
        Assert.Equal("00A5", Act(Function() Main.MyIDBox.Text))
        Assert.Equal("F***", Act(Function() Main.AddrMask.Text))
        Assert.Equal("451.5", Act(Function() Main.FreqTree.Nodes(1).Nodes(0).Text))
        Assert.Equal("12**", Act(Function() Main.RepeaterGrid.Item(0, 2).Value))
        Assert.Equal("0042", Act(Function() Main.RepeaterGrid.Item(1, 2).Value))
        Assert.Equal(30, Act(Function() CInt(Main.PowerOutputSetting.Value)))
        Act(Sub() Main.StoreAllBut.PerformClick())
        ' StoreAllBut must tick every group; two group boxes and the second node of channel 6 are
        ' checked as samples.
        Assert.True(Act(Function() Main.Update4.Checked And Main.Update10.Checked And Main.FreqTree.Nodes(5).Nodes(1).Checked))
        Act(Sub() Main.ClearUpdates.PerformClick())
        Assert.False(Act(Function() Main.Update1.Checked Or Main.Update4.Checked))
        ' Changing the group number alone must re-tick Update2, which ClearUpdates has just
        ' cleared.
        Act(Sub() Main.GroupNum.Value = 3)
        Assert.True(Act(Function() Main.Update2.Checked))
        ' As before the repeater tab is first shown: the grid has no current cell.
        Act(Sub()
                ' Enabling and then clearing leaves only the disable itself to tick Update9, and
                ' it must do so even with CurrentCell cleared.
                Main.RepeatEnable.Checked = True
                Main.ClearUpdates.PerformClick()
                Main.RepeaterGrid.CurrentCell = Nothing
                Main.RepeatEnable.Checked = False
            End Sub)
        Assert.True(Act(Function() Main.Update9.Checked))
        ' Typed a character at a time, the mask keeps the order typed.
        Act(Sub()
                Main.AddrMask.Text = ""
                For Each C As Char In "ff00"
                    ' Each character goes in as selected text, as typing does; the expected "FF**"
                    ' shows the letters upper-cased and each typed 0 shown as a star.
                    Main.AddrMask.SelectedText = C
                Next
            End Sub)
        Assert.Equal("FF**", Act(Function() Main.AddrMask.Text))
        ' A channel's own node, once edited, keeps its name.
        Act(Sub()
                Main.Interaction.SelectedTab = Main.TabPage1
                Main.FreqTree.Nodes(0).BeginEdit()
                ' Ending the edit without cancelling must leave the node text exactly "Channel
                ' 1", with its two spaces.
                Main.FreqTree.Nodes(0).EndEdit(False)
            End Sub)
        Assert.Equal("Channel  1", Act(Function() Main.FreqTree.Nodes(0).Text))
    End Sub

    <Fact>
    Public Sub DefaultsLoadTheModelsSetup()
        Act(Sub()
                ' Index 3 is RV-M5, as in the ini test. Its defaults must give 8 channels, channel
                ' 8 (node 7) on 451.0000 and ID 0001, mention entries in the status, and leave
                ' group 1 unticked.
                Main.ModelNumBox.SelectedIndex = 3
                Main.Button5.PerformClick()
            End Sub)
        Assert.Equal(8, Act(Function() CInt(Main.ChannelNumber.Maximum)))
        Assert.Equal("451.0000", Act(Function() Main.FreqTree.Nodes(7).Nodes(0).Text))
        Assert.Equal("0001", Act(Function() Main.MyIDBox.Text))
        Assert.Contains("entries", Act(Function() Main.SatusTextTop.Text))
        Assert.False(Act(Function() Main.Update1.Checked))
        ' Resets the model to index 2, as the ini test also does.
        Act(Sub() Main.ModelNumBox.SelectedIndex = 2)
    End Sub

    <Fact>
    Public Sub SaveThenLoadBringsTheSameValuesBack()
        Dim F As String = Temp("setup.rdat")
        Act(Sub()
                Main.ModelNumBox.SelectedIndex = 2
                Main.Button5.PerformClick()
                Main.MyIDBox.Text = "0ABC"
                Main.AddrMask.Text = "F***"
                Main.RepeatEnable.Checked = True
                Main.RepeaterGrid.Item(0, 0).Value = "1***"
                Main.FreqTree.Nodes(3).Nodes(1).Text = "460.0000"
                Forms.DefaultValues.Show()
                ' The row is given as a comma-separated line with an empty first field, the name
                ' RXgain and the value 12, so the saved file carries a default-value entry as
                ' well.
                Forms.DefaultValues.AddDefaultValueRow(", RXgain,12")
                SaveRadioData(F)
                ' After saving, the default grid is reset and each edited field is overwritten, so
                ' the asserts after LoadProductConfig prove the values came from the file.
                Forms.DefaultValues.InitDefaultGrid()
                Main.MyIDBox.Text = "0000"
                Main.AddrMask.Text = "FFFF"
                Main.RepeaterGrid.Item(0, 0).Value = "0000"
                Main.FreqTree.Nodes(3).Nodes(1).Text = "450.0000"
            End Sub)
        ' The file stores each setting as a command, a space and its value, as ATMY 0ABC shows.
        Assert.Contains("ATMY 0ABC", File.ReadAllText(F))
        ' LoadProductConfig must return more than 40 for the file just saved.
        Assert.True(Act(Function() LoadProductConfig(F)) > 40)
        Assert.Equal("0ABC", Act(Function() Main.MyIDBox.Text))
        Assert.Equal("F***", Act(Function() Main.AddrMask.Text))
        Assert.Equal("1***", Act(Function() Main.RepeaterGrid.Item(0, 0).Value))
        Assert.Equal("460.0000", Act(Function() Main.FreqTree.Nodes(3).Nodes(1).Text))
        Assert.Equal("12", Act(Function() Forms.DefaultValues.ValuesGrid.Rows(0).Cells("Value").Value))
        Act(Sub() Forms.DefaultValues.Hide())
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePortAndPressedAgainDiscovers()
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        ' The same button disconnects when connected and discovers when not; each state is polled
        ' with WaitFor.
        Act(Sub() Main.OnLineButton.PerformClick())
        Assert.True(WaitFor(Function() Not Main.SerialPort1.IsOpen And Main.SatusTextTop.Text = "Disconnected."))
        Assert.False(Connected2Radio)
        Act(Sub() Main.OnLineButton.PerformClick())
        Assert.True(WaitFor(Function() Connected2Radio And Main.SerialPort1.IsOpen))
    End Sub

    <Fact>
    Public Sub BasicViewHidesWhatExpertShows()
        ' Basic view must drop TabPage2 but keep GXtab; Expert brings TabPage2 back.
        Act(Sub() Main.BasicToolStripMenuItem.PerformClick())
        Assert.False(Act(Function() Main.Interaction.TabPages.Contains(Main.TabPage2)))
        Assert.True(Act(Function() Main.Interaction.TabPages.Contains(Main.GXtab)))
        Act(Sub() Main.ExpertToolStripMenuItem.PerformClick())
        Assert.True(Act(Function() Main.Interaction.TabPages.Contains(Main.TabPage2)))
    End Sub

    <Fact>
    Public Sub StatisticsShowTheRadiosReplyInTheTerminal()
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        Act(Sub() Main.Button1.PerformClick())
        Assert.True(WaitFor(Function() Main.TerminalWindow.Text.Contains("Commands received")))
        Act(Sub() Main.Button2.PerformClick())
        Assert.True(WaitFor(Function() Main.TerminalWindow.Text.Contains("Pings")))
        Act(Sub() Main.Button4.PerformClick())
        Assert.True(WaitFor(Function() Main.TerminalWindow.Text.Contains("GPS mode")))
    End Sub

    <Fact>
    Public Sub PingShowsTheAnswerOrItsAbsence()
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        Act(Sub()
                Main.PingIDbox.Text = "0042"
                Main.PingButton.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Main.PingResult.Text = "OK. From 42 (-67dBm)"))
        Act(Sub()
                Main.PingIDbox.Text = "0007"
                Main.PingButton.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Main.SatusTextTop.Text = "No reply to PING"))
        Assert.Contains("PING: no reply", ErrorLog)
    End Sub

    <Fact>
    Public Sub BandScopeSweepsAndRestoresTheFrequency()
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        Act(Sub() Main.ReadButton.PerformClick())
        Settle()
        Dim Centre As String = Act(Function() Main.FreqTree.Nodes(0).Nodes(0).Text)
        Act(Sub()
                Main.ChannelNumber.Value = 1
                Main.Interaction.SelectedTab = Main.InteractionTab
            End Sub)
        ' The sweep starts behind a dialog that is answered OK; it must end with 17 points and an
        ' empty command queue.
        Begin(Sub() Main.BandScopeButton.PerformClick())
        Answer("OK")
        Assert.True(WaitFor(Function() Forms.Spectrum.SweepPoints.Count = 17 And Main.QueueSize.Text = "0"))
        Dim Peak = Act(Function() Forms.Spectrum.SweepPoints.OrderByDescending(Function(P) P.Level).First)
        Assert.Equal(Val(Centre), Peak.Freq, 3)
        Act(Sub() Forms.Spectrum.Close())
        Settle()
        ' Closing the scope must put channel 1's frequency back to the value read before the
        ' sweep.
        Assert.Equal(Centre, Act(Function() Main.FreqTree.Nodes(0).Nodes(0).Text))
    End Sub

    <Fact>
    Public Sub TestFunctionsReachTheRadio()
        Connect()
        Act(Sub()
                Main.Interaction.SelectedTab = Main.InteractionTab
                ' This is the same key line that set FactoryFunctions in the ini test, given
                ' straight to IniParse.
                IniParse("FactoryFunctions, 1")
            End Sub)
        Try
            Act(Sub() Main.Button3.PerformClick())
            Assert.True(Act(Function() RadioIsTransmitting And Main.UnkeyButton.BackColor = Drawing.Color.Red))
            Settle()
        Finally
            Act(Sub() Main.UnkeyButton.PerformClick())
        End Try
        Assert.True(WaitFor(Function() Main.TerminalWindow.Text.Contains("UNKEYED")))
        Assert.False(RadioIsTransmitting)
        Act(Sub() Main.Button8.PerformClick())
        Settle()
        ' Button8 must set the power box to 10.
        Assert.Equal(10, Act(Function() CInt(Main.PowerOutputSetting.Value)))
        Act(Sub() Main.Button6.PerformClick())
        Settle()
        Assert.True(Act(Function() Val(Main.RSSIval.Text) < 0))
        Assert.Equal(100, Act(Function() CInt(Main.Balance.Value)))
        Act(Sub() Main.Button12.PerformClick())
        ' Button12 must open the DefaultValues form, which is then hidden again.
        Assert.True(Act(Function() Forms.DefaultValues.Visible))
        Act(Sub() Forms.DefaultValues.Hide())
    End Sub

    <Fact>
    Public Sub TypingInTheTerminalTalksToTheRadio()
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        Dim Press = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Act(Sub()
                Main.TerminalWindow.Clear()
                For Each C As Char In "ATSL" & vbCr
                    Press.Invoke(Main.TerminalWindow, New Object() {New KeyPressEventArgs(C)})
                Next
            End Sub)
        Assert.True(WaitFor(Function() Main.TerminalWindow.Text.Contains("100234")))
    End Sub

    <Fact>
    Public Sub WmxSendsACommandAndListsTheResponse()
        Connect()
        Act(Sub() Main.Interaction.SelectedTab = Main.InteractionTab)
        Act(Sub()
                Main.WMXToolStripMenuItem.PerformClick()
                Forms.WMX.TXcommandButton.Checked = True
                Forms.WMX.TextBox1.Text = "ATSL"
                Forms.WMX.DestinationBox.Text = "5"
                Forms.WMX.BinaryDebugCheck.Checked = True
                Forms.WMX.SendButton.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Forms.WMX.RxMessageView.Rows.Cast(Of DataGridViewRow).Any(Function(R) ("" & R.Cells("Data").Value).Contains("100234") And ("" & R.Cells("Source").Value).StartsWith("0001"))))
        ' With BinaryDebugCheck ticked, the serial viewer must be shown.
        Assert.True(Act(Function() Forms.SerialViewer.Visible))
        Assert.True(Act(Function() Forms.WMX.ProcessWMX(Chr(1) & "D5!1" & Chr(2) & "REPORT 1" & Chr(16) & Chr(3) & Chr(4))))
        ' What Send writes, caught on a pseudo-terminal of its own, ends at the frame's EOT.
        Dim Link As String = Temp("wmx"), Sent As String = Temp("sent")
        ' socat copies one way (-u) from a raw, echo-free pseudo-terminal linked at Link into the
        ' file Sent, so the bytes written to the port can be read back.
        Using Capture As Process = Process.Start("socat", "-u PTY,link=" & Link & ",raw,echo=0 CREATE:" & Sent)
            Assert.True(WaitFor(Function() File.Exists(Link)))
            Act(Sub()
                    ' The port is reopened on the link for one send and closed again before the
                    ' file is checked.
                    Main.SerialPort1.Close()
                    Main.SerialPort1.PortName = Link
                    Main.SerialPort1.Open()
                    Forms.WMX.SendButton.PerformClick()
                    Main.SerialPort1.Close()
                End Sub)
            Assert.True(WaitFor(Function() File.ReadAllBytes(Sent).LastOrDefault = 4))
            ' The sent frame must contain no zero byte.
            Assert.DoesNotContain(CByte(0), File.ReadAllBytes(Sent))
            ' socat keeps running after the port closes, so it is killed before Using disposes it.
            Capture.Kill()
        End Using
        Act(Sub() Forms.WMX.Hide())
    End Sub

    <Fact>
    Public Sub SerialViewerShowsWhatIsSentAndReceivedInTextAndHex()
        Connect()
        Act(Sub()
                Main.Interaction.SelectedTab = Main.InteractionTab
                Main.WMXToolStripMenuItem.PerformClick()
                Forms.WMX.BinaryDebugCheck.Checked = True
                Main.Button1.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Main.TerminalWindow.Text.Contains("Commands received")))
        Settle()
        ' Reads the first cell of rows 0 and 1 of the TX grid, then of the RX grid.
        Dim Cells = Function() Act(Function() (From G In {Forms.SerialViewer.DataGridViewTX, Forms.SerialViewer.DataGridViewRX}, R In {0, 1} Select CStr(G.Rows(R).Cells(0).Value)).ToArray)
        Assert.Equal({vbCr, "D", vbLf, "A"}, Cells())
        Act(Sub() Forms.SerialViewer.Button1.PerformClick())
        ' The viewer's Button1 must reset all four cells to 0.
        Assert.Equal({"0", "0", "0", "0"}, Cells())
        Act(Sub()
                Forms.WMX.BinaryDebugCheck.Checked = False
                Forms.WMX.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub TcpDialogWaitsThenCountsWhatAClientSends()
        Act(Sub()
                Main.ConfgureTCPIPConnectionToolStripMenuItem.PerformClick()
                ' Listening on port 47311 must show WAITING; once a client connects and sends the
                ' five bytes of hello, the status must read RUNNING with 5 bytes received.
                Forms.IPComm.PortTexBox.Text = "47311"
                Forms.IPComm.TCP_listen.Checked = True
            End Sub)
        Assert.True(WaitFor(Function() Forms.IPComm.ConnectionStatus.Text = "WAITING"))
        Using Client As New Net.Sockets.TcpClient("127.0.0.1", 47311)
            Client.GetStream.Write(System.Text.Encoding.ASCII.GetBytes("hello"), 0, 5)
            Assert.True(WaitFor(Function() Forms.IPComm.ConnectionStatus.Text = "RUNNING" And Forms.IPComm.RXbyteText.Text = "5"))
        End Using
        ' Switches TCP back to none before the form is hidden.
        Act(Sub() Forms.IPComm.TCP_none.Checked = True)
        Act(Sub() Forms.IPComm.Hide())
    End Sub

    <Fact>
    Public Sub HelpShowsTheVersionAndOpensTheHelpFileInTheViewer()
        Begin(Sub() Main.AboutToolStripMenuItem.PerformClick())
        ' About must show a dialog naming the version, which is dismissed with OK.
        Assert.Contains("Version 1.0.0", Answer("OK"))
        ' As the README starts it: from its output folder, with xchm as the help viewer.
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(Manager).Assembly.Location)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "xchm")
        Assert.True(File.Exists("RMhelp.chm"))
        ' Finds an xchm process whose command line, read from the Linux /proc file system, names
        ' the help file.
        Dim Viewer = Function() Process.GetProcessesByName("xchm").FirstOrDefault(Function(P) File.ReadAllText("/proc/" & P.Id & "/cmdline").Contains("RMhelp.chm"))
        For Each Item In {Main.ContentsToolStripMenuItem, Main.IndexToolStripMenuItem}
            ' Each menu item must start a viewer; it is killed and awaited before the next item,
            ' so the next search cannot find the old process.
            Begin(Sub() Item.PerformClick())
            Assert.True(WaitFor(Function() Viewer() IsNot Nothing))
            Using P As Process = Viewer()
                P.Kill()
                P.WaitForExit()
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ExitWritesTheIniAndEndsTheProgram()
        Dim Form As Manager = Main
        ' ConfigFile is pointed at a temp path so that exiting writes there; the old path is then
        ' put back and Restart called, because the form is disposed after exit.
        Dim Ini As String = ConfigFile
        ConfigFile = Temp("Manager.ini")
        Act(Sub() Form.ExitToolStripMenuItem.PerformClick())
        Assert.True(WaitFor(Function() Form.IsDisposed))
        Assert.Contains("SerPortNum", File.ReadAllText(ConfigFile))
        ConfigFile = Ini
        Restart()
    End Sub

End Class
