Partial Class IPComm
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IP4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MyIPaddressText As System.Windows.Forms.Label
    Friend WithEvents IP1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents IP2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents IP3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents OKbutton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PortTexBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ConnectionStatus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TCP_request As System.Windows.Forms.RadioButton
    Friend WithEvents TCP_listen As System.Windows.Forms.RadioButton
    Friend WithEvents TCP_none As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents RXbyteText As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PortTexBox = New System.Windows.Forms.TextBox
        Me.IP1 = New System.Windows.Forms.MaskedTextBox
        Me.IP2 = New System.Windows.Forms.MaskedTextBox
        Me.IP3 = New System.Windows.Forms.MaskedTextBox
        Me.IP4 = New System.Windows.Forms.MaskedTextBox
        Me.MyIPaddressText = New System.Windows.Forms.Label
        Me.OKbutton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RXbyteText = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TCP_request = New System.Windows.Forms.RadioButton
        Me.TCP_listen = New System.Windows.Forms.RadioButton
        Me.TCP_none = New System.Windows.Forms.RadioButton
        Me.ConnectionStatus = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PortTexBox)
        Me.GroupBox1.Controls.Add(Me.IP1)
        Me.GroupBox1.Controls.Add(Me.IP2)
        Me.GroupBox1.Controls.Add(Me.IP3)
        Me.GroupBox1.Controls.Add(Me.IP4)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 85)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "IP Address To Connect To"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(72, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Port Number"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PortTexBox
        '
        Me.PortTexBox.Location = New System.Drawing.Point(143, 61)
        Me.PortTexBox.Name = "PortTexBox"
        Me.PortTexBox.Size = New System.Drawing.Size(45, 20)
        Me.PortTexBox.TabIndex = 4
        Me.PortTexBox.Text = "53892"
        '
        'IP1
        '
        Me.IP1.Location = New System.Drawing.Point(204, 28)
        Me.IP1.Mask = "###"
        Me.IP1.Name = "IP1"
        Me.IP1.Size = New System.Drawing.Size(47, 20)
        Me.IP1.TabIndex = 3
        Me.IP1.Text = "10"
        '
        'IP2
        '
        Me.IP2.Location = New System.Drawing.Point(141, 28)
        Me.IP2.Mask = "###"
        Me.IP2.Name = "IP2"
        Me.IP2.Size = New System.Drawing.Size(47, 20)
        Me.IP2.TabIndex = 2
        Me.IP2.Text = "113"
        '
        'IP3
        '
        Me.IP3.Location = New System.Drawing.Point(75, 28)
        Me.IP3.Mask = "###"
        Me.IP3.Name = "IP3"
        Me.IP3.Size = New System.Drawing.Size(47, 20)
        Me.IP3.TabIndex = 1
        Me.IP3.Text = "0"
        '
        'IP4
        '
        Me.IP4.Location = New System.Drawing.Point(9, 28)
        Me.IP4.Mask = "###"
        Me.IP4.Name = "IP4"
        Me.IP4.Size = New System.Drawing.Size(47, 20)
        Me.IP4.TabIndex = 0
        Me.IP4.Text = "203"
        '
        'MyIPaddressText
        '
        Me.MyIPaddressText.AutoSize = True
        Me.MyIPaddressText.Location = New System.Drawing.Point(80, 16)
        Me.MyIPaddressText.Name = "MyIPaddressText"
        Me.MyIPaddressText.Size = New System.Drawing.Size(39, 13)
        Me.MyIPaddressText.TabIndex = 4
        Me.MyIPaddressText.Text = "Label1"
        '
        'OKbutton
        '
        Me.OKbutton.Location = New System.Drawing.Point(194, 313)
        Me.OKbutton.Name = "OKbutton"
        Me.OKbutton.Size = New System.Drawing.Size(73, 22)
        Me.OKbutton.TabIndex = 1
        Me.OKbutton.Text = "OK"
        Me.OKbutton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(7, 314)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(73, 21)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.MyIPaddressText)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 99)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(259, 44)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "My IP Address"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RXbyteText)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TCP_request)
        Me.GroupBox3.Controls.Add(Me.TCP_listen)
        Me.GroupBox3.Controls.Add(Me.TCP_none)
        Me.GroupBox3.Controls.Add(Me.ConnectionStatus)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 147)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(254, 160)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "TCP/IP Connection Info"
        '
        'RXbyteText
        '
        Me.RXbyteText.AutoSize = True
        Me.RXbyteText.Location = New System.Drawing.Point(114, 116)
        Me.RXbyteText.Name = "RXbyteText"
        Me.RXbyteText.Size = New System.Drawing.Size(13, 13)
        Me.RXbyteText.TabIndex = 6
        Me.RXbyteText.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Bytes Received"
        '
        'TCP_request
        '
        Me.TCP_request.AutoSize = True
        Me.TCP_request.Location = New System.Drawing.Point(24, 71)
        Me.TCP_request.Name = "TCP_request"
        Me.TCP_request.Size = New System.Drawing.Size(181, 17)
        Me.TCP_request.TabIndex = 4
        Me.TCP_request.TabStop = True
        Me.TCP_request.Text = "Forward data to remote computer"
        Me.TCP_request.UseVisualStyleBackColor = True
        '
        'TCP_listen
        '
        Me.TCP_listen.AutoSize = True
        Me.TCP_listen.Location = New System.Drawing.Point(24, 94)
        Me.TCP_listen.Name = "TCP_listen"
        Me.TCP_listen.Size = New System.Drawing.Size(180, 17)
        Me.TCP_listen.TabIndex = 3
        Me.TCP_listen.TabStop = True
        Me.TCP_listen.Text = "Wait for TCP connection request"
        Me.TCP_listen.UseVisualStyleBackColor = True
        '
        'TCP_none
        '
        Me.TCP_none.AutoSize = True
        Me.TCP_none.Location = New System.Drawing.Point(24, 49)
        Me.TCP_none.Name = "TCP_none"
        Me.TCP_none.Size = New System.Drawing.Size(174, 17)
        Me.TCP_none.TabIndex = 2
        Me.TCP_none.TabStop = True
        Me.TCP_none.Text = "Do not use network connection"
        Me.TCP_none.UseVisualStyleBackColor = True
        '
        'ConnectionStatus
        '
        Me.ConnectionStatus.AutoSize = True
        Me.ConnectionStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectionStatus.Location = New System.Drawing.Point(147, 25)
        Me.ConnectionStatus.Name = "ConnectionStatus"
        Me.ConnectionStatus.Size = New System.Drawing.Size(51, 13)
        Me.ConnectionStatus.TabIndex = 1
        Me.ConnectionStatus.Text = "Nothing"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "TCP/IP Connection Status:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'IPComm
        '
        Me.ClientSize = New System.Drawing.Size(273, 336)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OKbutton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "IPComm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
