Imports System.Globalization

''' <summary>
''' The "Band Scope". Setting CenterFreq.Text to a frequency in MHz (e.g. "450.1250") starts a
''' sweep: the radio's receive frequency is stepped across CenterFreq +/- SPAN_STEPS * STEP_MHZ
''' and the signal level is read at every step, all through the Manager's command queue
''' (ATFR to tune, ATRQ to read the level, which the Manager puts in RSSIval).
''' </summary>
Public Class Spectrum

    Const SPAN_STEPS As Integer = 8                 'Steps each side of the centre
    Const STEP_MHZ As Double = 0.0125               'Step size in MHz (8 x 0.0125 = 0.1 MHz)
    Const STEP_TIMEOUT_MS As Long = 3000            'Give up on a step without a level after this
    Const LEVEL_MIN As Double = -130                'Bottom of the plot, dBm
    Const LEVEL_MAX As Double = -30                 'Top of the plot, dBm

    Public Structure SweepPoint
        Public Freq As Double                       'MHz
        Public Level As Double                      'dBm
    End Structure

    ''' <summary>
    ''' Points of the current (or last) sweep in frequency order. A step that timed out has no
    ''' point.
    ''' </summary>
    Public ReadOnly SweepPoints As New List(Of SweepPoint)

    Private Center As Double                        'Centre of the current sweep, MHz; 0 = none
    Private StepIndex As Integer                    '0 .. 2 * SPAN_STEPS
    Private Sweeping As Boolean
    Private SweepStarted As Boolean                 'A sweep ran since the form was last shown
    Private ReadOnly StepClock As New Stopwatch

    Private Shared Function FreqText(ByVal F As Double) As String
        Return F.ToString("0.0000", CultureInfo.InvariantCulture)
    End Function

    Private Function StepFreq(ByVal I As Integer) As Double
        Return Math.Round(Center + (I - SPAN_STEPS) * STEP_MHZ, 4)
    End Function

    ''' <summary>
    ''' A new number in CenterFreq starts a new sweep; clearing it (done on hiding) only stops.
    ''' </summary>
    Private Sub CenterFreq_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CenterFreq.TextChanged
        Dim F As Double
        If Double.TryParse(Trim(CenterFreq.Text), NumberStyles.Float, CultureInfo.InvariantCulture, F) AndAlso F > 0 Then
            StartSweep(F)
        Else
            StopSweep()
        End If
    End Sub

    Private Sub SweepButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SweepButton.Click
        If Center > 0 And Not Sweeping Then StartSweep(Center)
    End Sub

    Private Sub StartSweep(ByVal F As Double)
        Center = F
        SweepPoints.Clear()
        StepIndex = 0
        Sweeping = True
        SweepStarted = True
        StartStep()
        SweepTimer.Start()
        ScopePanel.Invalidate()
    End Sub

    Private Sub StopSweep()
        SweepTimer.Stop()
        Sweeping = False
    End Sub

    ''' <summary>
    ''' Tunes the radio to the current step and asks for the level. Tag is cleared first so the
    ''' timer can tell when the Manager has stored the ATRQ reply.
    ''' </summary>
    Private Sub StartStep()
        Dim F As String = FreqText(StepFreq(StepIndex))
        SweepStatus.Text = "Sweeping " & F & " MHz (" & (StepIndex + 1).ToString & "/" & (2 * SPAN_STEPS + 1).ToString & ")"
        Try
            Manager.RSSIval.Tag = False
            Manager.PutInCommandQueue("ATFR", F)
            Manager.PutInCommandQueue("ATRQ", "")
        Catch ex As Exception
        End Try
        StepClock.Reset()
        StepClock.Start()
    End Sub

    Private Function LevelReady() As Boolean
        Try
            Return CBool(Manager.RSSIval.Tag) = True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub SweepTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SweepTimer.Tick
        If Not Sweeping Then
            SweepTimer.Stop()
            Exit Sub
        End If
        If LevelReady() Then
            Dim P As SweepPoint
            P.Freq = StepFreq(StepIndex)
            P.Level = Val(Manager.RSSIval.Text)
            SweepPoints.Add(P)
            NextStep()
        ElseIf StepClock.ElapsedMilliseconds > STEP_TIMEOUT_MS Then
            NextStep()                                  'No reply: leave a gap, carry on
        End If
    End Sub

    Private Sub NextStep()
        StepIndex += 1
        ScopePanel.Invalidate()
        If StepIndex > 2 * SPAN_STEPS Then
            StopSweep()
            ' Return the radio (and, through the ATFR reply, the Manager's channel display) to
            ' the centre frequency.
            Try
                Manager.PutInCommandQueue("ATFR", Trim(CenterFreq.Text))
            Catch ex As Exception
            End Try
            SweepStatus.Text = "Done. " & PeakText()
        Else
            StartStep()
        End If
    End Sub

    Private Function PeakIndex() As Integer
        Dim Best As Integer = -1
        For I = 0 To SweepPoints.Count - 1
            If Best < 0 OrElse SweepPoints(I).Level > SweepPoints(Best).Level Then Best = I
        Next
        Return Best
    End Function

    Private Function PeakText() As String
        Dim I As Integer = PeakIndex()
        If I < 0 Then Return "No level readings."
        Return "Peak " & FreqText(SweepPoints(I).Freq) & " MHz, " & SweepPoints(I).Level.ToString(CultureInfo.InvariantCulture) & " dBm"
    End Function

    Private Sub ScopePanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScopePanel.Resize
        ScopePanel.Invalidate()
    End Sub

    ''' <summary>
    ''' Level (dBm, LEVEL_MIN..LEVEL_MAX) against frequency across the span.
    ''' </summary>
    Private Sub ScopePanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ScopePanel.Paint
        Const LM As Integer = 45, RM As Integer = 15, TM As Integer = 22, BM As Integer = 25
        Dim G As Graphics = e.Graphics
        Dim W As Integer = ScopePanel.ClientSize.Width - LM - RM
        Dim H As Integer = ScopePanel.ClientSize.Height - TM - BM
        If W < 10 Or H < 10 Then Exit Sub

        Dim FLow As Double = Center - SPAN_STEPS * STEP_MHZ
        Dim FHigh As Double = Center + SPAN_STEPS * STEP_MHZ
        Dim Fnt As Font = Me.Font

        Using GridPen As New Pen(Color.DarkGreen), AxisPen As New Pen(Color.Gray), TracePen As New Pen(Color.Yellow, 2)
            ' Level grid every 10 dB.
            For L = LEVEL_MIN To LEVEL_MAX Step 10
                Dim Y As Single = CSng(TM + (LEVEL_MAX - L) / (LEVEL_MAX - LEVEL_MIN) * H)
                G.DrawLine(GridPen, LM, Y, LM + W, Y)
                G.DrawString(L.ToString(CultureInfo.InvariantCulture), Fnt, Brushes.Gray, 2, Y - 7)
            Next
            ' Low / centre / high frequency lines.
            For K = 0 To 2
                Dim X As Single = CSng(LM + K * W / 2)
                G.DrawLine(GridPen, X, TM, X, TM + H)
                If Center > 0 Then
                    Dim S As String = FreqText(FLow + K * (FHigh - FLow) / 2)
                    Dim SW As Single = G.MeasureString(S, Fnt).Width
                    G.DrawString(S, Fnt, Brushes.Gray, Math.Max(0, Math.Min(X - SW / 2, ScopePanel.ClientSize.Width - SW)), TM + H + 4)
                End If
            Next
            G.DrawRectangle(AxisPen, LM, TM, W, H)
            G.DrawString("dBm", Fnt, Brushes.Gray, 2, 2)

            If Center <= 0 Or SweepPoints.Count = 0 Then Exit Sub

            Dim Pts(SweepPoints.Count - 1) As PointF
            For I = 0 To SweepPoints.Count - 1
                Pts(I) = ToScreen(SweepPoints(I), FLow, FHigh, LM, TM, W, H)
            Next
            If Pts.Length > 1 Then G.DrawLines(TracePen, Pts) Else G.FillEllipse(Brushes.Yellow, Pts(0).X - 2, Pts(0).Y - 2, 4, 4)

            ' Peak marker.
            Dim PkI As Integer = PeakIndex()
            Dim PP As PointF = Pts(PkI)
            G.DrawEllipse(Pens.Red, PP.X - 4, PP.Y - 4, 8, 8)
            Dim PS As String = FreqText(SweepPoints(PkI).Freq) & " MHz  " & SweepPoints(PkI).Level.ToString(CultureInfo.InvariantCulture) & " dBm"
            Dim PW As Single = G.MeasureString(PS, Fnt).Width
            G.DrawString(PS, Fnt, Brushes.Red, Math.Max(LM, Math.Min(PP.X - PW / 2, LM + W - PW)), Math.Max(2, PP.Y - 20))
        End Using
    End Sub

    Private Shared Function ToScreen(ByVal P As SweepPoint, ByVal FLow As Double, ByVal FHigh As Double, ByVal LM As Integer, ByVal TM As Integer, ByVal W As Integer, ByVal H As Integer) As PointF
        Dim L As Double = Math.Max(LEVEL_MIN, Math.Min(LEVEL_MAX, P.Level))
        Dim X As Double = LM + (P.Freq - FLow) / (FHigh - FLow) * W
        Dim Y As Double = TM + (LEVEL_MAX - L) / (LEVEL_MAX - LEVEL_MIN) * H
        Return New PointF(CSng(X), CSng(Y))
    End Function

    ''' <summary>
    ''' Closing stops the sweep and puts the radio back on the channel's receive frequency. The
    ''' form is only hidden; CenterFreq is cleared so the next CenterFreq.Text assignment fires
    ''' TextChanged and sweeps again, even with the same frequency.
    ''' </summary>
    Private Sub Spectrum_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopSweep()
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub

        e.Cancel = True
        If SweepStarted Then
            SweepStarted = False
            Try
                ' RestoreFrequency re-sends the channel's RX text from the Manager's frequency
                ' tree, which the sweep's ATFR replies may have overwritten; put the centre
                ' frequency back there first.
                Dim Chan As Integer = CInt(Manager.ChannelNumber.Value)
                Manager.FreqTree.Nodes.Item(Chan - 1).Nodes.Item(0).Text = Trim(CenterFreq.Text)
            Catch ex As Exception
            End Try
            Manager.RestoreFrequency()
        End If
        Me.Hide()
        CenterFreq.Text = ""
    End Sub

End Class
