Public Module INIsubs

    'Configure the specified models as set in the configuration file.
    'This allows on-the-fly configuration of the interface.
    'Return the number of successful items processed.
    Function LoadProductConfig(ConfigFile As String) As Integer
        On Error GoTo FileError

        Dim tStr As String, key As String, value As String
        Dim FileLineCount As Integer, I As Integer

        ' Closes file number 3 first, so a handle left open by an earlier failed run does not
        ' block the FileOpen below.
        FileClose(3)

        If My.Computer.FileSystem.FileExists(ConfigFile) Then
            FileOpen(3, ConfigFile, OpenMode.Input)
            FileLineCount = 0
            While Not EOF(3)                'Loop until we reach the end of the setup file
                tStr = LineInput(3)         'Read one line from the setup file
                If Len(Trim(tStr)) > 0 Then     'ignore any blank lines
                    If Left(tStr, 1) <> "'" Then    'skip comment lines
                        key = CStr(GetCSWord(tStr, 1)) 'get the first token
                        ' A one-word line gives a key as long as the line itself, so it is skipped
                        ' and not counted.
                        If Len(key) < Len(tStr) Then 'if only one word skip to end
                            'Note the token is not always first.
                            value = Trim(Right(tStr, Len(tStr) - Len(key)))
                            Manager.ProcessACommand(Manager.ModelNumBox.SelectedIndex, key, value)
                            FileLineCount = FileLineCount + 1        'Increment the counter
                        End If
                    End If
                End If
            End While
            FileClose(3)
            'make sure all the command handlers issue a "get" command
            For I = 0 To Manager.FreqTree.Nodes.Count - 1
                ' Each top-level node must have at least two children, or this indexing throws
                ' into FileError.
                Manager.FreqTree.Nodes(I).Nodes(0).Checked = True  'specify fresh data in temp
                Manager.FreqTree.Nodes(I).Nodes(1).Checked = True
            Next I
        Else
            MsgBox("Configuration file open error. File name:" + ConfigFile)
        End If
        ' Runs both after a full read and when the file is missing, but not when reading fails
        ' part way.
        Manager.NoFactorySettings()
        Return (FileLineCount)
FileError:
        ' FileLineCount counts only the commands passed on, not the lines read, so blank and
        ' comment lines make the reported "Line" lower than the real file line.
        MsgBox("File Access Error!  File is corrupt or missing. Line:" + Str(FileLineCount) + " " + tStr)
        FileClose(3)
        Return (FileLineCount)
    End Function

    ' Save any radios we care about to this cfg file.
    Public Sub SaveConfig(ConfigFile As String)

        ' The current combo choices are copied into the globals first, so the file records what is
        ' selected now.
        SerBaud = Manager.COMBaudBox.SelectedItem   'update our values
        SerPortNum = Manager.ComPortList.SelectedItem

        Dim Success As Boolean = True
        Try
            FileOpen(2, ConfigFile, OpenMode.Output)

            PrintLine(2, "MANAGER Configuration file")
            ' IniParse has no SavedOn key, so this line is informational only.
            PrintLine(2, "SavedOn, " + DateString + ", " + TimeString)
            PrintLine(2, "SerPortNum, " + SerPortNum)
            PrintLine(2, "SerBaud, " + SerBaud)
            PrintLine(2, "MODEL, ", Trim(Manager.ModelNumBox.Text))
            PrintLine(2, "AutoDetectRadio, " + Str(IsTrue(Manager.AutoDetect.Checked)))
            PrintLine(2, "FactoryFunctions, " + Str(IsTrue(FactoryFunctions)))
            PrintLine(2, "END")

            FileClose(2)
        Catch ex As Exception
            FileClose(2)
            MsgBox("Cannot save " & ConfigFile & ". " & ex.Message)
            Return
        End Try

    End Sub

    ' Search for valid keywords in our ini file and do something about them.
    Public Sub IniParse(IniLine As String)
        Dim key As String
        ' Keys are matched without regard to case. Keys with no Case here, such as the header,
        ' SavedOn and END, are ignored.
        key = Trim(UCase(GetCSWord(IniLine, 1)))

        Select Case key
            Case (UCase("MyCompanyName"))
                MyCompanyName = GetCSWord(IniLine, 2)
            Case (UCase("RadioModel"))
                RadioModel = GetCSWord(IniLine, 2)
            Case (UCase("SerPortNum"))
                SerPortNum = GetCSWord(IniLine, 2)
            Case (UCase("SerBaud"))
                SerBaud = GetCSWord(IniLine, 2)
            Case (UCase("AutoDetectRadio"))
                ' Only a value of exactly 1 is read as true, using the numeric second field.
                Manager.AutoDetect.Checked = IsOne(GetCSInt(IniLine, 2))
            Case (UCase("FactoryFunctions"))
                FactoryFunctions = IsOne(GetCSInt(IniLine, 2))
                If FactoryFunctions Then
                    Manager.FactoryBox.Visible = True
                Else
                    Manager.FactoryBox.Visible = False
                End If
            Case (UCase("MODEL"))
                ' find a proper entry in our model type list and select it.
                Try
                    PositionCombo(Manager.ModelNumBox, Trim(CStr(GetCSWord(IniLine, 2))))
                    Manager.InitConfigWindows(Manager.ModelNumBox.SelectedIndex)
                Catch ex As Exception
                    MsgBox("Unsupported model: " & Trim((GetCSWord(IniLine, 2))))
                End Try
        End Select
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Open, read, and act upon the contents of the Manager.ini configuration file
    '----------------------------------------------------------------------------------------------
    Public Sub LoadConfig(ConfigFile As String)
        On Error GoTo FileError
        Dim tStr As String
        Dim I As Integer, ans As Integer

        FileClose(2)

        ' There is no existence check, so a missing file goes straight to FileError. There, "Yes"
        ' rewrites the file from the current control values, and "No" ends the whole application.
        FileOpen(2, ConfigFile, OpenMode.Input)
        I = 0
        While Not EOF(2)                'Loop until we reach the end of the setup file
            tStr = LineInput(2)         'Read one line from the setup file
            IniParse(tStr) ' find any keywords and apply their meaning.
            I = I + 1                   'Increment the counter
        End While
        FileClose(2)
        Exit Sub 'All done if no failure.

FileError:
        FileClose(2)
        ans = MsgBox("Critical Error!  Manager.ini file is corrupt or missing. Line:" + Str(I) + " " + tStr + vbCr + "Recreate it?", MsgBoxStyle.YesNo)
        If ans = MsgBoxResult.Yes Then
            SaveConfig(ConfigFile)
        Else
            End
        End If
    End Sub

    'Count the number of words in a string with comma separators.
    'FUNCTION RETURNS:  -------         Integer
    'This function returns an integer value of the number of words
    'in a string of text with commas separating the words.

    'ARGUMENTS:  -------         S           String
    'The "S" argument is the string which contains words or numbers
    'separated by commas.

    Public Function CountCSWords(S As Object) As Integer
        Dim N As Integer
        Dim S2 As String
        Dim Indx As Integer
        S2 = ""
        ' The comma is tested last, so it wins over "=". For "key=a,b" the count is 2.
        If InStr(S, "=") > 0 Then S2 = "="      'allow either syntax
        If InStr(S, ",") > 0 Then S2 = ","      'allow either syntax
        If S2 = "" Then S2 = " "                'opps, no separator char

        ' Empty text or a non-string argument counts as zero words.
        If VarType(S) <> VariantType.String Or Len(S) = 0 Then      'If the argument is not a valid
            CountCSWords = 0                                        'string, return zero
            Exit Function
        End If

        ' The count is separators plus one, so empty fields count too. "a,,b" gives 3.
        N = 1
        Indx = InStr(S, S2)  'Find the location of the first comma

        'Loop until no more commas found
        Do Until Indx = 0
            N = N + 1                           'Increment the number of words found
            Indx = InStr(Indx + 1, S, S2) 'Find the location of the next comma
        Loop

        CountCSWords = N                        'Store the number of words in the string

    End Function

    '----------------------------------------------------------------------------------------------
    'Get the "Indx" word from the given string.
    'Return a string.
    'Words are assumed to be separated by commas or "," or ":" :
    'RETURNS:     STRING          A string which contains the "Indx" word.

    'ARGUMENTS:  -------         S           String
    'The "S" argument is the string which contains words or numbers
    'separated by commas.

    'ARGUMENTS:  -------         Indx        Integer
    'The "Indx" argument tells which word to find and is sequentially
    'numbered from the left side of the string.
    '
    '----------------------------------------------------------------------------------------------
    Public Function GetWordInString(s As String, Indx As Integer)
        Dim i As Integer
        Dim strOut As String
        Dim word As Integer
        Dim infield As Boolean
        Dim c As String
        strOut = ""
        word = 0
        infield = False

        ' Any of comma, colon, space, semicolon or "=" ends a word. Runs of separators are
        ' collapsed, so empty fields are never counted. For "ATFR  915;x", word 2 is "915".
        For i = 1 To Len(s)
            c = Mid(s, i, 1)
            If InStr(",: ;=", c) = 0 Then
                infield = True
                strOut = strOut + c
            Else
                If infield Then
                    infield = False
                    word = word + 1
                    If word = Indx Then
                        Return strOut
                    End If
                    strOut = ""
                End If
            End If
        Next
        If infield Then word = word + 1
        ' If string contained the requested word, we are done.
        If word = Indx And infield Then
            ' Returns "" when Indx is below 1 or past the last word.
            GetWordInString = strOut
        Else
            GetWordInString = ""
        End If
    End Function

    ' This function tolerates either = or , as a separator
    ' and can handle any length of string
    Public Function GetCSWord(s As String, Indx As Integer)
        ' get just Field number Indx
        ' syntex can be: "field 1 ,  field 2, some more stuff"
        ' or    "paramaeter= value", or "paramter=value, more again",
        ' or   "word1,word2,word3"
        ' we will search for either , (comma) or =
        s = Trim(s)
        Dim S2 As String, J As Integer, K As Integer, lpos As Integer
        S2 = ""
        ' The separator is chosen by precedence: ":" over "," over "=", with a space as the
        ' fallback. "a:b,c" splits only on ":".
        If InStr(s, "=") > 0 Then S2 = "="
        If InStr(s, ",") > 0 Then S2 = ","
        If InStr(s, ":") > 0 Then S2 = ":"
        If S2 = "" Then S2 = " "

        ' Get total number of words
        Dim nWords As Integer
        ' The word count comes from CountCSWords, which knows only "," and "=" and never ":". An
        ' Indx past that count returns "".
        nWords = CountCSWords(s)

        ' Ensure the requested index is valid (within range).
        If Indx < 1 Or Indx > nWords Then
            Return ("")
        End If

        J = 1
        K = 1

        ' Strategy: Find the starting position of the word with
        ' the highest sequence number up to the one we want.
        For J = 2 To Indx
            ' Each pass jumps just past the next separator. Empty fields are kept, so in "a,,b"
            ' word 2 is "".
            K = InStr(K, s, S2) + 1    'Find the starting position of the desired word
        Next
        lpos = InStr(K, s, S2) - 1   'find the end of the word (position)
        ' InStr returns 0 when no separator follows, which makes lpos -1, so the word runs to the
        ' end of the string.
        If lpos <= 0 Or lpos < K Then lpos = Len(s) 'must have already been last one
        Return (Trim(Mid(s, K, lpos - K + 1)))   'remove any leading or trailing spaces.
    End Function

    ' This parses a given string and extracts the requested Index'th value or 0 if not found.
    Function GetCSInt(S As String, Indx As Integer) As Long
        On Error GoTo ErrTrap
        Dim J As Integer, K As Integer, lpos As Integer
        Dim tStr As String

        ' check for valid index here.
        Dim num As Integer
        num = CountCSWords(S)

        If Indx < 1 Or Indx > num Then
            Return (0)
        End If

        J = 1
        K = 1

        For J = 2 To Indx
            ' Fields are always split on commas, whatever separator the line uses.
            K = InStr(K, S, ",") + 1    'Find the starting posiion of the field
        Next
        lpos = InStr(K, S, ",") - 1
        If lpos <= 0 Or lpos < K Then lpos = Len(S)
        tStr = Trim(Mid(S, K, lpos - K + 1)) ' get the field text
        ' Convert to a number.
        If Len(tStr) > 0 Then
            ' Val reads only the leading number. "12abc" gives 12 and "abc" gives 0. The Double
            ' result is turned into a Long, and if that conversion fails, ErrTrap returns 0.
            Return (Val(tStr))
        Else
            Return (0)
        End If
ErrTrap:
        Return (0)
    End Function

    'Save the basic configuration data to a new or existing file.
    'Append if the file already exists
    Public Sub SaveRadioData(Fname As String)

        Dim S As System.IO.StreamWriter, I As Integer, MaskStr As String, MacStr As String, MyMacStr As String, RepMacStr As String, RepMaskStr As String
        ' True means append: each save adds a new block after any earlier ones in the same file.
        S = My.Computer.FileSystem.OpenTextFileWriter(Fname, True)

        With Manager
            ' With no model selected nothing is written, but the file is still opened and closed.
            If Manager.ModelNumBox.SelectedIndex >= 0 Then      ' make sure they selected a model before saving.
                S.WriteLine()   ' have a nice looking file.
                S.WriteLine("'Radio MANAGER Radio Setup file.")
                S.WriteLine("SavedOn, " + DateString + ", " + TimeString)
                S.WriteLine("MyCompanyName, " & MyCompanyName)
                S.WriteLine("Model, " & Manager.ModelNumBox.SelectedItem)
                S.WriteLine("ATSL " + .SerialBox.Text)
                S.WriteLine("ATVR " + .VersionBox.Text)
                ' Re-syncs SelectedIndex from the displayed text. The index is written, not the
                ' text. FindString matches by prefix and gives -1 when nothing matches.
                .OTABaudList.SelectedIndex = .OTABaudList.FindString(.OTABaudList.Text)
                If .OTABaudList.Enabled Then
                    ' Str puts a leading space before non-negative numbers, giving "ATR2  3". The
                    ' loader trims the value, so the double space is harmless.
                    S.WriteLine("ATR2 " + Str(.OTABaudList.SelectedIndex) + vbCr)
                End If
                If .GroupNum.Enabled Then
                    S.WriteLine("ATGP " + Str(.GroupNum.Value) + vbCr)
                End If
                If .BCLcheck.Enabled Then
                    S.WriteLine("ATBC " & Str(IsTrue(.BCLcheck.Checked)) + vbCr)
                End If
                If .MyIDBox.Enabled Then
                    S.WriteLine("ATMY " + .MyIDBox.Text)
                End If
                If .TOIDbox.Enabled Then
                    S.WriteLine("TOID " + .TOIDbox.Text)
                End If
                If .AddrMask.Enabled Then
                    S.WriteLine("ATMK " + .AddrMask.Text)
                End If
                ' do all the frequencies
                If .FreqTree.Enabled Then
                    ' Each channel is written as ATHP n followed by its ATFR and ATFT, so a replay
                    ' sets the frequencies of the selected channel. TotalChannels must not exceed
                    ' the number of tree nodes.
                    For I = 1 To TotalChannels
                        S.WriteLine("ATHP " + Trim(Str(I)))
                        S.WriteLine("ATFR " + Trim(.FreqTree.Nodes(I - 1).Nodes(0).Text))
                        S.WriteLine("ATFT " + Trim(.FreqTree.Nodes(I - 1).Nodes(1).Text))
                    Next
                    ' End with currently selected channel
                    S.WriteLine("ATHP " + Trim(Str(.ChannelNumber.Value)))
                End If
                If .Serial1BaudList.Enabled Then
                    .Serial1BaudList.SelectedIndex = .Serial1BaudList.FindString(.Serial1BaudList.Text)
                    S.WriteLine("ATBD " + Str(.Serial1BaudList.SelectedIndex) + vbCr)
                End If
                If .ComParity.Enabled Then
                    .ComParity.SelectedIndex = .ComParity.FindString(.ComParity.Text)
                    S.WriteLine("ATNB " & Str(.ComParity.SelectedIndex) + vbCr)
                End If
                If .HW_Flow_Control.Enabled Then
                    S.WriteLine("ATCH " + Str(IsTrue(.HW_Flow_Control.Checked)) + vbCr)
                End If
                If .StopBitsBox.Enabled Then
                    S.WriteLine("ATNS " + Str(.StopBitsBox.Value) + vbCr)
                End If
                If .NumDataBits.Enabled Then
                    S.WriteLine("ATND " + Str(.NumDataBits.Value) + vbCr)
                End If
                If .LEDsOFF.Enabled Then
                    S.WriteLine("ATL " + Str(IsTrue(.LEDsOFF.Checked)) + vbCr)
                End If

                ' Do some configuration, but not for all chips.
                .IOModeCombo.SelectedIndex = .IOModeCombo.FindString(.IOModeCombo.Text)
                If .IOModeCombo.Enabled Then
                    S.WriteLine("ATIO " + Str(.IOModeCombo.SelectedIndex) + vbCr)
                End If
                If .PowerOutputSetting.Enabled Then
                    S.WriteLine("ATPO " + Str(.PowerOutputSetting.Value) + vbCr)
                End If
                If .SerTimeout.Enabled Then
                    S.WriteLine("ATR3 " + Str(.SerTimeout.Value) + vbCr)
                End If
                If .MaxPacket.Enabled Then
                    S.WriteLine("ATTT " + Str(.MaxPacket.Value) + vbCr)
                End If
                If .RepeatEnable.Enabled Then
                    S.WriteLine("ATXR " + Str(IsTrue(.RepeatEnable.Checked)) + vbCr)
                End If

                ' do each repeater entry in the grid
                If .RepeatEnable.Checked And .RepeaterGrid.Enabled Then
                    For I = 1 To .RepeaterGrid.RowCount
                        ' Pads the grid text to exactly four characters, keeping the last four.
                        ' For example "1A" becomes "001A" and "12345" becomes "2345".
                        MacStr = Right("0000" & Trim(.RepeaterGrid.Item(0, I - 1).Value), 4)
                        MyMacStr = ""
                        MaskStr = ""
                        ConvertMask(MacStr, MaskStr, MyMacStr) 'break out my mac and mask
                        RepMaskStr = ""
                        RepMacStr = ""

                        MacStr = Right("0000" & Trim(.RepeaterGrid.Item(1, I - 1).Value), 4)
                        ConvertMask(MacStr, RepMacStr, RepMaskStr) 'break Repeater mac and mask
                        S.WriteLine("ATX " + Trim(Str(I)) + " " + MaskStr + " " + MyMacStr + " " + RepMacStr + " " + RepMaskStr + vbCr)
                    Next
                End If

                ' Do some configuration, but not for all chips.
                If .RemoteAccessCheck.Enabled Then
                    ' This setting is written inverted: a checked box gives IsTrue(False).
                    S.WriteLine("ATRV " + Str(IsTrue(Not (.RemoteAccessCheck.Checked))) + vbCr)
                End If

                ' handle the GPS stuff.
                If .GPSmode.Enabled Then
                    .GPSmode.SelectedIndex = .GPSmode.FindString(.GPSmode.Text)
                    S.WriteLine("GPS " + Str(.GPSmode.SelectedIndex) + vbCr)
                End If
                If .NMEAout.Enabled Then
                    S.WriteLine("NMEAOUT " + Str(IsTrue(.NMEAout.Checked)) + vbCr)
                End If
                If .TXrate.Enabled Then
                    S.WriteLine("TXRATE " + Str(.TXrate.Value) + vbCr)
                End If
                ' set the TDMA stuff
                If .SlotTimeBox.Enabled Then
                    S.WriteLine("SLOTTIME " + Str(.SlotTimeBox.Value) + vbCr)
                End If
                If .SlotQty.Enabled Then
                    S.WriteLine("SLOTQTY " + Str(.SlotQty.Value) + vbCr)
                End If
                If .FrameTime.Enabled Then
                    S.WriteLine("TDMATIME " + Str(.FrameTime.Value) + vbCr)
                End If
                ' Mute data input from TDMA system
                If .DataMute.Enabled Then
                    S.WriteLine("datamute " + Str(IsTrue(.DataMute.Checked)) + vbCr)
                End If
                ' set the Addressing mask
                If .AddrMask.Enabled Then
                    S.WriteLine("ATMK " + .AddrMask.Text + vbCr)
                End If
                ' Current WPL prefix
                If .WPLPrefix.Enabled Then
                    S.WriteLine("PREFIX " + .WPLPrefix.Text + vbCr) ' prefix string.
                End If

                If .IdleRate.Enabled Then
                    S.WriteLine("IDLERATE " + Str(.IdleRate.Value) + vbCr)
                End If
                If .TrigDXbox.Enabled Then
                    S.WriteLine("TRIGDX " + Str(.TrigDXbox.Value) + vbCr)
                End If
                If .TrigSpeed.Enabled Then
                    S.WriteLine("TRIGSPEED " + Str(.TrigSpeed.Value) + vbCr)
                End If
                If .ProxTrigger.Enabled Then
                    S.WriteLine("PROX " + Str(.ProxTrigger.Value) + vbCr)
                End If
                If .SlotNumber.Enabled Then
                    S.WriteLine("SLOTNUM " + Str(.SlotNumber.Value) + vbCr)
                End If
                If .NMEAinterval.Enabled Then
                    S.WriteLine("NMEARATE " + Str(.NMEAinterval.Value) + vbCr)
                End If
                ' Scan inputs to find asserted levels and set TrigPol accordingly.
                Manager.MakeInputBitPatterns()
                If .In1List.Enabled Then
                    S.WriteLine("TRIGBITS " + Str(RadioInputs.TrigBits) + vbCr) ' These must be set before new polarity
                End If
                If .In1List.Enabled Then
                    S.WriteLine("TRIGPOL " + Str(RadioInputs.TrigPol) + vbCr) ' is written to radio (MSB is vacant)
                End If
                If .In1List.Enabled Then
                    S.WriteLine("TRIGEX " + Str(RadioInputs.TrigEX) + vbCr)
                End If
                ' The key phrase is written only when encryption is both enabled and checked.
                If .EncryptionCheck.Enabled And .EncryptionCheck.Checked Then
                    S.WriteLine("KEYPHRASE " + Trim(.KeyPhrase.Text))
                End If

                ' Select a baud for the OTA serial bus
                If .SM0.Checked Then
                    S.WriteLine("ATSM 0")
                End If
                If .SM1.Checked Then
                    S.WriteLine("ATSM 1")
                End If
                If .SM2.Checked Then
                    S.WriteLine("ATSM 2")
                End If
                If .SM4.Checked Then
                    S.WriteLine("ATSM 4")
                End If
                If DefaultValues.Visible Then
                    If DefaultValues.ValuesGrid.Rows.Count > 0 Then
                        For Each My_Row As DataGridViewRow In DefaultValues.ValuesGrid.Rows
                            Try
                                ' Rows with no parameter or no value are skipped. A row that
                                ' throws is passed over, and the rest are still written.
                                If (Not (My_Row.Cells("Parameter").Value Is Nothing) And Not (My_Row.Cells("value").Value Is Nothing)) Then
                                    S.WriteLine("CalValue, " & My_Row.Cells("Parameter").Value.ToString() & "," & My_Row.Cells("Value").Value.ToString() & vbCr)
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                End If

                S.Close()
            Else
                S.Close()
                MsgBox("Please select a model before saving.")
            End If
        End With
    End Sub

End Module
