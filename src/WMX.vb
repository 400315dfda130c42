Imports System.Windows.Forms
Public Class WMX

    Public Structure WMSpacket
        Public Source As String
        Public Destination As String
        Public Group As Byte
        Public DataBytes As Array
        Public ByteCount As String
        Public ControlByte As Byte
        Public Sequence As Integer
        Public RSSI As Integer
    End Structure
    ''' <summary>
    ''' Separator bytes 33 to 36 are the ASCII characters '!', '"', '#' and '$'. They split the
    ''' header fields. ProcessWMX searches for "!" directly, which is the same byte as WMX_S1.
    ''' </summary>
    Const WMX_S1 As Integer = 33, WMX_S2 As Integer = 34, WMX_S3 = 35, WMX_S4 = 36
    ''' <summary>
    ''' SOH opens a frame and SOT starts the payload. DLE followed by ETX closes the payload, and
    ''' EOT closes the frame.
    ''' </summary>
    Const WMX_SOH As Integer = 1, WMX_SOT As Integer = 2, WMX_ETX As Integer = 3, WMX_EOT As Integer = 4
    Const WMX_DLE As Integer = 16
    Const MAX_WMX_LEN = 1000
    ''' <summary>
    ''' got_data colours a row light blue when its control byte is WMX_RECIEVE_RSP. SendButton_Click
    ''' picks WMX_SEND_DATA or WMX_SEND_COMMAND depending on the radio button.
    ''' </summary>
    Const WMX_RECIEVE_DATA = &H42 '66
    Const WMX_RECIEVE_RSP = &H45 '69
    Const WMX_SEND_DATA = &H40
    Const WMX_SEND_COMMAND = &H44
    Const MAX_INPUT = 2000
    ''' <summary>
    ''' Each limit is checked after a byte is stored, so a field holds at most this many characters.
    ''' A 4-character ID is accepted, and a fifth character makes TheIndex 5, which triggers
    ''' ErrorWithRX.
    ''' </summary>
    Const MAX_ID_LEN = 4, MAX_GROUP_LEN = 3, MAX_SEQ_LEN = 3, MAX_CKS_LEN = 4, MAX_RSSI_LEN = 4
    ''' <summary>
    ''' Timer1_Tick abandons a frame that has been in progress longer than this.
    ''' </summary>
    Const RXTIMEOUT = 500 ' milliseconds
    ''' <summary>
    ''' States of the byte-at-a-time receiver in InputWMXchars. FORMAT_ERROR is set on buffer
    ''' overflow and is handled by the Case Else reset.
    ''' </summary>
    Enum WMXrxing
        NO_CHARS_YET
        GOT_SOH
        GOT_CONTROL
        GOT_SEPARATOR_1
        GOT_SEPARATOR_2
        GOT_SEPARATOR_3
        GOT_SEPARATOR_4
        GOT_START_OF_DATA
        GOT_BINARY_FLAG
        GOT_END_OF_DATA
        GOT_A_DLE
        GOT_END_OF_TRANSMISSION
        FORMAT_ERROR
        GOOD_MESSAGE_RECEIVED
    End Enum
    Const MAX_MESSAGE_ROWS As Integer = 500

    ''' <summary>
    ''' CharsIn keeps the raw bytes of the current frame. CharCount is zeroed whenever a frame
    ''' completes, fails or is ignored as noise.
    ''' </summary>
    Dim CharsIn(MAX_INPUT) As Byte
    Dim CharCount As Integer = 0
    ''' <summary>
    ''' Timer1_Tick treats any state above NO_CHARS_YET as a frame in progress.
    ''' </summary>
    Dim WMX_RXstate As Integer = WMXrxing.NO_CHARS_YET
    Dim SourceID(MAX_ID_LEN) As Byte
    Dim DestinationID(MAX_ID_LEN) As Byte
    Dim GroupNum(MAX_GROUP_LEN) As Byte
    Dim SequenceNum(MAX_SEQ_LEN) As Byte
    ''' <summary>
    ''' TheIndex is the shared write position for whichever field the current state is filling. It
    ''' is reset to 0 at each field boundary.
    ''' </summary>
    Dim TheIndex As Integer = 0
    ''' <summary>
    ''' RXdataBytes holds the unescaped payload. RxDataLength counts its real bytes, excluding the
    ''' zero written after the last one.
    ''' </summary>
    Dim RXdataBytes(MAX_INPUT) As Byte
    Dim TheChecksum(MAX_CKS_LEN) As Byte
    Dim TheRSSI(MAX_RSSI_LEN) As Byte
    Dim RxControlByte As Byte
    Dim WMXmessagesReceived As Long = 0
    ''' <summary>
    ''' RxMessageTimer holds milliseconds accumulated by Timer1_Tick while a frame is open. It is
    ''' zeroed while the receiver is idle.
    ''' </summary>
    Dim RxMessageTimer As Integer = 0
    Dim RxDataLength As Integer = 0
    Dim RxMessageCount As Long = 0
    Dim WMX_msg_errorcount As Long = 0
    ''' <summary>
    ''' Feeds a string through the receiver one character at a time. System.Convert.ToByte(Char)
    ''' throws for characters above 255.
    ''' </summary>
    Public Sub WMXdataStream(ByVal S As String)
        Dim c As Char
        For Each c In S.ToArray
            InputWMXchars(System.Convert.ToByte(c))
        Next
    End Sub
    ''' <summary>
    ''' Header fields arrive in this order: SOH, control, destination, S1, source, then optional S2
    ''' group, S3 sequence and S4 RSSI, then SOT, payload, DLE ETX, checksum, EOT. GoodWMXrx runs
    ''' only when EOT arrives in the checksum state.
    ''' </summary>
    Public Sub InputWMXchars(ByVal C As Byte)
        ' The byte is stored before the limit check. Once CharCount passes MAX_INPUT the state
        ' becomes FORMAT_ERROR, and the Select below falls into Case Else in this same call and
        ' resets.
        CharsIn(CharCount) = C : CharCount += 1
        If CharCount > MAX_INPUT Then WMX_RXstate = WMXrxing.FORMAT_ERROR
        ' The on-screen counters are updated only while the form is shown.
        If Me.Visible Then
            BytesInText.Text = Str(CharCount)
            WMXcounttext.Text = Str(WMXmessagesReceived)
        End If
        Select Case WMX_RXstate
            Case WMXrxing.NO_CHARS_YET
                ' Bytes before an SOH are discarded, and the counters are zeroed so line noise
                ' never accumulates.
                If C <> WMX_SOH Then
                    CharCount = 0
                    RxMessageTimer = 0
                Else
                    WMX_RXstate = WMXrxing.GOT_SOH
                    ' Zeroes the ID, RSSI, checksum and group buffers. GoodWMXrx reads them as
                    ' zero-terminated, so leftovers from an earlier frame would otherwise leak in.
                    ClearWMXrx()
                End If
            Case WMXrxing.GOT_SOH
                ' will check for control
                WMX_RXstate = WMXrxing.GOT_CONTROL
                ' The byte right after SOH is taken as the control byte without any check.
                RxControlByte = C
                TheIndex = 0
                RxDataLength = 0
            Case WMXrxing.GOT_CONTROL
                ' Destination IDnumber after control character
                If C = WMX_S1 Then
                    WMX_RXstate = WMXrxing.GOT_SEPARATOR_1 ' got first separator
                    TheIndex = 0
                Else
                    DestinationID(TheIndex) = C : TheIndex += 1
                End If
                ' Destination bytes are collected until S1. For example, "12345" overflows at the
                ' fifth byte and the frame is dropped.
                If TheIndex > MAX_ID_LEN Then ErrorWithRX()

            ' S2, S3 or S4 may all end the source ID, so the group, sequence and RSSI fields are
            ' each optional.
            Case WMXrxing.GOT_SEPARATOR_1
                ' Source ID starts after S1 separator
                If C = WMX_S2 Then
                    WMX_RXstate = WMXrxing.GOT_SEPARATOR_2
                    TheIndex = 0 ' got second separator
                ElseIf C = WMX_S4 Then
                    WMX_RXstate = WMXrxing.GOT_SEPARATOR_4
                    TheIndex = 0 ' Got S4

                ElseIf C = WMX_S3 Then
                    WMX_RXstate = WMXrxing.GOT_SEPARATOR_3
                    TheIndex = 0 ' Got S3 
                Else
                    SourceID(TheIndex) = C : TheIndex += 1
                End If
                If TheIndex > MAX_ID_LEN Then ErrorWithRX()
            Case WMXrxing.GOT_SEPARATOR_2
                ' Group number comes after separator 2 or S3 or S4
                If C = WMX_S3 Then
                    WMX_RXstate = WMXrxing.GOT_SEPARATOR_3  ' got third separator
                    TheIndex = 0
                ElseIf C = WMX_S4 Then
                    WMX_RXstate = WMXrxing.GOT_SEPARATOR_4
                    TheIndex = 0 ' Got S4 
                Else
                    GroupNum(TheIndex) = C : TheIndex += 1
                End If
                ' This test runs after the Else branch, so an SOT byte has already been stored
                ' into GroupNum before the state switches. TheIndex is then reset so the limit
                ' check below passes.
                If C = WMX_SOT Then   ' I am not sure if i got sequence
                    WMX_RXstate = WMXrxing.GOT_START_OF_DATA : TheIndex = 0
                End If
                ' GroupNum has slots 0 to 3, so at most three group characters are accepted.
                If TheIndex > MAX_GROUP_LEN Then ErrorWithRX()
            ' The sequence field is ended by either SOT or S4.
            Case WMXrxing.GOT_SEPARATOR_3
                ' not sure if I received sequence number, so this could also have new seperator or sot
                If C = WMX_SOT Then
                    WMX_RXstate = WMXrxing.GOT_START_OF_DATA : TheIndex = 0
                ElseIf C = WMX_S4 Then          ' I am not sure if I got a sequence number
                    WMX_RXstate = WMXrxing.GOT_SEPARATOR_4
                    TheIndex = 0 ' Got S4 
                Else
                    SequenceNum(TheIndex) = C : TheIndex += 1
                End If
                If TheIndex > MAX_SEQ_LEN Then ErrorWithRX()

            ' Digits after S4 are the RSSI text, which GoodWMXrx turns into a negative number.
            Case WMXrxing.GOT_SEPARATOR_4
                ' s4 can be after group, sequence or the checksum
                If C = WMX_SOT Then
                    WMX_RXstate = WMXrxing.GOT_START_OF_DATA : TheIndex = 0
                Else
                    TheRSSI(TheIndex) = C : TheIndex += 1
                End If
                If TheIndex > MAX_RSSI_LEN Then ErrorWithRX()
            ' In the payload, DLE begins an escape pair and 0xFF marks the next byte as
            ' complemented. Any other byte is stored as is, with a 0 written after it so the
            ' buffer also reads as a terminated string.
            Case WMXrxing.GOT_START_OF_DATA
                ' Wait for DLE, 0xFF, or real DATA
                If C = WMX_DLE Then
                    WMX_RXstate = WMXrxing.GOT_A_DLE
                ElseIf C = &HFF Then
                    WMX_RXstate = WMXrxing.GOT_BINARY_FLAG
                Else
                    RXdataBytes(TheIndex) = C : TheIndex += 1
                    RXdataBytes(TheIndex) = 0 ' null terminate string
                    RxDataLength = TheIndex
                End If
                If TheIndex > MAX_INPUT Then ErrorWithRX()
            ' Undoes the sender's 0xFF escape. For example, FF then 252 stores 255 - 252 = 3
            ' (ETX), matching BinaryEncodeWMX.
            Case WMXrxing.GOT_BINARY_FLAG
                ' Data here is one's complement of actual data !!
                RXdataBytes(TheIndex) = 255 - C : TheIndex += 1
                RXdataBytes(TheIndex) = 0 ' null terminate string
                RxDataLength = TheIndex
                WMX_RXstate = WMXrxing.GOT_START_OF_DATA
            ' Only DLE ETX ends the payload. After any other byte, the DLE was literal data, so
            ' both bytes are kept. For example, DLE 'A' stores 16 and 65, and RxDataLength grows
            ' by 2.
            Case WMXrxing.GOT_A_DLE
                If C = WMX_ETX Then
                    WMX_RXstate = WMXrxing.GOT_END_OF_DATA : TheIndex = 0
                Else
                    RXdataBytes(TheIndex) = WMX_DLE : TheIndex += 1
                    RXdataBytes(TheIndex) = C : TheIndex += 1
                    ' Count 2 characters for DLE coded string to help know when to stop !
                    ' Necessary if string validity changes
                    RxDataLength = TheIndex
                    WMX_RXstate = WMXrxing.GOT_START_OF_DATA
                End If
                If TheIndex > MAX_INPUT Then ErrorWithRX()
            ' Bytes between DLE ETX and EOT fill TheChecksum, up to four.
            Case WMXrxing.GOT_END_OF_DATA
                If C <> WMX_EOT Then
                    TheChecksum(TheIndex) = C : TheIndex += 1
                Else : WMX_RXstate = WMXrxing.NO_CHARS_YET
                    ' GoodWMXrx must run before ClearWMXrx, because it reads the ID and RSSI
                    ' buffers that ClearWMXrx zeroes.
                    GoodWMXrx()
                    ClearWMXrx()
                    CharCount = 0 : WMXmessagesReceived += 1
                End If
                If TheIndex > MAX_CKS_LEN Then ErrorWithRX()

            ' Reached for FORMAT_ERROR. It resets like ErrorWithRX but does not add to the error
            ' count.
            Case Else ' Unrecognized state - 
                WMX_RXstate = WMXrxing.NO_CHARS_YET ' reset
                ClearWMXrx()
                CharCount = 0

        End Select
    End Sub

    ''' <summary>
    ''' The packet and payload string are passed ByRef. got_data handles them in exactly this shape.
    ''' </summary>
    Public Delegate Sub WMXrx(ByRef SA As WMSpacket, ByRef TheData As String)
    Public Event WMXReceived As WMXrx
    ''' <summary>
    ''' Builds a WMSpacket from the receiver buffers once EOT arrives. Each ID is read until its
    ''' first zero byte or index MAX_ID_LEN.
    ''' </summary>
    Public Sub GoodWMXrx()
        Dim C As Byte
        Dim i As Integer
        Dim s As String = ""
        Dim WMSP As WMSpacket
        Dim di As Int16 = 0

        s = "" : WMSP.Source = ""
        For di = 0 To MAX_ID_LEN
            If SourceID(di) = 0 Then Exit For
            WMSP.Source = WMSP.Source & System.Convert.ToChar(SourceID(di))
        Next
        WMSP.Destination = ""
        For di = 0 To MAX_ID_LEN
            If DestinationID(di) = 0 Then Exit For
            WMSP.Destination = WMSP.Destination & System.Convert.ToChar(DestinationID(di))
        Next
        ' Collects leading ASCII digits of the RSSI and stops at the first non-digit. For example,
        ' bytes "87" followed by 0 give s = "87", which becomes RSSI -87.
        WMSP.RSSI = 0 : s = ""
        For di = 0 To MAX_RSSI_LEN
            C = TheRSSI(di)
            If (C >= CByte(&H30)) And (C <= CByte(&H39)) Then
                s = s & System.Convert.ToChar(C)
            Else
                i = 0 : Exit For
            End If
        Next
        WMSP.RSSI = Val(s) * -1
        WMSP.ControlByte = RxControlByte
        ' Get data part
        s = ""
        ' System.Convert.ToChar(Byte) maps each byte 0 to 255 to the same code point. Control and
        ' 0xFF values therefore survive into the string.
        For di = 0 To RxDataLength - 1
            s = s & System.Convert.ToChar(RXdataBytes(di))
        Next

        WMSP.DataBytes = s.ToCharArray
        ' Handlers run synchronously inside this call, so got_data's grid updates happen on
        ' whichever thread fed the bytes in.
        RaiseEvent WMXReceived(WMSP, s)

    End Sub
    ''' <summary>
    ''' Inserts each received message as row 0, so the newest appears at the top.
    ''' </summary>
    Sub got_data(ByRef WXmsg As WMSpacket, ByRef Mssg As String) Handles Me.WMXReceived
        Dim datstr As String
        ' Creates the columns if they are missing, for messages raised before WMX_Load has run.
        If RxMessageView.Columns.Count = 0 Then InitRXView()
        RxMessageView.Rows.Insert(0)
        RxMessageCount += 1
        RxMessageView.Rows(0).Cells("Source").Value = WXmsg.Source.ToString
        RxMessageView.Rows(0).Cells("Destination").Value = WXmsg.Destination.ToString
        RxMessageView.Rows(0).Cells("data").Value = Mssg
        If WXmsg.ControlByte = WMX_RECIEVE_RSP Then
            RxMessageView.Rows(0).Cells("Control").Style.BackColor = Color.LightBlue
        Else : RxMessageView.Rows(0).Cells("Control").Style.BackColor = Color.White
        End If
        RxMessageView.Rows(0).Cells("Control").Value = (WXmsg.ControlByte.ToString)
        RxMessageView.Rows(0).Cells("MessageNum").Value = (RxMessageCount.ToString)
        RxMessageView.Rows(0).Cells("RSSI").Value = WXmsg.RSSI.ToString
        datstr = DateTime.Now.ToString
        RxMessageView.Rows(0).Cells("Time").Value = datstr

        ' At MAX_MESSAGE_ROWS the second-to-last row is removed. That is the oldest inserted row
        ' when the grid's last row is its new-row placeholder.
        If RxMessageView.Rows.Count >= MAX_MESSAGE_ROWS Then RxMessageView.Rows.RemoveAt(RxMessageView.Rows.Count - 2)
    End Sub
    ''' <summary>
    ''' Abandons the current frame, returns to waiting for SOH and counts the failure. Timer1_Tick
    ''' shows the count in ErrCount.
    ''' </summary>
    Private Sub ErrorWithRX()
        ClearWMXrx() : CharCount = 0 : WMX_RXstate = WMXrxing.NO_CHARS_YET
        WMX_msg_errorcount += 1
    End Sub
    ''' <summary>
    ''' Indices 0 to 4 cover every slot of the ID, checksum and RSSI buffers, and 0 to 2 cover the
    ''' group characters. The zeros act as the terminators GoodWMXrx looks for.
    ''' </summary>
    Private Sub ClearWMXrx()
        Dim i As Integer = 0
        For i = 0 To 4
            SourceID(i) = 0 : DestinationID(i) = 0 : TheChecksum(i) = 0 : TheRSSI(i) = 0
        Next
        GroupNum(0) = 0 : GroupNum(1) = 0 : GroupNum(2) = 0 : TheIndex = 0
    End Sub

    ''' <summary>
    ''' Each entry is "COMMAND , description". The CommandList handlers copy the text before the
    ''' comma into TextBox1. Setting SelectedIndex fires SelectedIndexChanged, which preloads
    ''' "ATVR".
    ''' </summary>
    Private Sub WMX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitRXView()
        CommandList.Items.Add("ATVR     ,  Retreive firmware version")
        CommandList.Items.Add("ATSL     ,  Retreive serial number")
        CommandList.Items.Add("REPORT   ,  GPS Position reporting. 0=Off, 1=On")
        CommandList.Items.Add("GPSPING  ,  Ping a unit to report its position back")
        CommandList.Items.Add("TXQTY    ,  Command a unit to report n times")
        CommandList.Items.Add("REPORT 0 ,  Turn GPS Reporting OFF.")
        CommandList.Items.Add("REPORT 1 ,  Turn GPS Reporting ON.")
        CommandList.Items.Add("SETOUT   ,  Set digital output n  high.")
        CommandList.Items.Add("CLROUT   ,  Clear digital output n low.")
        CommandList.Items.Add("READOUT  ,  Read the digital output current state.")
        CommandList.Items.Add("READIN   ,  Read the digital input current state.")
        CommandList.SelectedIndex = 0


    End Sub
    ''' <summary>
    ''' got_data addresses cells by these column names.
    ''' </summary>
    Public Sub InitRXView()
        ' initilaize columns
        RxMessageView.Columns.Add("MessageNum", "Mssg #")
        RxMessageView.Columns("MessageNum").Width = 50
        RxMessageView.Columns.Add("Source", "Source")
        RxMessageView.Columns("Source").Width = 50
        RxMessageView.Columns.Add("Destination", "Dest.")
        RxMessageView.Columns("Destination").Width = 50
        RxMessageView.Columns.Add("RSSI", "RSSI")
        RxMessageView.Columns("RSSI").Width = 40
        RxMessageView.Columns.Add("Control", "Type")
        RxMessageView.Columns("Control").Width = 40
        RxMessageView.Columns.Add("Data", "Data in Message")
        RxMessageView.Columns("Data").Width = 150
        RxMessageView.Columns.Add("Time", "Time / Date")
        RxMessageView.Columns("Time").Width = 130
    End Sub
    ''' <summary>
    ''' Parses a complete frame string in one pass using 1-based InStr positions. Fields are
    ''' extracted only when SOT comes before ETX, ETX before EOT, and EOT lies within MAX_WMX_LEN.
    ''' If there is no EOT, i is 0 and nothing is parsed. The function returns True in every case.
    ''' </summary>
    Public Function ProcessWMX(ByVal WMX As String) As Boolean
        Dim s As String, C As Byte
        Dim Source_start As Integer
        Dim DataStart As Integer, DataEnd As Integer
        Dim i As Integer, j As Integer
        Dim WMS As WMSpacket
        Dim NumString As String
        Dim pos As Integer, count As Integer

        Source_start = InStr(WMX, "!")
        Dim startSequence = InStr(WMX, Chr(WMX_S2))
        Dim startRSSI = InStr(WMX, Chr(WMX_S4))
        DataStart = InStr(WMX, Chr(WMX_SOT))

        DataEnd = InStr(WMX, Chr(WMX_ETX))
        i = InStr(WMX, Chr(WMX_EOT))

        If (DataStart > 0) And (DataEnd > DataStart) And (i < MAX_WMX_LEN) And (DataEnd < i) And (DataStart < DataEnd) Then
            '' get destination ID
            pos = 2
            s = Mid(WMX, pos, 1)
            WMS.Destination = ""
            ' Separators and framing bytes are all below &H30, so each field scan stops at the
            ' next of them.
            While (Asc(s) >= &H30) And (j < 5) And (pos < DataStart)
                WMS.Destination = WMS.Destination & s : pos += 1
                s = Mid(WMX, pos, 1)
            End While

            '' get source ID
            WMS.Source = ""
            If Source_start > 0 Then
                pos = Source_start + 1
                s = Mid(WMX, pos, 1)
                While (Asc(s) >= &H30) And (j < 5) And (pos < DataStart)
                    WMS.Source = WMS.Source & s : pos += 1
                    s = Mid(WMX, pos, 1)
                End While
            End If

            WMS.Sequence = 0 : NumString = ""
            If startSequence > 0 Then
                pos = startSequence + 1
                s = Mid(WMX, pos, 1)
                ' Sequence and RSSI scans are bounded by the EOT position, not by SOT.
                While (Asc(s) >= &H30) And (j < 5) And (pos < i)
                    NumString = NumString + s : pos += 1
                    s = Mid(WMX, pos, 1)
                End While
                WMS.Sequence = Val(NumString)
            End If
            NumString = ""
            If startRSSI > 0 Then
                pos = startRSSI + 1
                s = Mid(WMX, pos, 1)
                While (Asc(s) >= &H30) And (j < 5) And (pos < i)
                    NumString = NumString + s : pos += 1
                    s = Mid(WMX, pos, 1)
                End While
                WMS.RSSI = Val(NumString)
            End If
            ' Decodes from just after SOT to just before the DLE that precedes ETX. A 0xFF byte
            ' makes the next byte complemented; for example, FF then 251 gives 4. count ends as
            ' the decoded length.
            pos = DataStart + 1
            count = 0
            WMS.DataBytes = New Byte(MAX_WMX_LEN) {}
            ' The data ends at the DLE before ETX.
            While pos < DataEnd - 1
                C = Asc(Mid(WMX, pos, 1))
                If C = &HFF Then
                    pos += 1 : C = Asc(Mid(WMX, pos, 1))
                    WMS.DataBytes(count) = &HFF - C
                Else : WMS.DataBytes(count) = C
                End If
                pos += 1
                count += 1
            End While
            WMS.ByteCount = count
        End If
        ProcessWMX = True
    End Function
    ''' <summary>
    ''' Assembles SOH, control, destination, S1, source, S2, sequence, S3, group, SOT, payload, DLE,
    ''' ETX and EOT into a fixed char array. Unused trailing slots stay Nul, so callers find the end
    ''' by scanning for EOT.
    ''' </summary>
    Public Function Build_WMX(ByVal M As WMSpacket) As Array
        Dim i As Integer
        Dim WX(MAX_WMX_LEN) As Char
        Dim wxstr As String
        Dim j As Integer
        i = 0

        WX(i) = Chr(WMX_SOH) : i += 1
        WX(i) = Chr(M.ControlByte) : i += 1

        ' A missing destination or source is sent as "0".
        If M.Destination Is Nothing Then M.Destination = "0"
        For j = 1 To M.Destination.Length
            wxstr = Mid(M.Destination, j, 1)
            WX(i) = wxstr : i += 1
        Next
        WX(i) = Chr(WMX_S1) : i += 1
        If M.Source Is Nothing Then M.Source = "0"
        For j = 1 To M.Source.Length
            wxstr = Mid(M.Source, j, 1)
            WX(i) = wxstr : i += 1
        Next
        WX(i) = Chr(WMX_S2) : i += 1
        ' A zero sequence writes nothing, leaving S2 directly followed by S3.
        If M.Sequence > 0 Then
            For j = 1 To M.Sequence.ToString.Length
                wxstr = Mid(M.Sequence.ToString, j, 1)
                WX(i) = wxstr : i += 1
            Next
        End If
        WX(i) = Chr(WMX_S3) : i += 1
        ' Group is written as decimal text, for example "0" by default.
        For j = 1 To M.Group.ToString.Length
            wxstr = Mid(M.Group.ToString, j, 1)
            WX(i) = wxstr : i += 1
        Next
        WX(i) = Chr(WMX_SOT) : i += 1

        ' ByteCount must already be the escaped length. SendButton_Click gets it back from
        ' BinaryEncodeWMX through the ByRef argument.
        For j = 1 To CInt(M.ByteCount)
            WX(i) = M.DataBytes(j - 1) : i += 1
        Next
        ' Payload DLE bytes are not escaped. The receiver keeps DLE followed by anything except
        ' ETX as data.
        WX(i) = Chr(WMX_DLE) : i += 1
        WX(i) = Chr(WMX_ETX) : i += 1
        WX(i) = Chr(WMX_EOT)
        Build_WMX = WX
    End Function
    ''' <summary>
    ''' Sends nothing unless the serial port is open. Any exception is reported in a message box
    ''' instead of propagating.
    ''' </summary>
    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        Dim WMX_TX As WMSpacket
        Dim AP As Array
        Dim WX(MAX_WMX_LEN) As Char
        Dim i As Integer
        Dim WTX As Boolean

        Try
            If TXdataButton.Checked Then
                WMX_TX.ControlByte = WMX_SEND_DATA
            Else : WMX_TX.ControlByte = WMX_SEND_COMMAND
            End If
            ' For example, "AB" plus Chr(3) starts as 3. BinaryEncodeWMX then writes A, B, FF, 252
            ' and sets ByteCount to 4.
            WMX_TX.ByteCount = TextBox1.Text.Length
            AP = BinaryEncodeWMX(TextBox1.Text.ToArray, WMX_TX.ByteCount)
            WMX_TX.DataBytes = AP
            WMX_TX.Destination = DestinationBox.Text
            WMX_TX.Sequence = 0
            If Manager.SerialPort1.IsOpen Then
                WX = Build_WMX(WMX_TX) ' Message
                i = 0 : WTX = False
                ' Echoes each character to SerialViewer up to and including EOT, so i ends as the
                ' exact frame length. The Write call then sends no trailing Nul slots.
                While (WTX = False) And (i < MAX_WMX_LEN)

                    SerialViewer.UpdateTXviewer(WX(i), Asc(WX(i)))

                    If Asc(WX(i)) = WMX_EOT Then WTX = True
                    i += 1
                End While
                SerialViewer.Refresh()
                Manager.SerialPort1.Write(WX, 0, i)
            End If

        Catch ex As Exception
            MsgBox("Message not sent. " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Escapes 0xFF, ETX and EOT as 0xFF followed by the complement. For example, 0xFF becomes FF
    ''' 0, and EOT (4) becomes FF 251. Other characters pass through, and ByteCount is overwritten
    ''' with the output length.
    ''' </summary>
    Private Function BinaryEncodeWMX(ByRef bdata() As Char, ByRef ByteCount As Integer) As Array
        Dim i As Integer, j As Integer = 0
        Dim Dataout(MAX_WMX_LEN) As Char

        For i = 0 To ByteCount - 1
            If bdata(i) = Chr(&HFF) Or bdata(i) = Chr(WMX_ETX) Or bdata(i) = Chr(WMX_EOT) Then
                Dataout(j) = Chr(&HFF) : j += 1
                Dataout(j) = Chr(&HFF - Asc(bdata(i)))
            Else : Dataout(j) = bdata(i)
            End If
            j += 1
        Next
        BinaryEncodeWMX = Dataout : ByteCount = j
    End Function

    Private Sub IDgroup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDgroup.Enter

    End Sub

    ''' <summary>
    ''' With a 100 ms interval, a frame still open after six ticks has 600 ms &gt; RXTIMEOUT and is
    ''' dropped through ErrorWithRX.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        RxMessageTimer += Timer1.Interval
        ErrCount.Text = WMX_msg_errorcount.ToString
        If WMX_RXstate > WMXrxing.NO_CHARS_YET Then
            If RxMessageTimer > RXTIMEOUT Then ErrorWithRX()
        Else : RxMessageTimer = 0
        End If

    End Sub

    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub

    ''' <summary>
    ''' Hides the form instead of closing it, so the receiver state and grid rows survive.
    ''' InputWMXchars then skips its label updates.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
    End Sub

    Private Sub CommandList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CommandList.MouseDown
        TXcommandButton.Checked = True
        Try
            ' Takes the trimmed command word before the comma. If there is no comma, or the comma
            ' is first, the box is cleared.
            If InStr(CommandList.Text, ",") > 1 Then TextBox1.Text = Trim(Strings.Left(CommandList.Text, InStr(CommandList.Text, ",") - 1)) Else TextBox1.Text = ""
        Catch ex As Exception
            TextBox1.Text = ""
        End Try
    End Sub

    Private Sub CommandList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandList.SelectedIndexChanged
        TXcommandButton.Checked = True

        Try
            ' Keeps trailing spaces from the padded entry. When there is no comma, Left receives
            ' -1 and throws, which the Catch turns into an empty box.
            TextBox1.Text = Strings.Left(CommandList.Text, InStr(CommandList.Text, ",") - 1)
        Catch ex As Exception
            TextBox1.Text = ""
        End Try
    End Sub

    Private Sub TXcommandButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXcommandButton.CheckedChanged
        TextBox1.Text = ""
        ' The command list is usable only in command mode, and switching modes clears any typed
        ' text.
        CommandList.Enabled = TXcommandButton.Checked
    End Sub

    Private Sub TXdataButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXdataButton.CheckedChanged
        CommandList.Enabled = TXcommandButton.Checked
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' RxMessageCount is not reset, so message numbering continues after clearing.
        RxMessageView.Rows.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' F2 loads a test payload containing SOH, SOT, ETX, EOT and 0xFF. This exercises
        ' BinaryEncodeWMX escaping on ETX, EOT and 0xFF, while SOH and SOT pass through unchanged.
        If e.KeyCode = Keys.F2 Then TextBox1.Text = "Binary Test: 1" & Chr(1) & "2" & Chr(2) & "3" & Chr(3) & "4" & Chr(4) & "0xff" & Chr(&HFF) & "End"
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub BinaryDebugCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinaryDebugCheck.CheckedChanged
        ' SerialViewer is the window that SendButton_Click echoes outgoing characters into.
        If BinaryDebugCheck.Checked = True Then SerialViewer.Show() Else SerialViewer.Hide()

    End Sub

    Private Sub GroupBox6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

    End Sub
End Class
