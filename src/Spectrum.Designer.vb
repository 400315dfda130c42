<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Spectrum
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CenterFreq = New System.Windows.Forms.TextBox()
        Me.SweepStatus = New System.Windows.Forms.Label()
        Me.SweepButton = New System.Windows.Forms.Button()
        Me.ScopePanel = New System.Windows.Forms.PictureBox()
        Me.SweepTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ScopePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Centre (MHz)"
        '
        'CenterFreq
        '
        Me.CenterFreq.Location = New System.Drawing.Point(114, 9)
        Me.CenterFreq.Name = "CenterFreq"
        Me.CenterFreq.ReadOnly = True
        Me.CenterFreq.Size = New System.Drawing.Size(80, 20)
        Me.CenterFreq.TabIndex = 1
        Me.CenterFreq.TabStop = False
        '
        'SweepStatus
        '
        Me.SweepStatus.AutoSize = True
        Me.SweepStatus.Location = New System.Drawing.Point(300, 12)
        Me.SweepStatus.Name = "SweepStatus"
        Me.SweepStatus.Size = New System.Drawing.Size(0, 13)
        Me.SweepStatus.TabIndex = 3
        '
        'SweepButton
        '
        Me.SweepButton.Location = New System.Drawing.Point(206, 7)
        Me.SweepButton.Name = "SweepButton"
        Me.SweepButton.Size = New System.Drawing.Size(80, 23)
        Me.SweepButton.TabIndex = 2
        Me.SweepButton.Text = "Sweep again"
        Me.SweepButton.UseVisualStyleBackColor = True
        '
        'ScopePanel
        '
        Me.ScopePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScopePanel.BackColor = System.Drawing.Color.Black
        Me.ScopePanel.Location = New System.Drawing.Point(9, 38)
        Me.ScopePanel.Name = "ScopePanel"
        Me.ScopePanel.Size = New System.Drawing.Size(566, 316)
        Me.ScopePanel.TabIndex = 4
        Me.ScopePanel.TabStop = False
        '
        'SweepTimer
        '
        Me.SweepTimer.Interval = 50
        '
        'Spectrum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.ScopePanel)
        Me.Controls.Add(Me.SweepButton)
        Me.Controls.Add(Me.SweepStatus)
        Me.Controls.Add(Me.CenterFreq)
        Me.Controls.Add(Me.Label1)
        Me.MinimumSize = New System.Drawing.Size(400, 250)
        Me.Name = "Spectrum"
        Me.Text = "Band Scope"
        CType(Me.ScopePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CenterFreq As System.Windows.Forms.TextBox
    Friend WithEvents SweepStatus As System.Windows.Forms.Label
    Friend WithEvents SweepButton As System.Windows.Forms.Button
    Friend WithEvents ScopePanel As System.Windows.Forms.PictureBox
    Friend WithEvents SweepTimer As System.Windows.Forms.Timer

End Class
