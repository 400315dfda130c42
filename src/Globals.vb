Public Module Globals

    ' What the Manager, the setup files and the other windows share.

    Public Enum CommStates
        IDLE
        DISCOVER
        OPERATING
    End Enum

    Public Enum viewMODES
        BASIC
        EXPERT
    End Enum

    ' Model indexes in ModelNumBox that use an over-the-air protocol with timing rules.
    Public Enum ProtocolTypes
        ORDINARY_RADIO_PROTOCOL = 1
        TDMA_OTA_PROTOCOL = 2
        CSMA_OTA_PROTOCOL = 5
    End Enum

    Public Structure RadioParameter
        Dim ReadIn As Boolean
        Dim Changed As Boolean
        Dim UserSet As Boolean
        Dim Parameter As String
    End Structure

    Public Structure InputPatterns
        Dim TrigBits As Integer
        Dim TrigPol As Integer
        Dim TrigEX As Integer
    End Structure

    Public Const MAX_CHANNELS As Integer = 16
    Public Const NumOfTrigBits As Integer = 3

    Public ComState As CommStates = CommStates.IDLE
    ' 0 nothing, 1 and 2 a store, 3 a read, 5 a disconnect.
    Public CurrentOperation As Integer = 0
    Public Connected2Radio As Boolean = False
    Public Successful As Boolean = True
    Public ErrorLog As String = ""
    Public ChangesSaved As Boolean = True
    Public RadioIsTransmitting As Boolean = False
    Public CurrentRadioType As Integer = -1
    Public FactoryFunctions As Boolean = False
    Public ProgramOperation As viewMODES = viewMODES.EXPERT

    Public MyCompanyName As String = ""
    Public RadioModel As String = "-"
    Public FirmwareVersion As String = "-"
    Public SerPortNum As String = ""
    Public SerBaud As String = ""
    Public LowerFreq As Single = 0
    Public UpperFreq As Single = 0
    Public LastRXfreq As Integer = 0
    Public TotalChannels As Integer = MAX_CHANNELS

    Public LastStoreDirectory As String = ""
    Public DataDirectory As String = "\Data"
    Public ConfigFile As String = My.Application.Info.DirectoryPath & "\Manager.ini"
    ' The default setup of each ModelNumBox entry: Data\<name>.rdat
    Public DefaultFileNames() As String = {"RV-M7", "RV-M7", "RV-M7-GX", "RV-M5", "RV-M3", "M7-PL"}
    ' Channels of each ModelNumBox entry.
    Public ModelChannels() As Integer = {16, 16, 16, 8, 4, 16}
    ' The shortest slot time (mS) that a position report needs at each OTABaudList speed.
    Public PositionDuration() As Integer = {400, 200, 100, 60, 40}

    Public RXfrequency(MAX_CHANNELS) As RadioParameter
    Public TXfrequency(MAX_CHANNELS) As RadioParameter
    Public IFbandwidth(MAX_CHANNELS) As RadioParameter
    Public TriggerBits(NumOfTrigBits - 1) As Integer
    Public RadioInputs As InputPatterns
    Public mytip As New ToolTip

    Public Function IsTrue(ByVal B As Boolean) As Integer
        If B Then Return 1 Else Return 0
    End Function

    Public Function IsOne(ByVal N As Long) As Boolean
        Return N = 1
    End Function

    ' Select the item that matches the text; an unknown text is an error for the caller.
    Public Sub PositionCombo(ByVal Combo As ComboBox, ByVal S As String)
        Dim i As Integer = Combo.FindStringExact(Trim(S))
        If i < 0 Then Throw New ArgumentException("No entry " & S & " in " & Combo.Name)
        Combo.SelectedIndex = i
    End Sub

    Public Sub PositionUpDown(ByVal UpDown As NumericUpDown, ByVal N As Decimal)
        If N < UpDown.Minimum Then N = UpDown.Minimum
        If N > UpDown.Maximum Then N = UpDown.Maximum
        UpDown.Value = N
    End Sub

    ' "B16" style versions: the letter first, then the number.
    Public Function VersionIsAtLeast(ByVal V As String) As Boolean
        Dim F As String = UCase(Trim(FirmwareVersion))
        V = UCase(Trim(V))
        If Len(F) < 2 OrElse Not IsNumeric(Mid(F, 2)) Then Return False
        If Left(F, 1) <> Left(V, 1) Then Return Left(F, 1) > Left(V, 1)
        Return Val(Mid(F, 2)) >= Val(Mid(V, 2))
    End Function

    ' Keep the hex digits and the * wildcard of an ID or mask, upper case, at most four.
    Public Function MakeHex(ByVal S As String) As String
        Dim i As Integer, c As String, n As String = ""
        For i = 1 To Len(S)
            c = UCase(Mid(S, i, 1))
            If InStr("0123456789ABCDEF*", c) > 0 And Len(n) < 4 Then n = n & c
        Next
        Return n
    End Function

    ' The address mask text ("F***", * standing for 0) as the decimal value ATMK takes.
    Public Sub MaskToDecimal(ByRef S As String)
        S = MakeHex(S).Replace("*", "0")
        If S = "" Then S = "0"
        S = Convert.ToInt32(S, 16).ToString
    End Sub

    ' A repeater ID such as "12**" as the accept word "1200" and the mask word "FF00".
    Public Sub ConvertMask(ByVal ID As String, ByRef Accept As String, ByRef Mask As String)
        Dim i As Integer, c As String
        Accept = "" : Mask = ""
        For i = 1 To 4
            c = UCase(Mid(ID, i, 1))
            If c = "*" Or c = "" Then
                Accept = Accept & "0" : Mask = Mask & "0"
            Else
                Accept = Accept & c : Mask = Mask & "F"
            End If
        Next
    End Sub

End Module
