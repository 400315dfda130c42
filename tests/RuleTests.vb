' The rules, branches and error paths that the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub TdmaTimingRulesRefuseBadValuesOnlyForOtaModels()
        Act(Sub()
                ' With model index 2 and the first OTA baud, a slot time of 400 passes and 399
                ' fails, so 400 is the lowest slot time these settings accept.
                Main.ModelNumBox.SelectedIndex = 2
                Main.OTABaudList.SelectedIndex = 0
                Main.FrameTime.Value = 100
                Main.TXrate.Value = 100
                Main.SlotTimeBox.Value = 400
            End Sub)
        Assert.True(Act(Function() Main.ValidateSettings()))
        Act(Sub() Main.SlotTimeBox.Value = 399)
        ' Or evaluates both sides, so this also requires Update6 to stay unchecked after the
        ' refusal.
        Assert.False(Act(Function() Main.ValidateSettings() Or Main.Update6.Checked))
        Act(Sub()
                Main.SlotTimeBox.Value = 400
                Main.FrameTime.Value = 200
            End Sub)
        ' A frame time of 200 against a TX rate of 100 is refused and marks TXrate in LightSalmon.
        Assert.False(Act(Function() Main.ValidateSettings()))
        Assert.Equal(Drawing.Color.LightSalmon, Act(Function() Main.TXrate.BackColor))
        Act(Sub() Main.ModelNumBox.SelectedIndex = 1)
        Assert.True(Act(Function() Main.ValidateSettings()))
        ' Main is one Manager shared by every test, so the model index is put back.
        Act(Sub() Main.ModelNumBox.SelectedIndex = 2)
    End Sub

    <Fact>
    Public Sub KeyPhraseOf3To16CharactersIsStoredAndOthersRefused()
        Connect()
        Act(Sub()
                Main.Interaction.SelectedTab = Main.InteractionTab
                Main.ClearUpdates.PerformClick()
                Main.EncryptionCheck.Checked = True
                Main.KeyPhrase.Text = "ab"
            End Sub)
        ' Begin is used instead of Act because the refusal shows a modal box that would block
        ' Invoke until Answer presses OK.
        Begin(Sub() Main.WriteButton.PerformClick())
        Assert.Contains("3-16 characters", Answer("OK"))
        Settle()
        Act(Sub()
                Main.KeyPhrase.Text = "SECRET"
                Main.WriteButton.PerformClick()
            End Sub)
        Settle()
        Act(Sub()
                ' The phrase is cleared before reading, so the final check shows that the read
                ' restored it from the radio.
                Main.KeyPhrase.Text = ""
                Main.ReadButton.PerformClick()
            End Sub)
        Settle()
        Assert.Equal("SECRET", Act(Function() Main.KeyPhrase.Text))
    End Sub

    <Fact>
    Public Sub AnErrorReplyFailsTheStoreAndAnEmptyStoreIsRefused()
        Connect()
        Act(Sub()
                Main.Interaction.SelectedTab = Main.InteractionTab
                Main.ReadButton.PerformClick()
            End Sub)
        Settle()
        Act(Sub()
                Main.ClearUpdates.PerformClick()
                Main.FreqTree.Nodes(2).Nodes(0).Text = "480.0000"
                Main.FreqTree.Nodes(2).Nodes(0).Checked = True
                Main.Update1.Checked = True
                Main.WriteButton.PerformClick()
            End Sub)
        Settle()
        Assert.False(Successful)
        Assert.Contains("ATFR: ERROR", ErrorLog)
        Assert.Equal("Store finished with errors.", Act(Function() Main.SatusTextTop.Text))
        ' With all updates cleared, the write shows a modal box, so it runs through Begin.
        Begin(Sub()
                  Main.ClearUpdates.PerformClick()
                  Main.WriteButton.PerformClick()
              End Sub)
        Assert.Contains("Nothing was selected", Answer("OK"))
    End Sub

    <Fact>
    Public Sub OnlyFirmwareBeforeB16IsToldToSaveWhatIsStored()
        Connect()
        For Each Version As String In New String() {"B18", "A20"}
            Act(Sub()
                    Main.Interaction.SelectedTab = Main.InteractionTab
                    ' The version is set directly, without a new discovery, so only the firmware
                    ' check changes between passes.
                    FirmwareVersion = Version
                    Main.ClearUpdates.PerformClick()
                    Main.Update2.Checked = True
                    Main.WriteButton.PerformClick()
                End Sub)
            Settle()
            Act(Sub() Main.Button2.PerformClick())
            ' B18 must report Settings saved: 0 and A20 must report Settings saved: 1.
            Assert.True(WaitFor(Function() Main.TerminalWindow.Text.Contains("Settings saved: " & IIf(Version = "B18", 0, 1))))
        Next
    End Sub

End Class
