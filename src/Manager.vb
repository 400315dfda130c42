Option Explicit On
Partial Public Class Manager
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    '''<summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Communications = New System.Windows.Forms.GroupBox
        Me.AutoDetect = New System.Windows.Forms.CheckBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.COMbits = New System.Windows.Forms.NumericUpDown
        Me.ComPortList = New System.Windows.Forms.ComboBox
        Me.COMBaudBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonBox = New System.Windows.Forms.GroupBox
        Me.ClearUpdates = New System.Windows.Forms.Button
        Me.RadioStatus = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.StoreAllBut = New System.Windows.Forms.Button
        Me.OnLineButton = New System.Windows.Forms.Button
        Me.DiscoverButton = New System.Windows.Forms.Button
        Me.WriteButton = New System.Windows.Forms.Button
        Me.ReadButton = New System.Windows.Forms.Button
        Me.InfoBox = New System.Windows.Forms.GroupBox
        Me.BandFreqLabel = New System.Windows.Forms.Label
        Me.BandLabel = New System.Windows.Forms.Label
        Me.BandBox = New System.Windows.Forms.TextBox
        Me.ModelNumBox = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SerialBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.VersionBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadRadioSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveRadioSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WMXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfgureTCPIPConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Interaction = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.FreqGroup = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ChannelNumber = New System.Windows.Forms.NumericUpDown
        Me.Update1 = New System.Windows.Forms.CheckBox
        Me.FreqTree = New System.Windows.Forms.TreeView
        Me.SerialPortGroup = New System.Windows.Forms.GroupBox
        Me.StopBitsBox = New System.Windows.Forms.NumericUpDown
        Me.SerTimeoutUnits = New System.Windows.Forms.Label
        Me.NumDataBits = New System.Windows.Forms.NumericUpDown
        Me.SerTimeoutLabel = New System.Windows.Forms.Label
        Me.SerTimeout = New System.Windows.Forms.NumericUpDown
        Me.HW_Flow_Control = New System.Windows.Forms.CheckBox
        Me.ParityLabel = New System.Windows.Forms.Label
        Me.DataBitsLabel = New System.Windows.Forms.Label
        Me.StopBitsLabel = New System.Windows.Forms.Label
        Me.ComParity = New System.Windows.Forms.ComboBox
        Me.Update3 = New System.Windows.Forms.CheckBox
        Me.Serial1BaudList = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.OTAgroup = New System.Windows.Forms.GroupBox
        Me.RXmeButton = New System.Windows.Forms.RadioButton
        Me.RXallButton = New System.Windows.Forms.RadioButton
        Me.Label32 = New System.Windows.Forms.Label
        Me.GroupNum = New System.Windows.Forms.NumericUpDown
        Me.AddrMaskLabel = New System.Windows.Forms.Label
        Me.AddrMask = New System.Windows.Forms.MaskedTextBox
        Me.TOID = New System.Windows.Forms.Label
        Me.TOIDbox = New System.Windows.Forms.MaskedTextBox
        Me.BCLcheck = New System.Windows.Forms.CheckBox
        Me.Update2 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.MyIDBox = New System.Windows.Forms.MaskedTextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.RepeaterGroup = New System.Windows.Forms.GroupBox
        Me.RepeatCaption = New System.Windows.Forms.Label
        Me.Update9 = New System.Windows.Forms.CheckBox
        Me.RepeaterGrid = New System.Windows.Forms.DataGridView
        Me.SourceID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DestinationID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RepeatEnable = New System.Windows.Forms.CheckBox
        Me.CompileDate = New System.Windows.Forms.Label
        Me.AdvancedGroup1 = New System.Windows.Forms.GroupBox
        Me.SleepModeGroup = New System.Windows.Forms.GroupBox
        Me.SM4 = New System.Windows.Forms.RadioButton
        Me.SM2 = New System.Windows.Forms.RadioButton
        Me.SM1 = New System.Windows.Forms.RadioButton
        Me.SM0 = New System.Windows.Forms.RadioButton
        Me.IFbox = New System.Windows.Forms.GroupBox
        Me.NarrowButton = New System.Windows.Forms.RadioButton
        Me.WideButton = New System.Windows.Forms.RadioButton
        Me.OTAlabel = New System.Windows.Forms.Label
        Me.OTABaudList = New System.Windows.Forms.ComboBox
        Me.IOModeLabel = New System.Windows.Forms.Label
        Me.LEDgroup = New System.Windows.Forms.GroupBox
        Me.LEDsOFF = New System.Windows.Forms.RadioButton
        Me.LEDsButton = New System.Windows.Forms.RadioButton
        Me.IOModeCombo = New System.Windows.Forms.ComboBox
        Me.Update4 = New System.Windows.Forms.CheckBox
        Me.MaxPacketLabel = New System.Windows.Forms.Label
        Me.MaxPacket = New System.Windows.Forms.NumericUpDown
        Me.RemoteAccessCheck = New System.Windows.Forms.CheckBox
        Me.POlabel = New System.Windows.Forms.Label
        Me.PowerOutputSetting = New System.Windows.Forms.NumericUpDown
        Me.GXtab = New System.Windows.Forms.TabPage
        Me.GPSmoddeGroup = New System.Windows.Forms.GroupBox
        Me.Update10 = New System.Windows.Forms.CheckBox
        Me.GPSmode = New System.Windows.Forms.ComboBox
        Me.GPSmodeGroup = New System.Windows.Forms.GroupBox
        Me.NMEAmessageLabel = New System.Windows.Forms.Label
        Me.NMEAinterval = New System.Windows.Forms.NumericUpDown
        Me.NMEAout = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.WPLPrefix = New System.Windows.Forms.TextBox
        Me.Update5 = New System.Windows.Forms.CheckBox
        Me.PositionGroup = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.In2List = New System.Windows.Forms.CheckedListBox
        Me.In1List = New System.Windows.Forms.CheckedListBox
        Me.In0List = New System.Windows.Forms.CheckedListBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.ProxTrigger = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.TrigSpeed = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.TrigDXbox = New System.Windows.Forms.NumericUpDown
        Me.Update8 = New System.Windows.Forms.CheckBox
        Me.EncryptionGroup = New System.Windows.Forms.GroupBox
        Me.EncryptionCheck = New System.Windows.Forms.CheckBox
        Me.Update7 = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.KeyPhrase = New System.Windows.Forms.TextBox
        Me.TDMAsettings = New System.Windows.Forms.GroupBox
        Me.NoReportWarning = New System.Windows.Forms.Label
        Me.UnitIdText = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.SlotNumLabel = New System.Windows.Forms.Label
        Me.SlotNumber = New System.Windows.Forms.NumericUpDown
        Me.DataMute = New System.Windows.Forms.CheckBox
        Me.SlotQtyCaption = New System.Windows.Forms.Label
        Me.SlotQty = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.IdleRate = New System.Windows.Forms.NumericUpDown
        Me.Update6 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TXrate = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.FrameTime = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.SlotTimeBox = New System.Windows.Forms.NumericUpDown
        Me.PLtab = New System.Windows.Forms.TabPage
        Me.PLGroupBox = New System.Windows.Forms.GroupBox
        Me.ManDownGroup = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ManDownEnabled = New System.Windows.Forms.CheckBox
        Me.UpdatePL1 = New System.Windows.Forms.CheckBox
        Me.ManDownTimer = New System.Windows.Forms.NumericUpDown
        Me.InteractionTab = New System.Windows.Forms.TabPage
        Me.PingGroupBox = New System.Windows.Forms.GroupBox
        Me.PingResult = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PingIDbox = New System.Windows.Forms.MaskedTextBox
        Me.PingButton = New System.Windows.Forms.Button
        Me.BandScopeButton = New System.Windows.Forms.Button
        Me.FactoryBox = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.CarrierDetect = New System.Windows.Forms.RadioButton
        Me.Button13 = New System.Windows.Forms.Button
        Me.ConfigFileText = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.FreqRangeText = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.RadioTypeBox = New System.Windows.Forms.TextBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.RSSIval = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.PowerCalibration = New System.Windows.Forms.NumericUpDown
        Me.Label39 = New System.Windows.Forms.Label
        Me.CarrierDetectThreshold = New System.Windows.Forms.NumericUpDown
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.modulation = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.FreqOffset = New System.Windows.Forms.NumericUpDown
        Me.Button6 = New System.Windows.Forms.Button
        Me.LowBalance = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.HighBalance = New System.Windows.Forms.NumericUpDown
        Me.Label34 = New System.Windows.Forms.Label
        Me.Balance = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Ch5button = New System.Windows.Forms.Button
        Me.CH4button = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.UpperButton = New System.Windows.Forms.Button
        Me.RXfreq = New System.Windows.Forms.Label
        Me.MidButton = New System.Windows.Forms.Button
        Me.TXfreq = New System.Windows.Forms.Label
        Me.LowButton = New System.Windows.Forms.Button
        Me.TestChannel = New System.Windows.Forms.NumericUpDown
        Me.UnkeyButton = New System.Windows.Forms.Button
        Me.TXsquarebutton = New System.Windows.Forms.Button
        Me.CWbutton = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.AdvancedLabel = New System.Windows.Forms.Label
        Me.RetrieveGroup = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TerminalWindow = New System.Windows.Forms.RichTextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.SatusTextTop = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.QueueSize = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.BERTtimer = New System.Windows.Forms.Timer(Me.components)
        Me.DSRindicator = New System.Windows.Forms.CheckBox
        Me.CTSindicator = New System.Windows.Forms.CheckBox
        Me.CDindicator = New System.Windows.Forms.CheckBox
        Me.Communications.SuspendLayout()
        CType(Me.COMbits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonBox.SuspendLayout()
        Me.InfoBox.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Interaction.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.FreqGroup.SuspendLayout()
        CType(Me.ChannelNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SerialPortGroup.SuspendLayout()
        CType(Me.StopBitsBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDataBits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OTAgroup.SuspendLayout()
        CType(Me.GroupNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.RepeaterGroup.SuspendLayout()
        CType(Me.RepeaterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AdvancedGroup1.SuspendLayout()
        Me.SleepModeGroup.SuspendLayout()
        Me.IFbox.SuspendLayout()
        Me.LEDgroup.SuspendLayout()
        CType(Me.MaxPacket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerOutputSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GXtab.SuspendLayout()
        Me.GPSmoddeGroup.SuspendLayout()
        Me.GPSmodeGroup.SuspendLayout()
        CType(Me.NMEAinterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PositionGroup.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.ProxTrigger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrigSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrigDXbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EncryptionGroup.SuspendLayout()
        Me.TDMAsettings.SuspendLayout()
        CType(Me.SlotNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SlotQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdleRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TXrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SlotTimeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PLtab.SuspendLayout()
        Me.PLGroupBox.SuspendLayout()
        Me.ManDownGroup.SuspendLayout()
        CType(Me.ManDownTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InteractionTab.SuspendLayout()
        Me.PingGroupBox.SuspendLayout()
        Me.FactoryBox.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PowerCalibration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CarrierDetectThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.modulation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FreqOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HighBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Balance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TestChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RetrieveGroup.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 20
        '
        'SerialPort1
        '
        '
        'Communications
        '
        Me.Communications.Controls.Add(Me.CDindicator)
        Me.Communications.Controls.Add(Me.CTSindicator)
        Me.Communications.Controls.Add(Me.DSRindicator)
        Me.Communications.Controls.Add(Me.AutoDetect)
        Me.Communications.Controls.Add(Me.Label30)
        Me.Communications.Controls.Add(Me.COMbits)
        Me.Communications.Controls.Add(Me.ComPortList)
        Me.Communications.Controls.Add(Me.COMBaudBox)
        Me.Communications.Controls.Add(Me.Label5)
        Me.Communications.Controls.Add(Me.Label4)
        Me.HelpProvider1.SetHelpKeyword(Me.Communications, "COM Port")
        Me.HelpProvider1.SetHelpNavigator(Me.Communications, System.Windows.Forms.HelpNavigator.Index)
        Me.Communications.Location = New System.Drawing.Point(7, 562)
        Me.Communications.Name = "Communications"
        Me.HelpProvider1.SetShowHelp(Me.Communications, True)
        Me.Communications.Size = New System.Drawing.Size(426, 78)
        Me.Communications.TabIndex = 4
        Me.Communications.TabStop = False
        Me.Communications.Text = "PC COM Port Communications"
        '
        'AutoDetect
        '
        Me.AutoDetect.AutoSize = True
        Me.AutoDetect.Location = New System.Drawing.Point(333, 41)
        Me.AutoDetect.Name = "AutoDetect"
        Me.AutoDetect.Size = New System.Drawing.Size(88, 19)
        Me.AutoDetect.TabIndex = 29
        Me.AutoDetect.Text = "Auto Detect"
        Me.AutoDetect.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(297, 17)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 15)
        Me.Label30.TabIndex = 28
        Me.Label30.Text = "Bits"
        '
        'COMbits
        '
        Me.COMbits.Location = New System.Drawing.Point(297, 40)
        Me.COMbits.Name = "COMbits"
        Me.COMbits.Size = New System.Drawing.Size(30, 21)
        Me.COMbits.TabIndex = 27
        Me.COMbits.TabStop = False
        '
        'ComPortList
        '
        Me.ComPortList.FormattingEnabled = True
        Me.ComPortList.Location = New System.Drawing.Point(110, 40)
        Me.ComPortList.Name = "ComPortList"
        Me.ComPortList.Size = New System.Drawing.Size(96, 23)
        Me.ComPortList.TabIndex = 10
        Me.ComPortList.TabStop = False
        '
        'COMBaudBox
        '
        Me.COMBaudBox.FormattingEnabled = True
        Me.COMBaudBox.Location = New System.Drawing.Point(212, 40)
        Me.COMBaudBox.Name = "COMBaudBox"
        Me.COMBaudBox.Size = New System.Drawing.Size(79, 23)
        Me.COMBaudBox.TabIndex = 9
        Me.COMBaudBox.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(215, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Baud Rate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(123, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "COM Port"
        '
        'ButtonBox
        '
        Me.ButtonBox.Controls.Add(Me.ClearUpdates)
        Me.ButtonBox.Controls.Add(Me.RadioStatus)
        Me.ButtonBox.Controls.Add(Me.Button5)
        Me.ButtonBox.Controls.Add(Me.StoreAllBut)
        Me.ButtonBox.Controls.Add(Me.OnLineButton)
        Me.ButtonBox.Controls.Add(Me.DiscoverButton)
        Me.ButtonBox.Controls.Add(Me.WriteButton)
        Me.ButtonBox.Controls.Add(Me.ReadButton)
        Me.HelpProvider1.SetHelpKeyword(Me.ButtonBox, "Radio Communications")
        Me.HelpProvider1.SetHelpNavigator(Me.ButtonBox, System.Windows.Forms.HelpNavigator.Index)
        Me.ButtonBox.Location = New System.Drawing.Point(8, 426)
        Me.ButtonBox.Name = "ButtonBox"
        Me.HelpProvider1.SetShowHelp(Me.ButtonBox, True)
        Me.ButtonBox.Size = New System.Drawing.Size(425, 130)
        Me.ButtonBox.TabIndex = 4
        Me.ButtonBox.TabStop = False
        Me.ButtonBox.Text = "Radio Transfer"
        '
        'ClearUpdates
        '
        Me.HelpProvider1.SetHelpKeyword(Me.ClearUpdates, "Clear Updates")
        Me.ClearUpdates.Location = New System.Drawing.Point(218, 72)
        Me.ClearUpdates.Name = "ClearUpdates"
        Me.HelpProvider1.SetShowHelp(Me.ClearUpdates, True)
        Me.ClearUpdates.Size = New System.Drawing.Size(100, 28)
        Me.ClearUpdates.TabIndex = 10
        Me.ClearUpdates.Text = "Clear Updates"
        Me.ClearUpdates.UseVisualStyleBackColor = True
        '
        'RadioStatus
        '
        Me.RadioStatus.AutoSize = True
        Me.RadioStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioStatus.Location = New System.Drawing.Point(20, 107)
        Me.RadioStatus.Name = "RadioStatus"
        Me.RadioStatus.Size = New System.Drawing.Size(45, 13)
        Me.RadioStatus.TabIndex = 9
        Me.RadioStatus.Text = "Label34"
        '
        'Button5
        '
        Me.HelpProvider1.SetHelpKeyword(Me.Button5, "Defaults")
        Me.HelpProvider1.SetHelpNavigator(Me.Button5, System.Windows.Forms.HelpNavigator.Index)
        Me.Button5.Location = New System.Drawing.Point(325, 72)
        Me.Button5.Name = "Button5"
        Me.HelpProvider1.SetShowHelp(Me.Button5, True)
        Me.Button5.Size = New System.Drawing.Size(83, 28)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "Defaults"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'StoreAllBut
        '
        Me.StoreAllBut.Location = New System.Drawing.Point(110, 72)
        Me.StoreAllBut.Name = "StoreAllBut"
        Me.StoreAllBut.Size = New System.Drawing.Size(101, 28)
        Me.StoreAllBut.TabIndex = 5
        Me.StoreAllBut.Text = "Update All"
        Me.StoreAllBut.UseVisualStyleBackColor = True
        '
        'OnLineButton
        '
        Me.HelpProvider1.SetHelpKeyword(Me.OnLineButton, "Disconnect")
        Me.HelpProvider1.SetHelpNavigator(Me.OnLineButton, System.Windows.Forms.HelpNavigator.Index)
        Me.OnLineButton.Location = New System.Drawing.Point(325, 24)
        Me.OnLineButton.Name = "OnLineButton"
        Me.HelpProvider1.SetShowHelp(Me.OnLineButton, True)
        Me.OnLineButton.Size = New System.Drawing.Size(83, 33)
        Me.OnLineButton.TabIndex = 14
        Me.OnLineButton.Text = "Disconnect"
        Me.OnLineButton.UseVisualStyleBackColor = True
        '
        'DiscoverButton
        '
        Me.HelpProvider1.SetHelpKeyword(Me.DiscoverButton, "Discover Radio")
        Me.HelpProvider1.SetHelpNavigator(Me.DiscoverButton, System.Windows.Forms.HelpNavigator.Index)
        Me.DiscoverButton.Location = New System.Drawing.Point(16, 17)
        Me.DiscoverButton.Name = "DiscoverButton"
        Me.HelpProvider1.SetShowHelp(Me.DiscoverButton, True)
        Me.DiscoverButton.Size = New System.Drawing.Size(84, 82)
        Me.DiscoverButton.TabIndex = 1
        Me.DiscoverButton.Text = "Discover Radio"
        Me.DiscoverButton.UseVisualStyleBackColor = True
        '
        'WriteButton
        '
        Me.HelpProvider1.SetHelpKeyword(Me.WriteButton, "Store Updates")
        Me.WriteButton.Location = New System.Drawing.Point(217, 17)
        Me.WriteButton.Name = "WriteButton"
        Me.HelpProvider1.SetShowHelp(Me.WriteButton, True)
        Me.WriteButton.Size = New System.Drawing.Size(101, 47)
        Me.WriteButton.TabIndex = 2
        Me.WriteButton.Text = "Store Updates to Radio"
        Me.WriteButton.UseVisualStyleBackColor = True
        '
        'ReadButton
        '
        Me.HelpProvider1.SetHelpKeyword(Me.ReadButton, "Read Settings")
        Me.HelpProvider1.SetHelpNavigator(Me.ReadButton, System.Windows.Forms.HelpNavigator.Index)
        Me.ReadButton.Location = New System.Drawing.Point(107, 17)
        Me.ReadButton.Name = "ReadButton"
        Me.HelpProvider1.SetShowHelp(Me.ReadButton, True)
        Me.ReadButton.Size = New System.Drawing.Size(103, 47)
        Me.ReadButton.TabIndex = 1
        Me.ReadButton.Text = "Read Settings From Radio"
        Me.ReadButton.UseVisualStyleBackColor = True
        '
        'InfoBox
        '
        Me.InfoBox.BackColor = System.Drawing.SystemColors.Control
        Me.InfoBox.Controls.Add(Me.BandFreqLabel)
        Me.InfoBox.Controls.Add(Me.BandLabel)
        Me.InfoBox.Controls.Add(Me.BandBox)
        Me.InfoBox.Controls.Add(Me.ModelNumBox)
        Me.InfoBox.Controls.Add(Me.Label6)
        Me.InfoBox.Controls.Add(Me.SerialBox)
        Me.InfoBox.Controls.Add(Me.Label3)
        Me.InfoBox.Controls.Add(Me.VersionBox)
        Me.InfoBox.Controls.Add(Me.Label2)
        Me.InfoBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HelpProvider1.SetHelpKeyword(Me.InfoBox, "Product Information")
        Me.HelpProvider1.SetHelpNavigator(Me.InfoBox, System.Windows.Forms.HelpNavigator.Index)
        Me.InfoBox.Location = New System.Drawing.Point(6, 23)
        Me.InfoBox.Name = "InfoBox"
        Me.HelpProvider1.SetShowHelp(Me.InfoBox, True)
        Me.InfoBox.Size = New System.Drawing.Size(443, 65)
        Me.InfoBox.TabIndex = 6
        Me.InfoBox.TabStop = False
        Me.InfoBox.Text = "Product Info"
        '
        'BandFreqLabel
        '
        Me.BandFreqLabel.AutoSize = True
        Me.BandFreqLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BandFreqLabel.Location = New System.Drawing.Point(370, 53)
        Me.BandFreqLabel.Name = "BandFreqLabel"
        Me.BandFreqLabel.Size = New System.Drawing.Size(31, 9)
        Me.BandFreqLabel.TabIndex = 9
        Me.BandFreqLabel.Text = "Label31"
        '
        'BandLabel
        '
        Me.BandLabel.AutoSize = True
        Me.BandLabel.Location = New System.Drawing.Point(373, 9)
        Me.BandLabel.Name = "BandLabel"
        Me.BandLabel.Size = New System.Drawing.Size(36, 15)
        Me.BandLabel.TabIndex = 8
        Me.BandLabel.Text = "Band"
        '
        'BandBox
        '
        Me.HelpProvider1.SetHelpKeyword(Me.BandBox, "Firmware")
        Me.HelpProvider1.SetHelpNavigator(Me.BandBox, System.Windows.Forms.HelpNavigator.Index)
        Me.HelpProvider1.SetHelpString(Me.BandBox, "")
        Me.BandBox.Location = New System.Drawing.Point(369, 28)
        Me.BandBox.Name = "BandBox"
        Me.BandBox.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.BandBox, True)
        Me.BandBox.Size = New System.Drawing.Size(47, 21)
        Me.BandBox.TabIndex = 7
        Me.BandBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ModelNumBox
        '
        Me.ModelNumBox.FormattingEnabled = True
        Me.HelpProvider1.SetHelpKeyword(Me.ModelNumBox, "Model")
        Me.HelpProvider1.SetHelpNavigator(Me.ModelNumBox, System.Windows.Forms.HelpNavigator.Index)
        Me.HelpProvider1.SetHelpString(Me.ModelNumBox, "")
        Me.ModelNumBox.Location = New System.Drawing.Point(9, 28)
        Me.ModelNumBox.Name = "ModelNumBox"
        Me.HelpProvider1.SetShowHelp(Me.ModelNumBox, True)
        Me.ModelNumBox.Size = New System.Drawing.Size(116, 23)
        Me.ModelNumBox.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(255, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Serial Number"
        '
        'SerialBox
        '
        Me.SerialBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpKeyword(Me.SerialBox, "Serial Number")
        Me.HelpProvider1.SetHelpNavigator(Me.SerialBox, System.Windows.Forms.HelpNavigator.Index)
        Me.SerialBox.Location = New System.Drawing.Point(236, 28)
        Me.SerialBox.Name = "SerialBox"
        Me.SerialBox.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.SerialBox, True)
        Me.SerialBox.Size = New System.Drawing.Size(125, 22)
        Me.SerialBox.TabIndex = 4
        Me.SerialBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(133, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Firmware Version"
        '
        'VersionBox
        '
        Me.HelpProvider1.SetHelpKeyword(Me.VersionBox, "Firmware")
        Me.HelpProvider1.SetHelpNavigator(Me.VersionBox, System.Windows.Forms.HelpNavigator.Index)
        Me.HelpProvider1.SetHelpString(Me.VersionBox, "")
        Me.VersionBox.Location = New System.Drawing.Point(136, 29)
        Me.VersionBox.Name = "VersionBox"
        Me.VersionBox.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.VersionBox, True)
        Me.VersionBox.Size = New System.Drawing.Size(90, 21)
        Me.VersionBox.TabIndex = 2
        Me.VersionBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Model"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(819, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadRadioSetupToolStripMenuItem, Me.SaveRadioSetupToolStripMenuItem, Me.WMXToolStripMenuItem, Me.ConfgureTCPIPConnectionToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'LoadRadioSetupToolStripMenuItem
        '
        Me.LoadRadioSetupToolStripMenuItem.Name = "LoadRadioSetupToolStripMenuItem"
        Me.LoadRadioSetupToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.LoadRadioSetupToolStripMenuItem.Text = "Load Radio Setup"
        '
        'SaveRadioSetupToolStripMenuItem
        '
        Me.SaveRadioSetupToolStripMenuItem.Name = "SaveRadioSetupToolStripMenuItem"
        Me.SaveRadioSetupToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaveRadioSetupToolStripMenuItem.Text = "Save Radio Setup"
        '
        'WMXToolStripMenuItem
        '
        Me.WMXToolStripMenuItem.Name = "WMXToolStripMenuItem"
        Me.WMXToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.WMXToolStripMenuItem.Text = "WMX"
        '
        'ConfgureTCPIPConnectionToolStripMenuItem
        '
        Me.ConfgureTCPIPConnectionToolStripMenuItem.Name = "ConfgureTCPIPConnectionToolStripMenuItem"
        Me.ConfgureTCPIPConnectionToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ConfgureTCPIPConnectionToolStripMenuItem.Text = "TCP/IP Connection"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BasicToolStripMenuItem, Me.ExpertToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'BasicToolStripMenuItem
        '
        Me.BasicToolStripMenuItem.Name = "BasicToolStripMenuItem"
        Me.BasicToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.BasicToolStripMenuItem.Text = "Basic"
        '
        'ExpertToolStripMenuItem
        '
        Me.ExpertToolStripMenuItem.Name = "ExpertToolStripMenuItem"
        Me.ExpertToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ExpertToolStripMenuItem.Text = "Expert"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(115, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'Interaction
        '
        Me.Interaction.Controls.Add(Me.TabPage1)
        Me.Interaction.Controls.Add(Me.TabPage2)
        Me.Interaction.Controls.Add(Me.GXtab)
        Me.Interaction.Controls.Add(Me.PLtab)
        Me.Interaction.Controls.Add(Me.InteractionTab)
        Me.HelpProvider1.SetHelpKeyword(Me.Interaction, "BASIC")
        Me.HelpProvider1.SetHelpNavigator(Me.Interaction, System.Windows.Forms.HelpNavigator.Topic)
        Me.HelpProvider1.SetHelpString(Me.Interaction, "")
        Me.Interaction.Location = New System.Drawing.Point(6, 92)
        Me.Interaction.Name = "Interaction"
        Me.Interaction.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.Interaction, True)
        Me.Interaction.Size = New System.Drawing.Size(807, 328)
        Me.Interaction.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FreqGroup)
        Me.TabPage1.Controls.Add(Me.SerialPortGroup)
        Me.TabPage1.Controls.Add(Me.OTAgroup)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(799, 300)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Basic Settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FreqGroup
        '
        Me.FreqGroup.Controls.Add(Me.Label1)
        Me.FreqGroup.Controls.Add(Me.ChannelNumber)
        Me.FreqGroup.Controls.Add(Me.Update1)
        Me.FreqGroup.Controls.Add(Me.FreqTree)
        Me.FreqGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FreqGroup.Location = New System.Drawing.Point(13, 22)
        Me.FreqGroup.Name = "FreqGroup"
        Me.FreqGroup.Size = New System.Drawing.Size(238, 269)
        Me.FreqGroup.TabIndex = 1
        Me.FreqGroup.TabStop = False
        Me.FreqGroup.Text = "Frequencies"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 215)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Selected Channel"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChannelNumber
        '
        Me.HelpProvider1.SetHelpKeyword(Me.ChannelNumber, "selected channel")
        Me.HelpProvider1.SetHelpNavigator(Me.ChannelNumber, System.Windows.Forms.HelpNavigator.Index)
        Me.ChannelNumber.Location = New System.Drawing.Point(125, 208)
        Me.ChannelNumber.Name = "ChannelNumber"
        Me.HelpProvider1.SetShowHelp(Me.ChannelNumber, True)
        Me.ChannelNumber.Size = New System.Drawing.Size(86, 20)
        Me.ChannelNumber.TabIndex = 2
        '
        'Update1
        '
        Me.Update1.AutoSize = True
        Me.Update1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update1.Location = New System.Drawing.Point(109, 247)
        Me.Update1.Name = "Update1"
        Me.Update1.Size = New System.Drawing.Size(48, 14)
        Me.Update1.TabIndex = 12
        Me.Update1.TabStop = False
        Me.Update1.Text = "Update"
        Me.Update1.UseVisualStyleBackColor = True
        '
        'FreqTree
        '
        Me.FreqTree.LabelEdit = True
        Me.FreqTree.Location = New System.Drawing.Point(31, 18)
        Me.FreqTree.Name = "FreqTree"
        Me.FreqTree.RightToLeftLayout = True
        Me.FreqTree.Size = New System.Drawing.Size(198, 179)
        Me.FreqTree.TabIndex = 1
        '
        'SerialPortGroup
        '
        Me.SerialPortGroup.Controls.Add(Me.StopBitsBox)
        Me.SerialPortGroup.Controls.Add(Me.SerTimeoutUnits)
        Me.SerialPortGroup.Controls.Add(Me.NumDataBits)
        Me.SerialPortGroup.Controls.Add(Me.SerTimeoutLabel)
        Me.SerialPortGroup.Controls.Add(Me.SerTimeout)
        Me.SerialPortGroup.Controls.Add(Me.HW_Flow_Control)
        Me.SerialPortGroup.Controls.Add(Me.ParityLabel)
        Me.SerialPortGroup.Controls.Add(Me.DataBitsLabel)
        Me.SerialPortGroup.Controls.Add(Me.StopBitsLabel)
        Me.SerialPortGroup.Controls.Add(Me.ComParity)
        Me.SerialPortGroup.Controls.Add(Me.Update3)
        Me.SerialPortGroup.Controls.Add(Me.Serial1BaudList)
        Me.SerialPortGroup.Controls.Add(Me.Label8)
        Me.SerialPortGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialPortGroup.Location = New System.Drawing.Point(530, 22)
        Me.SerialPortGroup.Name = "SerialPortGroup"
        Me.SerialPortGroup.Size = New System.Drawing.Size(234, 269)
        Me.SerialPortGroup.TabIndex = 3
        Me.SerialPortGroup.TabStop = False
        Me.SerialPortGroup.Text = "Serial Port"
        '
        'StopBitsBox
        '
        Me.StopBitsBox.Location = New System.Drawing.Point(120, 52)
        Me.StopBitsBox.Name = "StopBitsBox"
        Me.StopBitsBox.Size = New System.Drawing.Size(63, 20)
        Me.StopBitsBox.TabIndex = 8
        '
        'SerTimeoutUnits
        '
        Me.SerTimeoutUnits.AutoSize = True
        Me.SerTimeoutUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerTimeoutUnits.Location = New System.Drawing.Point(142, 183)
        Me.SerTimeoutUnits.Name = "SerTimeoutUnits"
        Me.SerTimeoutUnits.Size = New System.Drawing.Size(35, 12)
        Me.SerTimeoutUnits.TabIndex = 27
        Me.SerTimeoutUnits.Text = "(mSec)"
        '
        'NumDataBits
        '
        Me.NumDataBits.Location = New System.Drawing.Point(120, 81)
        Me.NumDataBits.Name = "NumDataBits"
        Me.NumDataBits.Size = New System.Drawing.Size(64, 20)
        Me.NumDataBits.TabIndex = 9
        '
        'SerTimeoutLabel
        '
        Me.SerTimeoutLabel.AutoSize = True
        Me.SerTimeoutLabel.Location = New System.Drawing.Point(12, 200)
        Me.SerTimeoutLabel.Name = "SerTimeoutLabel"
        Me.SerTimeoutLabel.Size = New System.Drawing.Size(97, 13)
        Me.SerTimeoutLabel.TabIndex = 25
        Me.SerTimeoutLabel.Text = "Timeout to start TX"
        Me.SerTimeoutLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SerTimeout
        '
        Me.SerTimeout.Location = New System.Drawing.Point(132, 197)
        Me.SerTimeout.Name = "SerTimeout"
        Me.SerTimeout.Size = New System.Drawing.Size(76, 20)
        Me.SerTimeout.TabIndex = 12
        '
        'HW_Flow_Control
        '
        Me.HW_Flow_Control.AutoSize = True
        Me.HW_Flow_Control.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HW_Flow_Control.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HW_Flow_Control.Location = New System.Drawing.Point(52, 143)
        Me.HW_Flow_Control.Name = "HW_Flow_Control"
        Me.HW_Flow_Control.Size = New System.Drawing.Size(133, 17)
        Me.HW_Flow_Control.TabIndex = 11
        Me.HW_Flow_Control.Text = "Hardware Flow Control"
        Me.HW_Flow_Control.UseVisualStyleBackColor = True
        '
        'ParityLabel
        '
        Me.ParityLabel.AutoSize = True
        Me.ParityLabel.Location = New System.Drawing.Point(75, 112)
        Me.ParityLabel.Name = "ParityLabel"
        Me.ParityLabel.Size = New System.Drawing.Size(33, 13)
        Me.ParityLabel.TabIndex = 16
        Me.ParityLabel.Text = "Parity"
        Me.ParityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataBitsLabel
        '
        Me.DataBitsLabel.AutoSize = True
        Me.DataBitsLabel.Location = New System.Drawing.Point(55, 84)
        Me.DataBitsLabel.Name = "DataBitsLabel"
        Me.DataBitsLabel.Size = New System.Drawing.Size(50, 13)
        Me.DataBitsLabel.TabIndex = 15
        Me.DataBitsLabel.Text = "Data Bits"
        Me.DataBitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StopBitsLabel
        '
        Me.StopBitsLabel.AutoSize = True
        Me.StopBitsLabel.Location = New System.Drawing.Point(57, 53)
        Me.StopBitsLabel.Name = "StopBitsLabel"
        Me.StopBitsLabel.Size = New System.Drawing.Size(49, 13)
        Me.StopBitsLabel.TabIndex = 14
        Me.StopBitsLabel.Text = "Stop Bits"
        Me.StopBitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComParity
        '
        Me.ComParity.FormattingEnabled = True
        Me.ComParity.Location = New System.Drawing.Point(120, 108)
        Me.ComParity.Name = "ComParity"
        Me.ComParity.Size = New System.Drawing.Size(63, 21)
        Me.ComParity.TabIndex = 10
        '
        'Update3
        '
        Me.Update3.AutoSize = True
        Me.Update3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update3.Location = New System.Drawing.Point(102, 247)
        Me.Update3.Name = "Update3"
        Me.Update3.Size = New System.Drawing.Size(48, 14)
        Me.Update3.TabIndex = 10
        Me.Update3.TabStop = False
        Me.Update3.Text = "Update"
        Me.Update3.UseVisualStyleBackColor = True
        '
        'Serial1BaudList
        '
        Me.Serial1BaudList.FormattingEnabled = True
        Me.Serial1BaudList.Location = New System.Drawing.Point(120, 21)
        Me.Serial1BaudList.Name = "Serial1BaudList"
        Me.Serial1BaudList.Size = New System.Drawing.Size(87, 21)
        Me.Serial1BaudList.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(41, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Serial Baud"
        '
        'OTAgroup
        '
        Me.OTAgroup.Controls.Add(Me.RXmeButton)
        Me.OTAgroup.Controls.Add(Me.RXallButton)
        Me.OTAgroup.Controls.Add(Me.Label32)
        Me.OTAgroup.Controls.Add(Me.GroupNum)
        Me.OTAgroup.Controls.Add(Me.AddrMaskLabel)
        Me.OTAgroup.Controls.Add(Me.AddrMask)
        Me.OTAgroup.Controls.Add(Me.TOID)
        Me.OTAgroup.Controls.Add(Me.TOIDbox)
        Me.OTAgroup.Controls.Add(Me.BCLcheck)
        Me.OTAgroup.Controls.Add(Me.Update2)
        Me.OTAgroup.Controls.Add(Me.Label13)
        Me.OTAgroup.Controls.Add(Me.MyIDBox)
        Me.OTAgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OTAgroup.Location = New System.Drawing.Point(273, 22)
        Me.OTAgroup.Name = "OTAgroup"
        Me.OTAgroup.Size = New System.Drawing.Size(237, 269)
        Me.OTAgroup.TabIndex = 2
        Me.OTAgroup.TabStop = False
        Me.OTAgroup.Text = "Over-the-air"
        '
        'RXmeButton
        '
        Me.RXmeButton.AutoSize = True
        Me.RXmeButton.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RXmeButton.Location = New System.Drawing.Point(19, 180)
        Me.RXmeButton.Name = "RXmeButton"
        Me.RXmeButton.Size = New System.Drawing.Size(182, 17)
        Me.RXmeButton.TabIndex = 30
        Me.RXmeButton.TabStop = True
        Me.RXmeButton.Text = "Receive only messages for my ID"
        Me.RXmeButton.UseVisualStyleBackColor = True
        '
        'RXallButton
        '
        Me.RXallButton.AutoSize = True
        Me.RXallButton.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RXallButton.Location = New System.Drawing.Point(71, 160)
        Me.RXallButton.Name = "RXallButton"
        Me.RXallButton.Size = New System.Drawing.Size(130, 17)
        Me.RXallButton.TabIndex = 29
        Me.RXallButton.TabStop = True
        Me.RXallButton.Text = "Receive All Messages"
        Me.RXallButton.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 13)
        Me.Label32.TabIndex = 28
        Me.Label32.Text = "Group Number"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupNum
        '
        Me.GroupNum.Location = New System.Drawing.Point(112, 55)
        Me.GroupNum.Name = "GroupNum"
        Me.GroupNum.Size = New System.Drawing.Size(64, 20)
        Me.GroupNum.TabIndex = 27
        '
        'AddrMaskLabel
        '
        Me.AddrMaskLabel.AutoSize = True
        Me.AddrMaskLabel.Location = New System.Drawing.Point(26, 125)
        Me.AddrMaskLabel.Name = "AddrMaskLabel"
        Me.AddrMaskLabel.Size = New System.Drawing.Size(58, 13)
        Me.AddrMaskLabel.TabIndex = 17
        Me.AddrMaskLabel.Text = "Addr Mask"
        Me.AddrMaskLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AddrMask
        '
        Me.AddrMask.AllowPromptAsInput = False
        Me.AddrMask.AsciiOnly = True
        Me.AddrMask.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddrMask.HidePromptOnLeave = True
        Me.AddrMask.Location = New System.Drawing.Point(100, 120)
        Me.AddrMask.Name = "AddrMask"
        Me.AddrMask.Size = New System.Drawing.Size(75, 22)
        Me.AddrMask.TabIndex = 5
        '
        'TOID
        '
        Me.TOID.AutoSize = True
        Me.TOID.Location = New System.Drawing.Point(51, 91)
        Me.TOID.Name = "TOID"
        Me.TOID.Size = New System.Drawing.Size(36, 13)
        Me.TOID.TabIndex = 15
        Me.TOID.Text = "TO ID"
        Me.TOID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TOIDbox
        '
        Me.TOIDbox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOIDbox.HidePromptOnLeave = True
        Me.TOIDbox.Location = New System.Drawing.Point(100, 87)
        Me.TOIDbox.Mask = "aaaa"
        Me.TOIDbox.Name = "TOIDbox"
        Me.TOIDbox.Size = New System.Drawing.Size(75, 21)
        Me.TOIDbox.TabIndex = 4
        '
        'BCLcheck
        '
        Me.BCLcheck.AutoSize = True
        Me.BCLcheck.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BCLcheck.Location = New System.Drawing.Point(41, 210)
        Me.BCLcheck.Name = "BCLcheck"
        Me.BCLcheck.Size = New System.Drawing.Size(138, 17)
        Me.BCLcheck.TabIndex = 6
        Me.BCLcheck.Text = "Busy Channel Lock Out"
        Me.BCLcheck.UseVisualStyleBackColor = True
        '
        'Update2
        '
        Me.Update2.AutoSize = True
        Me.Update2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update2.Location = New System.Drawing.Point(100, 247)
        Me.Update2.Name = "Update2"
        Me.Update2.Size = New System.Drawing.Size(48, 14)
        Me.Update2.TabIndex = 11
        Me.Update2.TabStop = False
        Me.Update2.Text = "Update"
        Me.Update2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(43, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Unit ID"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MyIDBox
        '
        Me.MyIDBox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyIDBox.HidePromptOnLeave = True
        Me.MyIDBox.Location = New System.Drawing.Point(100, 24)
        Me.MyIDBox.Mask = "aaaa"
        Me.MyIDBox.Name = "MyIDBox"
        Me.MyIDBox.Size = New System.Drawing.Size(76, 21)
        Me.MyIDBox.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RepeaterGroup)
        Me.TabPage2.Controls.Add(Me.CompileDate)
        Me.TabPage2.Controls.Add(Me.AdvancedGroup1)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage2, "Advanced Features")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage2, System.Windows.Forms.HelpNavigator.Index)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.TabPage2, True)
        Me.TabPage2.Size = New System.Drawing.Size(799, 300)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Advanced Features"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RepeaterGroup
        '
        Me.RepeaterGroup.Controls.Add(Me.RepeatCaption)
        Me.RepeaterGroup.Controls.Add(Me.Update9)
        Me.RepeaterGroup.Controls.Add(Me.RepeaterGrid)
        Me.RepeaterGroup.Controls.Add(Me.RepeatEnable)
        Me.RepeaterGroup.Location = New System.Drawing.Point(550, 7)
        Me.RepeaterGroup.Name = "RepeaterGroup"
        Me.RepeaterGroup.Size = New System.Drawing.Size(243, 286)
        Me.RepeaterGroup.TabIndex = 3
        Me.RepeaterGroup.TabStop = False
        Me.RepeaterGroup.Text = "Repeater Features"
        '
        'RepeatCaption
        '
        Me.RepeatCaption.AutoSize = True
        Me.RepeatCaption.Location = New System.Drawing.Point(42, 49)
        Me.RepeatCaption.Name = "RepeatCaption"
        Me.RepeatCaption.Size = New System.Drawing.Size(144, 15)
        Me.RepeatCaption.TabIndex = 25
        Me.RepeatCaption.Text = "Repeat Packets That Are:"
        '
        'Update9
        '
        Me.Update9.AutoSize = True
        Me.Update9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update9.Location = New System.Drawing.Point(104, 265)
        Me.Update9.Name = "Update9"
        Me.Update9.Size = New System.Drawing.Size(48, 14)
        Me.Update9.TabIndex = 24
        Me.Update9.Text = "Update"
        Me.Update9.UseVisualStyleBackColor = True
        '
        'RepeaterGrid
        '
        Me.RepeaterGrid.AllowUserToAddRows = False
        Me.RepeaterGrid.AllowUserToDeleteRows = False
        Me.RepeaterGrid.AllowUserToResizeColumns = False
        Me.RepeaterGrid.AllowUserToResizeRows = False
        Me.RepeaterGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.RepeaterGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RepeaterGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SourceID, Me.DestinationID})
        Me.RepeaterGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.RepeaterGrid.Location = New System.Drawing.Point(7, 69)
        Me.RepeaterGrid.MultiSelect = False
        Me.RepeaterGrid.Name = "RepeaterGrid"
        Me.RepeaterGrid.RowHeadersWidth = 27
        Me.RepeaterGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.RepeaterGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RepeaterGrid.Size = New System.Drawing.Size(222, 174)
        Me.RepeaterGrid.TabIndex = 5
        '
        'SourceID
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceID.DefaultCellStyle = DataGridViewCellStyle4
        Me.SourceID.HeaderText = "From These Source ID(s)"
        Me.SourceID.MaxInputLength = 4
        Me.SourceID.Name = "SourceID"
        Me.SourceID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SourceID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SourceID.Width = 80
        '
        'DestinationID
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DestinationID.DefaultCellStyle = DataGridViewCellStyle5
        Me.DestinationID.HeaderText = "To These Dest. ID(s)"
        Me.DestinationID.MaxInputLength = 4
        Me.DestinationID.Name = "DestinationID"
        Me.DestinationID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DestinationID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DestinationID.Width = 80
        '
        'RepeatEnable
        '
        Me.RepeatEnable.AutoSize = True
        Me.RepeatEnable.Location = New System.Drawing.Point(5, 22)
        Me.RepeatEnable.Name = "RepeatEnable"
        Me.RepeatEnable.Size = New System.Drawing.Size(231, 19)
        Me.RepeatEnable.TabIndex = 4
        Me.RepeatEnable.Text = "Enable Store-and-Forward Repeating"
        Me.RepeatEnable.UseVisualStyleBackColor = True
        '
        'CompileDate
        '
        Me.CompileDate.AutoSize = True
        Me.CompileDate.Location = New System.Drawing.Point(27, 278)
        Me.CompileDate.Name = "CompileDate"
        Me.CompileDate.Size = New System.Drawing.Size(11, 15)
        Me.CompileDate.TabIndex = 2
        Me.CompileDate.Text = "-"
        '
        'AdvancedGroup1
        '
        Me.AdvancedGroup1.Controls.Add(Me.SleepModeGroup)
        Me.AdvancedGroup1.Controls.Add(Me.IFbox)
        Me.AdvancedGroup1.Controls.Add(Me.OTAlabel)
        Me.AdvancedGroup1.Controls.Add(Me.OTABaudList)
        Me.AdvancedGroup1.Controls.Add(Me.IOModeLabel)
        Me.AdvancedGroup1.Controls.Add(Me.LEDgroup)
        Me.AdvancedGroup1.Controls.Add(Me.IOModeCombo)
        Me.AdvancedGroup1.Controls.Add(Me.Update4)
        Me.AdvancedGroup1.Controls.Add(Me.MaxPacketLabel)
        Me.AdvancedGroup1.Controls.Add(Me.MaxPacket)
        Me.AdvancedGroup1.Controls.Add(Me.RemoteAccessCheck)
        Me.AdvancedGroup1.Controls.Add(Me.POlabel)
        Me.AdvancedGroup1.Controls.Add(Me.PowerOutputSetting)
        Me.AdvancedGroup1.Location = New System.Drawing.Point(19, 7)
        Me.AdvancedGroup1.Name = "AdvancedGroup1"
        Me.AdvancedGroup1.Size = New System.Drawing.Size(507, 286)
        Me.AdvancedGroup1.TabIndex = 0
        Me.AdvancedGroup1.TabStop = False
        Me.AdvancedGroup1.Text = "Advanced Product Settings"
        '
        'SleepModeGroup
        '
        Me.SleepModeGroup.Controls.Add(Me.SM4)
        Me.SleepModeGroup.Controls.Add(Me.SM2)
        Me.SleepModeGroup.Controls.Add(Me.SM1)
        Me.SleepModeGroup.Controls.Add(Me.SM0)
        Me.SleepModeGroup.Location = New System.Drawing.Point(272, 106)
        Me.SleepModeGroup.Name = "SleepModeGroup"
        Me.SleepModeGroup.Size = New System.Drawing.Size(222, 95)
        Me.SleepModeGroup.TabIndex = 29
        Me.SleepModeGroup.TabStop = False
        Me.SleepModeGroup.Text = "Sleep Mode"
        '
        'SM4
        '
        Me.SM4.AutoSize = True
        Me.SM4.Location = New System.Drawing.Point(11, 70)
        Me.SM4.Name = "SM4"
        Me.SM4.Size = New System.Drawing.Size(82, 19)
        Me.SM4.TabIndex = 3
        Me.SM4.TabStop = True
        Me.SM4.Text = "4 - TX only"
        Me.SM4.UseVisualStyleBackColor = True
        '
        'SM2
        '
        Me.SM2.AutoSize = True
        Me.SM2.Location = New System.Drawing.Point(11, 54)
        Me.SM2.Name = "SM2"
        Me.SM2.Size = New System.Drawing.Size(127, 19)
        Me.SM2.TabIndex = 2
        Me.SM2.TabStop = True
        Me.SM2.Text = "2 - RX and TX OFF"
        Me.SM2.UseVisualStyleBackColor = True
        '
        'SM1
        '
        Me.SM1.AutoSize = True
        Me.SM1.Location = New System.Drawing.Point(11, 37)
        Me.SM1.Name = "SM1"
        Me.SM1.Size = New System.Drawing.Size(107, 19)
        Me.SM1.TabIndex = 1
        Me.SM1.TabStop = True
        Me.SM1.Text = "1 - DTR control"
        Me.SM1.UseVisualStyleBackColor = True
        '
        'SM0
        '
        Me.SM0.AutoSize = True
        Me.SM0.Location = New System.Drawing.Point(11, 20)
        Me.SM0.Name = "SM0"
        Me.SM0.Size = New System.Drawing.Size(169, 19)
        Me.SM0.TabIndex = 0
        Me.SM0.TabStop = True
        Me.SM0.Text = "0 - Normal: RX and TX ON"
        Me.SM0.UseVisualStyleBackColor = True
        '
        'IFbox
        '
        Me.IFbox.Controls.Add(Me.NarrowButton)
        Me.IFbox.Controls.Add(Me.WideButton)
        Me.IFbox.Location = New System.Drawing.Point(272, 20)
        Me.IFbox.Name = "IFbox"
        Me.IFbox.Size = New System.Drawing.Size(222, 62)
        Me.IFbox.TabIndex = 28
        Me.IFbox.TabStop = False
        Me.IFbox.Text = "IF Bandwidth"
        '
        'NarrowButton
        '
        Me.NarrowButton.AutoSize = True
        Me.NarrowButton.Location = New System.Drawing.Point(59, 38)
        Me.NarrowButton.Name = "NarrowButton"
        Me.NarrowButton.Size = New System.Drawing.Size(121, 19)
        Me.NarrowButton.TabIndex = 1
        Me.NarrowButton.TabStop = True
        Me.NarrowButton.Text = "Narrow (12.5kHz)"
        Me.NarrowButton.UseVisualStyleBackColor = True
        '
        'WideButton
        '
        Me.WideButton.AutoSize = True
        Me.WideButton.Location = New System.Drawing.Point(59, 16)
        Me.WideButton.Name = "WideButton"
        Me.WideButton.Size = New System.Drawing.Size(99, 19)
        Me.WideButton.TabIndex = 0
        Me.WideButton.TabStop = True
        Me.WideButton.Text = "Wide (25kHz)"
        Me.WideButton.UseVisualStyleBackColor = True
        '
        'OTAlabel
        '
        Me.OTAlabel.AutoSize = True
        Me.OTAlabel.Location = New System.Drawing.Point(75, 57)
        Me.OTAlabel.Name = "OTAlabel"
        Me.OTAlabel.Size = New System.Drawing.Size(62, 15)
        Me.OTAlabel.TabIndex = 27
        Me.OTAlabel.Text = "OTA Baud"
        '
        'OTABaudList
        '
        Me.OTABaudList.FormattingEnabled = True
        Me.OTABaudList.Location = New System.Drawing.Point(154, 54)
        Me.OTABaudList.Name = "OTABaudList"
        Me.OTABaudList.Size = New System.Drawing.Size(91, 23)
        Me.OTABaudList.TabIndex = 2
        '
        'IOModeLabel
        '
        Me.IOModeLabel.AutoSize = True
        Me.IOModeLabel.Location = New System.Drawing.Point(37, 118)
        Me.IOModeLabel.Name = "IOModeLabel"
        Me.IOModeLabel.Size = New System.Drawing.Size(102, 15)
        Me.IOModeLabel.TabIndex = 25
        Me.IOModeLabel.Text = "Product's IO Type"
        Me.IOModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LEDgroup
        '
        Me.LEDgroup.Controls.Add(Me.LEDsOFF)
        Me.LEDgroup.Controls.Add(Me.LEDsButton)
        Me.LEDgroup.Location = New System.Drawing.Point(10, 147)
        Me.LEDgroup.Name = "LEDgroup"
        Me.LEDgroup.Size = New System.Drawing.Size(237, 54)
        Me.LEDgroup.TabIndex = 0
        Me.LEDgroup.TabStop = False
        Me.LEDgroup.Text = "Front Panel LEDs"
        '
        'LEDsOFF
        '
        Me.LEDsOFF.AutoSize = True
        Me.LEDsOFF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LEDsOFF.Location = New System.Drawing.Point(78, 31)
        Me.LEDsOFF.Name = "LEDsOFF"
        Me.LEDsOFF.Size = New System.Drawing.Size(147, 19)
        Me.LEDsOFF.TabIndex = 1
        Me.LEDsOFF.TabStop = True
        Me.LEDsOFF.Text = "LEDs Disabled and off"
        Me.LEDsOFF.UseVisualStyleBackColor = True
        '
        'LEDsButton
        '
        Me.LEDsButton.AutoSize = True
        Me.LEDsButton.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LEDsButton.Location = New System.Drawing.Point(103, 13)
        Me.LEDsButton.Name = "LEDsButton"
        Me.LEDsButton.Size = New System.Drawing.Size(122, 19)
        Me.LEDsButton.TabIndex = 0
        Me.LEDsButton.TabStop = True
        Me.LEDsButton.Text = "LEDs Operational"
        Me.LEDsButton.UseVisualStyleBackColor = True
        '
        'IOModeCombo
        '
        Me.IOModeCombo.FormattingEnabled = True
        Me.IOModeCombo.Location = New System.Drawing.Point(154, 115)
        Me.IOModeCombo.Name = "IOModeCombo"
        Me.IOModeCombo.Size = New System.Drawing.Size(91, 23)
        Me.IOModeCombo.TabIndex = 5
        '
        'Update4
        '
        Me.Update4.AutoSize = True
        Me.Update4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update4.Location = New System.Drawing.Point(248, 256)
        Me.Update4.Name = "Update4"
        Me.Update4.Size = New System.Drawing.Size(48, 14)
        Me.Update4.TabIndex = 23
        Me.Update4.Text = "Update"
        Me.Update4.UseVisualStyleBackColor = True
        '
        'MaxPacketLabel
        '
        Me.MaxPacketLabel.AutoSize = True
        Me.MaxPacketLabel.Location = New System.Drawing.Point(6, 87)
        Me.MaxPacketLabel.Name = "MaxPacketLabel"
        Me.MaxPacketLabel.Size = New System.Drawing.Size(130, 15)
        Me.MaxPacketLabel.TabIndex = 5
        Me.MaxPacketLabel.Text = "Maximum Packet SIze"
        '
        'MaxPacket
        '
        Me.MaxPacket.Location = New System.Drawing.Point(154, 85)
        Me.MaxPacket.Name = "MaxPacket"
        Me.MaxPacket.Size = New System.Drawing.Size(92, 21)
        Me.MaxPacket.TabIndex = 4
        '
        'RemoteAccessCheck
        '
        Me.RemoteAccessCheck.AutoSize = True
        Me.RemoteAccessCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RemoteAccessCheck.Location = New System.Drawing.Point(82, 223)
        Me.RemoteAccessCheck.Name = "RemoteAccessCheck"
        Me.RemoteAccessCheck.Size = New System.Drawing.Size(153, 19)
        Me.RemoteAccessCheck.TabIndex = 6
        Me.RemoteAccessCheck.Text = "Remote Access Enable"
        Me.RemoteAccessCheck.UseVisualStyleBackColor = True
        '
        'POlabel
        '
        Me.POlabel.AutoSize = True
        Me.POlabel.Location = New System.Drawing.Point(34, 25)
        Me.POlabel.Name = "POlabel"
        Me.POlabel.Size = New System.Drawing.Size(105, 15)
        Me.POlabel.TabIndex = 2
        Me.POlabel.Text = "RF Power Out (%)"
        '
        'PowerOutputSetting
        '
        Me.PowerOutputSetting.Location = New System.Drawing.Point(154, 24)
        Me.PowerOutputSetting.Name = "PowerOutputSetting"
        Me.PowerOutputSetting.Size = New System.Drawing.Size(92, 21)
        Me.PowerOutputSetting.TabIndex = 3
        '
        'GXtab
        '
        Me.GXtab.Controls.Add(Me.GPSmoddeGroup)
        Me.GXtab.Controls.Add(Me.GPSmodeGroup)
        Me.GXtab.Controls.Add(Me.PositionGroup)
        Me.GXtab.Controls.Add(Me.EncryptionGroup)
        Me.GXtab.Controls.Add(Me.TDMAsettings)
        Me.HelpProvider1.SetHelpKeyword(Me.GXtab, "GX Settings")
        Me.HelpProvider1.SetHelpNavigator(Me.GXtab, System.Windows.Forms.HelpNavigator.Index)
        Me.GXtab.Location = New System.Drawing.Point(4, 24)
        Me.GXtab.Name = "GXtab"
        Me.GXtab.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.GXtab, True)
        Me.GXtab.Size = New System.Drawing.Size(799, 300)
        Me.GXtab.TabIndex = 2
        Me.GXtab.Text = "GX Settings"
        Me.GXtab.UseVisualStyleBackColor = True
        '
        'GPSmoddeGroup
        '
        Me.GPSmoddeGroup.Controls.Add(Me.Update10)
        Me.GPSmoddeGroup.Controls.Add(Me.GPSmode)
        Me.GPSmoddeGroup.Location = New System.Drawing.Point(22, 9)
        Me.GPSmoddeGroup.Name = "GPSmoddeGroup"
        Me.GPSmoddeGroup.Size = New System.Drawing.Size(234, 67)
        Me.GPSmoddeGroup.TabIndex = 4
        Me.GPSmoddeGroup.TabStop = False
        Me.GPSmoddeGroup.Text = "GPS Mode of Operation"
        '
        'Update10
        '
        Me.Update10.AutoSize = True
        Me.Update10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update10.Location = New System.Drawing.Point(85, 51)
        Me.Update10.Name = "Update10"
        Me.Update10.Size = New System.Drawing.Size(48, 14)
        Me.Update10.TabIndex = 15
        Me.Update10.Text = "Update"
        Me.Update10.UseVisualStyleBackColor = True
        '
        'GPSmode
        '
        Me.GPSmode.FormattingEnabled = True
        Me.GPSmode.Location = New System.Drawing.Point(6, 22)
        Me.GPSmode.Name = "GPSmode"
        Me.GPSmode.Size = New System.Drawing.Size(215, 23)
        Me.GPSmode.TabIndex = 8
        '
        'GPSmodeGroup
        '
        Me.GPSmodeGroup.Controls.Add(Me.NMEAmessageLabel)
        Me.GPSmodeGroup.Controls.Add(Me.NMEAinterval)
        Me.GPSmodeGroup.Controls.Add(Me.NMEAout)
        Me.GPSmodeGroup.Controls.Add(Me.Label22)
        Me.GPSmodeGroup.Controls.Add(Me.WPLPrefix)
        Me.GPSmodeGroup.Controls.Add(Me.Update5)
        Me.GPSmodeGroup.Location = New System.Drawing.Point(20, 79)
        Me.GPSmodeGroup.Name = "GPSmodeGroup"
        Me.GPSmodeGroup.Size = New System.Drawing.Size(234, 114)
        Me.GPSmodeGroup.TabIndex = 0
        Me.GPSmodeGroup.TabStop = False
        Me.GPSmodeGroup.Text = "GPS Functions"
        '
        'NMEAmessageLabel
        '
        Me.NMEAmessageLabel.AutoSize = True
        Me.NMEAmessageLabel.Location = New System.Drawing.Point(21, 75)
        Me.NMEAmessageLabel.Name = "NMEAmessageLabel"
        Me.NMEAmessageLabel.Size = New System.Drawing.Size(157, 15)
        Me.NMEAmessageLabel.TabIndex = 39
        Me.NMEAmessageLabel.Text = "NMEA message interval (S)"
        Me.NMEAmessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NMEAinterval
        '
        Me.NMEAinterval.Location = New System.Drawing.Point(185, 69)
        Me.NMEAinterval.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NMEAinterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NMEAinterval.Name = "NMEAinterval"
        Me.NMEAinterval.Size = New System.Drawing.Size(42, 21)
        Me.NMEAinterval.TabIndex = 38
        Me.NMEAinterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NMEAout
        '
        Me.NMEAout.AutoSize = True
        Me.NMEAout.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NMEAout.Location = New System.Drawing.Point(16, 46)
        Me.NMEAout.Name = "NMEAout"
        Me.NMEAout.Size = New System.Drawing.Size(206, 19)
        Me.NMEAout.TabIndex = 37
        Me.NMEAout.Text = "NMEA Messages from local GPS"
        Me.NMEAout.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 15)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Waypoint Prefix"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WPLPrefix
        '
        Me.WPLPrefix.Location = New System.Drawing.Point(118, 16)
        Me.WPLPrefix.Name = "WPLPrefix"
        Me.WPLPrefix.Size = New System.Drawing.Size(109, 21)
        Me.WPLPrefix.TabIndex = 15
        '
        'Update5
        '
        Me.Update5.AutoSize = True
        Me.Update5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update5.Location = New System.Drawing.Point(87, 98)
        Me.Update5.Name = "Update5"
        Me.Update5.Size = New System.Drawing.Size(48, 14)
        Me.Update5.TabIndex = 14
        Me.Update5.Text = "Update"
        Me.Update5.UseVisualStyleBackColor = True
        '
        'PositionGroup
        '
        Me.PositionGroup.Controls.Add(Me.GroupBox9)
        Me.PositionGroup.Controls.Add(Me.Label26)
        Me.PositionGroup.Controls.Add(Me.ProxTrigger)
        Me.PositionGroup.Controls.Add(Me.Label25)
        Me.PositionGroup.Controls.Add(Me.TrigSpeed)
        Me.PositionGroup.Controls.Add(Me.Label24)
        Me.PositionGroup.Controls.Add(Me.TrigDXbox)
        Me.PositionGroup.Controls.Add(Me.Update8)
        Me.PositionGroup.Location = New System.Drawing.Point(527, 9)
        Me.PositionGroup.Name = "PositionGroup"
        Me.PositionGroup.Size = New System.Drawing.Size(241, 285)
        Me.PositionGroup.TabIndex = 3
        Me.PositionGroup.TabStop = False
        Me.PositionGroup.Text = "Position Transmission"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.In2List)
        Me.GroupBox9.Controls.Add(Me.In1List)
        Me.GroupBox9.Controls.Add(Me.In0List)
        Me.GroupBox9.Location = New System.Drawing.Point(13, 123)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(220, 129)
        Me.GroupBox9.TabIndex = 42
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Digital Input Triggers"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(56, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 15)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "In2"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(79, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 15)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "In1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(112, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 15)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Input0"
        '
        'In2List
        '
        Me.In2List.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.In2List.CheckOnClick = True
        Me.In2List.FormattingEnabled = True
        Me.In2List.Location = New System.Drawing.Point(58, 35)
        Me.In2List.Name = "In2List"
        Me.In2List.Size = New System.Drawing.Size(23, 84)
        Me.In2List.TabIndex = 2
        Me.In2List.Tag = "2"
        '
        'In1List
        '
        Me.In1List.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.In1List.CheckOnClick = True
        Me.In1List.FormattingEnabled = True
        Me.In1List.Location = New System.Drawing.Point(82, 35)
        Me.In1List.Name = "In1List"
        Me.In1List.Size = New System.Drawing.Size(23, 84)
        Me.In1List.TabIndex = 1
        Me.In1List.Tag = "1"
        '
        'In0List
        '
        Me.In0List.CheckOnClick = True
        Me.In0List.FormattingEnabled = True
        Me.In0List.Location = New System.Drawing.Point(105, 35)
        Me.In0List.Name = "In0List"
        Me.In0List.Size = New System.Drawing.Size(104, 84)
        Me.In0List.TabIndex = 0
        Me.In0List.Tag = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(0, 93)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(148, 15)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "Trigger Proximity (meters)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProxTrigger
        '
        Me.ProxTrigger.Location = New System.Drawing.Point(152, 91)
        Me.ProxTrigger.Name = "ProxTrigger"
        Me.ProxTrigger.Size = New System.Drawing.Size(83, 21)
        Me.ProxTrigger.TabIndex = 40
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(19, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(123, 15)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "Trigger Speed (km/h)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrigSpeed
        '
        Me.TrigSpeed.Location = New System.Drawing.Point(152, 61)
        Me.TrigSpeed.Name = "TrigSpeed"
        Me.TrigSpeed.Size = New System.Drawing.Size(83, 21)
        Me.TrigSpeed.TabIndex = 38
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(-1, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(146, 15)
        Me.Label24.TabIndex = 37
        Me.Label24.Text = "Trigger Distance (meters)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrigDXbox
        '
        Me.TrigDXbox.Location = New System.Drawing.Point(152, 28)
        Me.TrigDXbox.Name = "TrigDXbox"
        Me.TrigDXbox.Size = New System.Drawing.Size(83, 21)
        Me.TrigDXbox.TabIndex = 36
        '
        'Update8
        '
        Me.Update8.AutoSize = True
        Me.Update8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update8.Location = New System.Drawing.Point(109, 263)
        Me.Update8.Name = "Update8"
        Me.Update8.Size = New System.Drawing.Size(48, 14)
        Me.Update8.TabIndex = 35
        Me.Update8.Text = "Update"
        Me.Update8.UseVisualStyleBackColor = True
        '
        'EncryptionGroup
        '
        Me.EncryptionGroup.Controls.Add(Me.EncryptionCheck)
        Me.EncryptionGroup.Controls.Add(Me.Update7)
        Me.EncryptionGroup.Controls.Add(Me.Label21)
        Me.EncryptionGroup.Controls.Add(Me.KeyPhrase)
        Me.EncryptionGroup.Location = New System.Drawing.Point(22, 195)
        Me.EncryptionGroup.Name = "EncryptionGroup"
        Me.EncryptionGroup.Size = New System.Drawing.Size(234, 99)
        Me.EncryptionGroup.TabIndex = 2
        Me.EncryptionGroup.TabStop = False
        Me.EncryptionGroup.Text = "Encryption"
        '
        'EncryptionCheck
        '
        Me.EncryptionCheck.AutoSize = True
        Me.EncryptionCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EncryptionCheck.Location = New System.Drawing.Point(48, 54)
        Me.EncryptionCheck.Name = "EncryptionCheck"
        Me.EncryptionCheck.Size = New System.Drawing.Size(132, 19)
        Me.EncryptionCheck.TabIndex = 36
        Me.EncryptionCheck.Text = "Encryption Enabled"
        Me.EncryptionCheck.UseMnemonic = False
        Me.EncryptionCheck.UseVisualStyleBackColor = True
        '
        'Update7
        '
        Me.Update7.AutoSize = True
        Me.Update7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update7.Location = New System.Drawing.Point(85, 78)
        Me.Update7.Name = "Update7"
        Me.Update7.Size = New System.Drawing.Size(48, 14)
        Me.Update7.TabIndex = 35
        Me.Update7.Text = "Update"
        Me.Update7.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(33, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 15)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Key Phrase (Case Sensitive)"
        '
        'KeyPhrase
        '
        Me.KeyPhrase.Location = New System.Drawing.Point(36, 33)
        Me.KeyPhrase.Name = "KeyPhrase"
        Me.KeyPhrase.Size = New System.Drawing.Size(165, 21)
        Me.KeyPhrase.TabIndex = 0
        '
        'TDMAsettings
        '
        Me.TDMAsettings.Controls.Add(Me.NoReportWarning)
        Me.TDMAsettings.Controls.Add(Me.UnitIdText)
        Me.TDMAsettings.Controls.Add(Me.Label43)
        Me.TDMAsettings.Controls.Add(Me.SlotNumLabel)
        Me.TDMAsettings.Controls.Add(Me.SlotNumber)
        Me.TDMAsettings.Controls.Add(Me.DataMute)
        Me.TDMAsettings.Controls.Add(Me.SlotQtyCaption)
        Me.TDMAsettings.Controls.Add(Me.SlotQty)
        Me.TDMAsettings.Controls.Add(Me.Label23)
        Me.TDMAsettings.Controls.Add(Me.IdleRate)
        Me.TDMAsettings.Controls.Add(Me.Update6)
        Me.TDMAsettings.Controls.Add(Me.Label19)
        Me.TDMAsettings.Controls.Add(Me.TXrate)
        Me.TDMAsettings.Controls.Add(Me.Label18)
        Me.TDMAsettings.Controls.Add(Me.FrameTime)
        Me.TDMAsettings.Controls.Add(Me.Label17)
        Me.TDMAsettings.Controls.Add(Me.SlotTimeBox)
        Me.TDMAsettings.Location = New System.Drawing.Point(271, 9)
        Me.TDMAsettings.Name = "TDMAsettings"
        Me.TDMAsettings.Size = New System.Drawing.Size(250, 285)
        Me.TDMAsettings.TabIndex = 1
        Me.TDMAsettings.TabStop = False
        Me.TDMAsettings.Text = "TDMA Settings"
        '
        'NoReportWarning
        '
        Me.NoReportWarning.AutoSize = True
        Me.NoReportWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoReportWarning.Location = New System.Drawing.Point(38, 65)
        Me.NoReportWarning.Name = "NoReportWarning"
        Me.NoReportWarning.Size = New System.Drawing.Size(196, 15)
        Me.NoReportWarning.TabIndex = 44
        Me.NoReportWarning.Text = "( GPS Reporting is Disabled!)"
        '
        'UnitIdText
        '
        Me.UnitIdText.AutoSize = True
        Me.UnitIdText.Location = New System.Drawing.Point(159, 173)
        Me.UnitIdText.Name = "UnitIdText"
        Me.UnitIdText.Size = New System.Drawing.Size(35, 15)
        Me.UnitIdText.TabIndex = 43
        Me.UnitIdText.Text = "0000"
        Me.UnitIdText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(98, 173)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 15)
        Me.Label43.TabIndex = 42
        Me.Label43.Text = "Unit ID:"
        '
        'SlotNumLabel
        '
        Me.SlotNumLabel.AutoSize = True
        Me.SlotNumLabel.Location = New System.Drawing.Point(33, 203)
        Me.SlotNumLabel.Name = "SlotNumLabel"
        Me.SlotNumLabel.Size = New System.Drawing.Size(113, 15)
        Me.SlotNumLabel.TabIndex = 41
        Me.SlotNumLabel.Text = "TDMA Slot Number"
        Me.SlotNumLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SlotNumber
        '
        Me.SlotNumber.Location = New System.Drawing.Point(155, 201)
        Me.SlotNumber.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.SlotNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SlotNumber.Name = "SlotNumber"
        Me.SlotNumber.Size = New System.Drawing.Size(83, 21)
        Me.SlotNumber.TabIndex = 40
        Me.SlotNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DataMute
        '
        Me.DataMute.AutoSize = True
        Me.DataMute.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DataMute.Location = New System.Drawing.Point(44, 230)
        Me.DataMute.Name = "DataMute"
        Me.DataMute.Size = New System.Drawing.Size(159, 19)
        Me.DataMute.TabIndex = 39
        Me.DataMute.Text = "Disable TX of serial data"
        Me.DataMute.UseVisualStyleBackColor = True
        '
        'SlotQtyCaption
        '
        Me.SlotQtyCaption.AutoSize = True
        Me.SlotQtyCaption.Location = New System.Drawing.Point(73, 146)
        Me.SlotQtyCaption.Name = "SlotQtyCaption"
        Me.SlotQtyCaption.Size = New System.Drawing.Size(75, 15)
        Me.SlotQtyCaption.TabIndex = 38
        Me.SlotQtyCaption.Text = "Slot Quantity"
        Me.SlotQtyCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SlotQty
        '
        Me.SlotQty.Location = New System.Drawing.Point(155, 144)
        Me.SlotQty.Name = "SlotQty"
        Me.SlotQty.Size = New System.Drawing.Size(83, 21)
        Me.SlotQty.TabIndex = 37
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(37, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(106, 15)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "Idle TX Rate (Sec)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IdleRate
        '
        Me.IdleRate.Location = New System.Drawing.Point(155, 42)
        Me.IdleRate.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.IdleRate.Name = "IdleRate"
        Me.IdleRate.Size = New System.Drawing.Size(83, 21)
        Me.IdleRate.TabIndex = 35
        '
        'Update6
        '
        Me.Update6.AutoSize = True
        Me.Update6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update6.Location = New System.Drawing.Point(107, 263)
        Me.Update6.Name = "Update6"
        Me.Update6.Size = New System.Drawing.Size(48, 14)
        Me.Update6.TabIndex = 34
        Me.Update6.Text = "Update"
        Me.Update6.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(26, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(117, 15)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Active TX Rate (Sec)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXrate
        '
        Me.TXrate.Location = New System.Drawing.Point(155, 17)
        Me.TXrate.Name = "TXrate"
        Me.TXrate.Size = New System.Drawing.Size(83, 21)
        Me.TXrate.TabIndex = 32
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(9, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(143, 15)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "TDMA Frame Time (Sec)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrameTime
        '
        Me.FrameTime.Location = New System.Drawing.Point(155, 91)
        Me.FrameTime.Name = "FrameTime"
        Me.FrameTime.Size = New System.Drawing.Size(83, 21)
        Me.FrameTime.TabIndex = 30
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(64, 121)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 15)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Slot Time (mS)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SlotTimeBox
        '
        Me.SlotTimeBox.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.SlotTimeBox.Location = New System.Drawing.Point(155, 117)
        Me.SlotTimeBox.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.SlotTimeBox.Name = "SlotTimeBox"
        Me.SlotTimeBox.Size = New System.Drawing.Size(83, 21)
        Me.SlotTimeBox.TabIndex = 28
        Me.SlotTimeBox.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'PLtab
        '
        Me.PLtab.Controls.Add(Me.PLGroupBox)
        Me.PLtab.Location = New System.Drawing.Point(4, 24)
        Me.PLtab.Name = "PLtab"
        Me.PLtab.Padding = New System.Windows.Forms.Padding(3)
        Me.PLtab.Size = New System.Drawing.Size(799, 300)
        Me.PLtab.TabIndex = 4
        Me.PLtab.Text = "Personal Locator"
        Me.PLtab.UseVisualStyleBackColor = True
        '
        'PLGroupBox
        '
        Me.PLGroupBox.Controls.Add(Me.ManDownGroup)
        Me.PLGroupBox.Location = New System.Drawing.Point(13, 10)
        Me.PLGroupBox.Name = "PLGroupBox"
        Me.PLGroupBox.Size = New System.Drawing.Size(768, 291)
        Me.PLGroupBox.TabIndex = 1
        Me.PLGroupBox.TabStop = False
        Me.PLGroupBox.Text = "Person Locator Features"
        '
        'ManDownGroup
        '
        Me.ManDownGroup.Controls.Add(Me.Label16)
        Me.ManDownGroup.Controls.Add(Me.ManDownEnabled)
        Me.ManDownGroup.Controls.Add(Me.UpdatePL1)
        Me.ManDownGroup.Controls.Add(Me.ManDownTimer)
        Me.ManDownGroup.Location = New System.Drawing.Point(14, 32)
        Me.ManDownGroup.Name = "ManDownGroup"
        Me.ManDownGroup.Size = New System.Drawing.Size(196, 105)
        Me.ManDownGroup.TabIndex = 0
        Me.ManDownGroup.TabStop = False
        Me.ManDownGroup.Text = "Man Down Operation"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 15)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "Time (Seconds)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ManDownEnabled
        '
        Me.ManDownEnabled.AutoSize = True
        Me.ManDownEnabled.Location = New System.Drawing.Point(17, 22)
        Me.ManDownEnabled.Name = "ManDownEnabled"
        Me.ManDownEnabled.Size = New System.Drawing.Size(135, 19)
        Me.ManDownEnabled.TabIndex = 37
        Me.ManDownEnabled.Text = "Man Down Enabled"
        Me.ManDownEnabled.UseVisualStyleBackColor = True
        '
        'UpdatePL1
        '
        Me.UpdatePL1.AutoSize = True
        Me.UpdatePL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdatePL1.Location = New System.Drawing.Point(66, 78)
        Me.UpdatePL1.Name = "UpdatePL1"
        Me.UpdatePL1.Size = New System.Drawing.Size(48, 14)
        Me.UpdatePL1.TabIndex = 34
        Me.UpdatePL1.Text = "Update"
        Me.UpdatePL1.UseVisualStyleBackColor = True
        '
        'ManDownTimer
        '
        Me.ManDownTimer.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ManDownTimer.Location = New System.Drawing.Point(105, 48)
        Me.ManDownTimer.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.ManDownTimer.Name = "ManDownTimer"
        Me.ManDownTimer.Size = New System.Drawing.Size(69, 21)
        Me.ManDownTimer.TabIndex = 33
        '
        'InteractionTab
        '
        Me.InteractionTab.Controls.Add(Me.PingGroupBox)
        Me.InteractionTab.Controls.Add(Me.BandScopeButton)
        Me.InteractionTab.Controls.Add(Me.FactoryBox)
        Me.InteractionTab.Controls.Add(Me.AdvancedLabel)
        Me.InteractionTab.Controls.Add(Me.RetrieveGroup)
        Me.HelpProvider1.SetHelpKeyword(Me.InteractionTab, "Interaction")
        Me.HelpProvider1.SetHelpNavigator(Me.InteractionTab, System.Windows.Forms.HelpNavigator.Index)
        Me.InteractionTab.Location = New System.Drawing.Point(4, 24)
        Me.InteractionTab.Name = "InteractionTab"
        Me.InteractionTab.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.InteractionTab, True)
        Me.InteractionTab.Size = New System.Drawing.Size(799, 300)
        Me.InteractionTab.TabIndex = 3
        Me.InteractionTab.Text = "Interaction"
        Me.InteractionTab.UseVisualStyleBackColor = True
        '
        'PingGroupBox
        '
        Me.PingGroupBox.Controls.Add(Me.PingResult)
        Me.PingGroupBox.Controls.Add(Me.Label9)
        Me.PingGroupBox.Controls.Add(Me.PingIDbox)
        Me.PingGroupBox.Controls.Add(Me.PingButton)
        Me.PingGroupBox.Location = New System.Drawing.Point(13, 157)
        Me.PingGroupBox.Name = "PingGroupBox"
        Me.PingGroupBox.Size = New System.Drawing.Size(199, 102)
        Me.PingGroupBox.TabIndex = 5
        Me.PingGroupBox.TabStop = False
        Me.PingGroupBox.Text = "Ping Another Unit"
        '
        'PingResult
        '
        Me.PingResult.Location = New System.Drawing.Point(7, 70)
        Me.PingResult.Name = "PingResult"
        Me.PingResult.ReadOnly = True
        Me.PingResult.Size = New System.Drawing.Size(187, 21)
        Me.PingResult.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "ID to Ping"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PingIDbox
        '
        Me.PingIDbox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PingIDbox.HidePromptOnLeave = True
        Me.PingIDbox.Location = New System.Drawing.Point(83, 20)
        Me.PingIDbox.Mask = "aaaa"
        Me.PingIDbox.Name = "PingIDbox"
        Me.PingIDbox.Size = New System.Drawing.Size(47, 21)
        Me.PingIDbox.TabIndex = 4
        '
        'PingButton
        '
        Me.PingButton.Location = New System.Drawing.Point(142, 14)
        Me.PingButton.Name = "PingButton"
        Me.PingButton.Size = New System.Drawing.Size(51, 50)
        Me.PingButton.TabIndex = 0
        Me.PingButton.Text = "Send Ping"
        Me.PingButton.UseVisualStyleBackColor = True
        '
        'BandScopeButton
        '
        Me.BandScopeButton.Location = New System.Drawing.Point(38, 263)
        Me.BandScopeButton.Name = "BandScopeButton"
        Me.BandScopeButton.Size = New System.Drawing.Size(141, 27)
        Me.BandScopeButton.TabIndex = 3
        Me.BandScopeButton.Text = "Band Scope"
        Me.BandScopeButton.UseVisualStyleBackColor = True
        '
        'FactoryBox
        '
        Me.FactoryBox.Controls.Add(Me.Label20)
        Me.FactoryBox.Controls.Add(Me.CarrierDetect)
        Me.FactoryBox.Controls.Add(Me.Button13)
        Me.FactoryBox.Controls.Add(Me.ConfigFileText)
        Me.FactoryBox.Controls.Add(Me.Button12)
        Me.FactoryBox.Controls.Add(Me.FreqRangeText)
        Me.FactoryBox.Controls.Add(Me.Label7)
        Me.FactoryBox.Controls.Add(Me.RadioTypeBox)
        Me.FactoryBox.Controls.Add(Me.Button11)
        Me.FactoryBox.Controls.Add(Me.Button10)
        Me.FactoryBox.Controls.Add(Me.Label40)
        Me.FactoryBox.Controls.Add(Me.RSSIval)
        Me.FactoryBox.Controls.Add(Me.Button9)
        Me.FactoryBox.Controls.Add(Me.Button8)
        Me.FactoryBox.Controls.Add(Me.GroupBox2)
        Me.FactoryBox.Controls.Add(Me.GroupBox1)
        Me.FactoryBox.Controls.Add(Me.UnkeyButton)
        Me.FactoryBox.Controls.Add(Me.TXsquarebutton)
        Me.FactoryBox.Controls.Add(Me.CWbutton)
        Me.FactoryBox.Controls.Add(Me.Button3)
        Me.FactoryBox.Location = New System.Drawing.Point(219, 7)
        Me.FactoryBox.Name = "FactoryBox"
        Me.FactoryBox.Size = New System.Drawing.Size(572, 290)
        Me.FactoryBox.TabIndex = 4
        Me.FactoryBox.TabStop = False
        Me.FactoryBox.Text = "Test Functions"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(127, 250)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 9)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "<SHIFT>"
        '
        'CarrierDetect
        '
        Me.CarrierDetect.AutoSize = True
        Me.CarrierDetect.Location = New System.Drawing.Point(185, 220)
        Me.CarrierDetect.Name = "CarrierDetect"
        Me.CarrierDetect.Size = New System.Drawing.Size(42, 19)
        Me.CarrierDetect.TabIndex = 22
        Me.CarrierDetect.TabStop = True
        Me.CarrierDetect.Text = "CD"
        Me.CarrierDetect.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(287, 104)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(92, 28)
        Me.Button13.TabIndex = 21
        Me.Button13.Text = "TX Preamble"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'ConfigFileText
        '
        Me.ConfigFileText.AutoSize = True
        Me.ConfigFileText.Location = New System.Drawing.Point(16, 249)
        Me.ConfigFileText.Name = "ConfigFileText"
        Me.ConfigFileText.Size = New System.Drawing.Size(45, 15)
        Me.ConfigFileText.TabIndex = 20
        Me.ConfigFileText.Text = "Label9"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(264, 242)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(115, 41)
        Me.Button12.TabIndex = 19
        Me.Button12.Text = "Tech Table"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'FreqRangeText
        '
        Me.FreqRangeText.AutoSize = True
        Me.FreqRangeText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FreqRangeText.Location = New System.Drawing.Point(16, 267)
        Me.FreqRangeText.Name = "FreqRangeText"
        Me.FreqRangeText.Size = New System.Drawing.Size(78, 16)
        Me.FreqRangeText.TabIndex = 18
        Me.FreqRangeText.Text = "450-470Mhz"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(220, 194)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "RadType(ATRT)"
        '
        'RadioTypeBox
        '
        Me.RadioTypeBox.Location = New System.Drawing.Point(327, 188)
        Me.RadioTypeBox.Name = "RadioTypeBox"
        Me.RadioTypeBox.ReadOnly = True
        Me.RadioTypeBox.Size = New System.Drawing.Size(52, 21)
        Me.RadioTypeBox.TabIndex = 16
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(104, 217)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(72, 27)
        Me.Button11.TabIndex = 15
        Me.Button11.Text = "-100dBm"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(104, 186)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(72, 27)
        Me.Button10.TabIndex = 14
        Me.Button10.Text = "-70dBm"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(238, 218)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 15)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "RSSI (ATRQ)"
        '
        'RSSIval
        '
        Me.RSSIval.Location = New System.Drawing.Point(327, 215)
        Me.RSSIval.Name = "RSSIval"
        Me.RSSIval.ReadOnly = True
        Me.RSSIval.Size = New System.Drawing.Size(52, 21)
        Me.RSSIval.TabIndex = 12
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(17, 217)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(72, 27)
        Me.Button9.TabIndex = 11
        Me.Button9.Text = "PO 100%"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(17, 186)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(72, 27)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "PO 10%"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.PowerCalibration)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.CarrierDetectThreshold)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.modulation)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.FreqOffset)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.LowBalance)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.HighBalance)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Balance)
        Me.GroupBox2.Location = New System.Drawing.Point(386, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 269)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Factory Settings"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(16, 200)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(89, 15)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "$P (Power Cal)"
        '
        'PowerCalibration
        '
        Me.PowerCalibration.Location = New System.Drawing.Point(113, 197)
        Me.PowerCalibration.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.PowerCalibration.Name = "PowerCalibration"
        Me.PowerCalibration.Size = New System.Drawing.Size(58, 21)
        Me.PowerCalibration.TabIndex = 23
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 169)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(94, 15)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "RA (Carrier det.)"
        '
        'CarrierDetectThreshold
        '
        Me.CarrierDetectThreshold.Location = New System.Drawing.Point(113, 167)
        Me.CarrierDetectThreshold.Name = "CarrierDetectThreshold"
        Me.CarrierDetectThreshold.Size = New System.Drawing.Size(58, 21)
        Me.CarrierDetectThreshold.TabIndex = 21
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(112, 223)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(65, 27)
        Me.Button7.TabIndex = 20
        Me.Button7.Text = "ATSV"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 139)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 15)
        Me.Label38.TabIndex = 19
        Me.Label38.Text = "R0 (modulation)"
        '
        'modulation
        '
        Me.modulation.Location = New System.Drawing.Point(113, 136)
        Me.modulation.Name = "modulation"
        Me.modulation.Size = New System.Drawing.Size(58, 21)
        Me.modulation.TabIndex = 18
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(24, 107)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(75, 15)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "R8 (freq adj)"
        '
        'FreqOffset
        '
        Me.FreqOffset.Location = New System.Drawing.Point(113, 104)
        Me.FreqOffset.Name = "FreqOffset"
        Me.FreqOffset.Size = New System.Drawing.Size(58, 21)
        Me.FreqOffset.TabIndex = 16
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(9, 225)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(97, 27)
        Me.Button6.TabIndex = 15
        Me.Button6.Text = "Read Settings"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'LowBalance
        '
        Me.LowBalance.Location = New System.Drawing.Point(113, 73)
        Me.LowBalance.Name = "LowBalance"
        Me.LowBalance.Size = New System.Drawing.Size(47, 21)
        Me.LowBalance.TabIndex = 14
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(22, 75)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 15)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "RL (Low bal.)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(20, 46)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(85, 15)
        Me.Label35.TabIndex = 12
        Me.Label35.Text = "RH (High bal.)"
        '
        'HighBalance
        '
        Me.HighBalance.Location = New System.Drawing.Point(113, 43)
        Me.HighBalance.Name = "HighBalance"
        Me.HighBalance.Size = New System.Drawing.Size(47, 21)
        Me.HighBalance.TabIndex = 11
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(24, 21)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(78, 15)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "R9 (balance)"
        '
        'Balance
        '
        Me.Balance.Location = New System.Drawing.Point(114, 16)
        Me.Balance.Name = "Balance"
        Me.Balance.Size = New System.Drawing.Size(47, 21)
        Me.Balance.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Ch5button)
        Me.GroupBox1.Controls.Add(Me.CH4button)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.UpperButton)
        Me.GroupBox1.Controls.Add(Me.RXfreq)
        Me.GroupBox1.Controls.Add(Me.MidButton)
        Me.GroupBox1.Controls.Add(Me.TXfreq)
        Me.GroupBox1.Controls.Add(Me.LowButton)
        Me.GroupBox1.Controls.Add(Me.TestChannel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(244, 167)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Channel"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(122, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 15)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "5"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(122, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 15)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "4"
        '
        'Ch5button
        '
        Me.Ch5button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ch5button.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Ch5button.Location = New System.Drawing.Point(142, 16)
        Me.Ch5button.Name = "Ch5button"
        Me.Ch5button.Size = New System.Drawing.Size(96, 26)
        Me.Ch5button.TabIndex = 26
        Me.Ch5button.Text = "450.2"
        Me.Ch5button.UseVisualStyleBackColor = True
        '
        'CH4button
        '
        Me.CH4button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH4button.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CH4button.Location = New System.Drawing.Point(142, 45)
        Me.CH4button.Name = "CH4button"
        Me.CH4button.Size = New System.Drawing.Size(96, 25)
        Me.CH4button.TabIndex = 25
        Me.CH4button.Text = "450.2"
        Me.CH4button.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(114, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 15)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label11.Location = New System.Drawing.Point(114, 111)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 15)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(114, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 15)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "3"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(12, 100)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(72, 26)
        Me.Button14.TabIndex = 21
        Me.Button14.Text = "Send All"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'UpperButton
        '
        Me.UpperButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpperButton.Location = New System.Drawing.Point(134, 77)
        Me.UpperButton.Name = "UpperButton"
        Me.UpperButton.Size = New System.Drawing.Size(104, 24)
        Me.UpperButton.TabIndex = 20
        Me.UpperButton.Text = "470.2"
        Me.UpperButton.UseVisualStyleBackColor = True
        '
        'RXfreq
        '
        Me.RXfreq.AutoSize = True
        Me.RXfreq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RXfreq.Location = New System.Drawing.Point(9, 70)
        Me.RXfreq.Name = "RXfreq"
        Me.RXfreq.Size = New System.Drawing.Size(56, 16)
        Me.RXfreq.TabIndex = 8
        Me.RXfreq.Text = "Label35"
        '
        'MidButton
        '
        Me.MidButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MidButton.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.MidButton.Location = New System.Drawing.Point(134, 107)
        Me.MidButton.Name = "MidButton"
        Me.MidButton.Size = New System.Drawing.Size(103, 24)
        Me.MidButton.TabIndex = 19
        Me.MidButton.Text = "460.2"
        Me.MidButton.UseVisualStyleBackColor = True
        '
        'TXfreq
        '
        Me.TXfreq.AutoSize = True
        Me.TXfreq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXfreq.Location = New System.Drawing.Point(9, 54)
        Me.TXfreq.Name = "TXfreq"
        Me.TXfreq.Size = New System.Drawing.Size(56, 16)
        Me.TXfreq.TabIndex = 7
        Me.TXfreq.Text = "Label35"
        '
        'LowButton
        '
        Me.LowButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LowButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowButton.Location = New System.Drawing.Point(134, 134)
        Me.LowButton.Name = "LowButton"
        Me.LowButton.Size = New System.Drawing.Size(104, 25)
        Me.LowButton.TabIndex = 18
        Me.LowButton.Text = "450.2"
        Me.LowButton.UseVisualStyleBackColor = False
        '
        'TestChannel
        '
        Me.TestChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestChannel.Location = New System.Drawing.Point(19, 20)
        Me.TestChannel.Name = "TestChannel"
        Me.TestChannel.Size = New System.Drawing.Size(55, 31)
        Me.TestChannel.TabIndex = 5
        '
        'UnkeyButton
        '
        Me.UnkeyButton.BackColor = System.Drawing.Color.White
        Me.UnkeyButton.Location = New System.Drawing.Point(287, 138)
        Me.UnkeyButton.Name = "UnkeyButton"
        Me.UnkeyButton.Size = New System.Drawing.Size(92, 44)
        Me.UnkeyButton.TabIndex = 3
        Me.UnkeyButton.Text = "Unkey Radio"
        Me.UnkeyButton.UseVisualStyleBackColor = True
        '
        'TXsquarebutton
        '
        Me.TXsquarebutton.Location = New System.Drawing.Point(287, 74)
        Me.TXsquarebutton.Name = "TXsquarebutton"
        Me.TXsquarebutton.Size = New System.Drawing.Size(92, 28)
        Me.TXsquarebutton.TabIndex = 2
        Me.TXsquarebutton.Text = "TX Square"
        Me.TXsquarebutton.UseVisualStyleBackColor = True
        '
        'CWbutton
        '
        Me.CWbutton.Location = New System.Drawing.Point(287, 44)
        Me.CWbutton.Name = "CWbutton"
        Me.CWbutton.Size = New System.Drawing.Size(92, 28)
        Me.CWbutton.TabIndex = 1
        Me.CWbutton.Text = "TX CW"
        Me.CWbutton.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(287, 15)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(92, 28)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "TX Random"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'AdvancedLabel
        '
        Me.AdvancedLabel.AutoSize = True
        Me.AdvancedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvancedLabel.Location = New System.Drawing.Point(40, 7)
        Me.AdvancedLabel.Name = "AdvancedLabel"
        Me.AdvancedLabel.Size = New System.Drawing.Size(142, 24)
        Me.AdvancedLabel.TabIndex = 3
        Me.AdvancedLabel.Text = "InteractionLabel"
        '
        'RetrieveGroup
        '
        Me.RetrieveGroup.Controls.Add(Me.Button4)
        Me.RetrieveGroup.Controls.Add(Me.Button2)
        Me.RetrieveGroup.Controls.Add(Me.Button1)
        Me.RetrieveGroup.Location = New System.Drawing.Point(13, 28)
        Me.RetrieveGroup.Name = "RetrieveGroup"
        Me.RetrieveGroup.Size = New System.Drawing.Size(199, 122)
        Me.RetrieveGroup.TabIndex = 2
        Me.RetrieveGroup.TabStop = False
        Me.RetrieveGroup.Text = "Retrieve Information"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(16, 91)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(141, 24)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "GPS Statistics"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(16, 59)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(141, 25)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Event Counters"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(141, 27)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Basic Statistics"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TerminalWindow
        '
        Me.TerminalWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TerminalWindow.DetectUrls = False
        Me.TerminalWindow.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpKeyword(Me.TerminalWindow, "Terminal")
        Me.HelpProvider1.SetHelpNavigator(Me.TerminalWindow, System.Windows.Forms.HelpNavigator.Index)
        Me.TerminalWindow.Location = New System.Drawing.Point(435, 426)
        Me.TerminalWindow.Name = "TerminalWindow"
        Me.TerminalWindow.ReadOnly = True
        Me.HelpProvider1.SetShowHelp(Me.TerminalWindow, True)
        Me.TerminalWindow.Size = New System.Drawing.Size(366, 215)
        Me.TerminalWindow.TabIndex = 9
        Me.TerminalWindow.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.ProgressBar2)
        Me.GroupBox4.Controls.Add(Me.SatusTextTop)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox4, "Radio Manager Status")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox4, System.Windows.Forms.HelpNavigator.Index)
        Me.GroupBox4.Location = New System.Drawing.Point(456, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.HelpProvider1.SetShowHelp(Me.GroupBox4, True)
        Me.GroupBox4.Size = New System.Drawing.Size(348, 65)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Radio Manager Status"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(22, 35)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(299, 17)
        Me.ProgressBar2.TabIndex = 4
        '
        'SatusTextTop
        '
        Me.SatusTextTop.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.SatusTextTop.AutoSize = True
        Me.SatusTextTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SatusTextTop.Location = New System.Drawing.Point(19, 16)
        Me.SatusTextTop.Name = "SatusTextTop"
        Me.SatusTextTop.Size = New System.Drawing.Size(48, 17)
        Me.SatusTextTop.TabIndex = 0
        Me.SatusTextTop.Text = "Status"
        Me.SatusTextTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        '
        'QueueSize
        '
        Me.QueueSize.AutoSize = True
        Me.QueueSize.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.QueueSize.Location = New System.Drawing.Point(751, 92)
        Me.QueueSize.Name = "QueueSize"
        Me.QueueSize.Size = New System.Drawing.Size(52, 15)
        Me.QueueSize.TabIndex = 11
        Me.QueueSize.Text = "Label34"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "RMhelp.chm"
        '
        'BERTtimer
        '
        '
        'DSRindicator
        '
        Me.DSRindicator.AutoSize = True
        Me.DSRindicator.Location = New System.Drawing.Point(12, 17)
        Me.DSRindicator.Name = "DSRindicator"
        Me.DSRindicator.Size = New System.Drawing.Size(52, 19)
        Me.DSRindicator.TabIndex = 30
        Me.DSRindicator.Text = "DSR"
        Me.DSRindicator.UseVisualStyleBackColor = True
        '
        'CTSindicator
        '
        Me.CTSindicator.AutoSize = True
        Me.CTSindicator.Location = New System.Drawing.Point(12, 34)
        Me.CTSindicator.Name = "CTSindicator"
        Me.CTSindicator.Size = New System.Drawing.Size(49, 19)
        Me.CTSindicator.TabIndex = 31
        Me.CTSindicator.Text = "CTS"
        Me.CTSindicator.UseVisualStyleBackColor = True
        '
        'CDindicator
        '
        Me.CDindicator.AutoSize = True
        Me.CDindicator.Location = New System.Drawing.Point(12, 53)
        Me.CDindicator.Name = "CDindicator"
        Me.CDindicator.Size = New System.Drawing.Size(64, 19)
        Me.CDindicator.TabIndex = 32
        Me.CDindicator.Text = "CarDet"
        Me.CDindicator.UseVisualStyleBackColor = True
        '
        'Manager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 646)
        Me.Controls.Add(Me.QueueSize)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TerminalWindow)
        Me.Controls.Add(Me.Interaction)
        Me.Controls.Add(Me.InfoBox)
        Me.Controls.Add(Me.ButtonBox)
        Me.Controls.Add(Me.Communications)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpKeyword(Me, "Getting Started")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Find)
        Me.KeyPreview = True
        Me.Name = "Manager"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Radio Manager"
        Me.Communications.ResumeLayout(False)
        Me.Communications.PerformLayout()
        CType(Me.COMbits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonBox.ResumeLayout(False)
        Me.ButtonBox.PerformLayout()
        Me.InfoBox.ResumeLayout(False)
        Me.InfoBox.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Interaction.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.FreqGroup.ResumeLayout(False)
        Me.FreqGroup.PerformLayout()
        CType(Me.ChannelNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SerialPortGroup.ResumeLayout(False)
        Me.SerialPortGroup.PerformLayout()
        CType(Me.StopBitsBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDataBits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OTAgroup.ResumeLayout(False)
        Me.OTAgroup.PerformLayout()
        CType(Me.GroupNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.RepeaterGroup.ResumeLayout(False)
        Me.RepeaterGroup.PerformLayout()
        CType(Me.RepeaterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AdvancedGroup1.ResumeLayout(False)
        Me.AdvancedGroup1.PerformLayout()
        Me.SleepModeGroup.ResumeLayout(False)
        Me.SleepModeGroup.PerformLayout()
        Me.IFbox.ResumeLayout(False)
        Me.IFbox.PerformLayout()
        Me.LEDgroup.ResumeLayout(False)
        Me.LEDgroup.PerformLayout()
        CType(Me.MaxPacket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerOutputSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GXtab.ResumeLayout(False)
        Me.GPSmoddeGroup.ResumeLayout(False)
        Me.GPSmoddeGroup.PerformLayout()
        Me.GPSmodeGroup.ResumeLayout(False)
        Me.GPSmodeGroup.PerformLayout()
        CType(Me.NMEAinterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PositionGroup.ResumeLayout(False)
        Me.PositionGroup.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.ProxTrigger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrigSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrigDXbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EncryptionGroup.ResumeLayout(False)
        Me.EncryptionGroup.PerformLayout()
        Me.TDMAsettings.ResumeLayout(False)
        Me.TDMAsettings.PerformLayout()
        CType(Me.SlotNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SlotQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdleRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TXrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SlotTimeBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PLtab.ResumeLayout(False)
        Me.PLGroupBox.ResumeLayout(False)
        Me.ManDownGroup.ResumeLayout(False)
        Me.ManDownGroup.PerformLayout()
        CType(Me.ManDownTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InteractionTab.ResumeLayout(False)
        Me.InteractionTab.PerformLayout()
        Me.PingGroupBox.ResumeLayout(False)
        Me.PingGroupBox.PerformLayout()
        Me.FactoryBox.ResumeLayout(False)
        Me.FactoryBox.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PowerCalibration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CarrierDetectThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.modulation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FreqOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HighBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Balance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TestChannel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RetrieveGroup.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
