<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WMX
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.IDgroup = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CommandList = New System.Windows.Forms.ComboBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BinaryDebugCheck = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DestinationBox = New System.Windows.Forms.MaskedTextBox()
        Me.TXcommandButton = New System.Windows.Forms.RadioButton()
        Me.TXdataButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ErrCount = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RxMessageView = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.WMXcounttext = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BytesInText = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.IDgroup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.RxMessageView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.IDgroup)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Size = New System.Drawing.Size(524, 538)
        Me.SplitContainer1.SplitterDistance = 178
        Me.SplitContainer1.TabIndex = 1
        '
        'IDgroup
        '
        Me.IDgroup.Controls.Add(Me.Label2)
        Me.IDgroup.Controls.Add(Me.CommandList)
        Me.IDgroup.Controls.Add(Me.SendButton)
        Me.IDgroup.Controls.Add(Me.GroupBox2)
        Me.IDgroup.Controls.Add(Me.GroupBox1)
        Me.IDgroup.Location = New System.Drawing.Point(3, 3)
        Me.IDgroup.Name = "IDgroup"
        Me.IDgroup.Size = New System.Drawing.Size(509, 156)
        Me.IDgroup.TabIndex = 1
        Me.IDgroup.TabStop = False
        Me.IDgroup.Text = "WMX Transmittsion"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(241, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Standard M7 Commands"
        '
        'CommandList
        '
        Me.CommandList.FormattingEnabled = True
        Me.CommandList.Location = New System.Drawing.Point(170, 127)
        Me.CommandList.Name = "CommandList"
        Me.CommandList.Size = New System.Drawing.Size(266, 21)
        Me.CommandList.TabIndex = 6
        '
        'SendButton
        '
        Me.SendButton.Location = New System.Drawing.Point(442, 117)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(61, 34)
        Me.SendButton.TabIndex = 5
        Me.SendButton.Text = "Send"
        Me.SendButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(168, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(335, 101)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Message or Data to send"
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(3, 16)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(329, 82)
        Me.TextBox1.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BinaryDebugCheck)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DestinationBox)
        Me.GroupBox1.Controls.Add(Me.TXcommandButton)
        Me.GroupBox1.Controls.Add(Me.TXdataButton)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(153, 134)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Type of Transmission"
        '
        'BinaryDebugCheck
        '
        Me.BinaryDebugCheck.AutoSize = True
        Me.BinaryDebugCheck.Location = New System.Drawing.Point(18, 112)
        Me.BinaryDebugCheck.Name = "BinaryDebugCheck"
        Me.BinaryDebugCheck.Size = New System.Drawing.Size(92, 17)
        Me.BinaryDebugCheck.TabIndex = 4
        Me.BinaryDebugCheck.Text = "Display Binary"
        Me.BinaryDebugCheck.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Destination ID"
        '
        'DestinationBox
        '
        Me.DestinationBox.Location = New System.Drawing.Point(29, 86)
        Me.DestinationBox.Name = "DestinationBox"
        Me.DestinationBox.Size = New System.Drawing.Size(82, 20)
        Me.DestinationBox.TabIndex = 2
        Me.DestinationBox.Text = "0"
        '
        'TXcommandButton
        '
        Me.TXcommandButton.AutoSize = True
        Me.TXcommandButton.Location = New System.Drawing.Point(18, 42)
        Me.TXcommandButton.Name = "TXcommandButton"
        Me.TXcommandButton.Size = New System.Drawing.Size(72, 17)
        Me.TXcommandButton.TabIndex = 1
        Me.TXcommandButton.Text = "Command"
        Me.TXcommandButton.UseVisualStyleBackColor = True
        '
        'TXdataButton
        '
        Me.TXdataButton.AutoSize = True
        Me.TXdataButton.Checked = True
        Me.TXdataButton.Location = New System.Drawing.Point(18, 19)
        Me.TXdataButton.Name = "TXdataButton"
        Me.TXdataButton.Size = New System.Drawing.Size(48, 17)
        Me.TXdataButton.TabIndex = 0
        Me.TXdataButton.TabStop = True
        Me.TXdataButton.Text = "Data"
        Me.TXdataButton.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ErrCount)
        Me.GroupBox6.Location = New System.Drawing.Point(249, 319)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(99, 35)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "WMX Errors"
        '
        'ErrCount
        '
        Me.ErrCount.AutoSize = True
        Me.ErrCount.Location = New System.Drawing.Point(6, 16)
        Me.ErrCount.Name = "ErrCount"
        Me.ErrCount.Size = New System.Drawing.Size(69, 13)
        Me.ErrCount.TabIndex = 0
        Me.ErrCount.Text = "WMXrxcount"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(377, 327)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(45, 24)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Clear"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(445, 325)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 28)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Exit"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RxMessageView)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(518, 309)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Received WMX Messages"
        '
        'RxMessageView
        '
        Me.RxMessageView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RxMessageView.Cursor = System.Windows.Forms.Cursors.Default
        Me.RxMessageView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RxMessageView.Location = New System.Drawing.Point(3, 16)
        Me.RxMessageView.Name = "RxMessageView"
        Me.RxMessageView.Size = New System.Drawing.Size(512, 290)
        Me.RxMessageView.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.WMXcounttext)
        Me.GroupBox4.Location = New System.Drawing.Point(144, 318)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(99, 35)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "WMX received"
        '
        'WMXcounttext
        '
        Me.WMXcounttext.AutoSize = True
        Me.WMXcounttext.Location = New System.Drawing.Point(6, 16)
        Me.WMXcounttext.Name = "WMXcounttext"
        Me.WMXcounttext.Size = New System.Drawing.Size(69, 13)
        Me.WMXcounttext.TabIndex = 0
        Me.WMXcounttext.Text = "WMXrxcount"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BytesInText)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 318)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(124, 35)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bytes In"
        '
        'BytesInText
        '
        Me.BytesInText.AutoSize = True
        Me.BytesInText.Location = New System.Drawing.Point(41, 16)
        Me.BytesInText.Name = "BytesInText"
        Me.BytesInText.Size = New System.Drawing.Size(39, 13)
        Me.BytesInText.TabIndex = 0
        Me.BytesInText.Text = "Label2"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'WMX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 538)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "WMX"
        Me.Text = "WMX Communications"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.IDgroup.ResumeLayout(False)
        Me.IDgroup.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.RxMessageView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents IDgroup As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TXcommandButton As System.Windows.Forms.RadioButton
    Friend WithEvents TXdataButton As System.Windows.Forms.RadioButton
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DestinationBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BytesInText As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents WMXcounttext As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RxMessageView As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CommandList As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BinaryDebugCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrCount As System.Windows.Forms.Label
End Class
