' Runs the program as its users do: the Manager form on its own UI thread, against the
' radio stand-in from stubs/ on /dev/ttyUSB7. Tests act on the forms through Act and
' wait for the radio's replies with WaitFor.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Program
    Public Const PORT As String = "/dev/ttyUSB7"
    Private UiThread As Threading.Thread
    Private Started As Boolean
    Private TheManager As Manager
    Private Pump As Control

    ' The default instance of the UI thread, the one the program's own code uses.
    Public ReadOnly Property Main As Manager
        Get
            Start()
            Return TheManager
        End Get
    End Property

    Public Function RepoRoot() As String
        Dim D As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(D, "stubs"))
            D = Path.GetDirectoryName(D.TrimEnd("/"c))
        End While
        Return D
    End Function

    Public Sub StartRadio(Optional ByVal Model As String = "RV-M7-GX")
        Dim P As New ProcessStartInfo("bash", Path.Combine(RepoRoot(), "stubs", "start-radio.sh") & " 7")
        P.UseShellExecute = False
        P.EnvironmentVariables("RADIO_MODEL") = Model
        P.RedirectStandardOutput = True
        Using Pr As Process = Process.Start(P)
            Pr.StandardOutput.ReadToEnd()
            Pr.WaitForExit()
        End Using
    End Sub

    Private Sub Start()
        If Started Then Exit Sub
        Started = True
        StartRadio()
        Dim Ready As New Threading.ManualResetEvent(False)
        UiThread = New Threading.Thread(Sub()
                                            ' The program finds Manager.ini and Data beside its own exe, not beside the test host.
                                            Dim Info = GetType(ApplicationServices.ApplicationBase).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(F) F.FieldType Is GetType(ApplicationServices.AssemblyInfo))
                                            Info.SetValue(WindowsApplication1.My.MyProject.Application, New ApplicationServices.AssemblyInfo(GetType(Manager).Assembly))
                                            TheManager = WindowsApplication1.My.MyProject.Forms.Manager
                                            Pump = New Control
                                            Pump.CreateControl()
                                            Dim H As IntPtr = Pump.Handle
                                            TheManager.Show()
                                            Ready.Set()
                                            Application.Run()
                                        End Sub)
        UiThread.IsBackground = True
        UiThread.SetApartmentState(Threading.ApartmentState.STA)
        UiThread.Start()
        Ready.WaitOne()
    End Sub

    Public Function Act(Of T)(ByVal F As Func(Of T)) As T
        Start()
        Return Pump.Invoke(F)
    End Function

    Public Sub Act(ByVal A As Action)
        Start()
        Pump.Invoke(A)
    End Sub

    ' Starts what may show a modal message box, without waiting for it.
    Public Sub Begin(ByVal A As Action)
        Start()
        Pump.BeginInvoke(A)
    End Sub

    ' Presses a button of the message box that the program shows and returns the box's text.
    Public Function Answer(ByVal Button As String) As String
        Dim Text As String = Nothing
        Assert.True(WaitFor(Function()
                                For Each F As Form In Application.OpenForms
                                    Dim Fields = F.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                    Dim Buttons = Fields.FirstOrDefault(Function(X) X.Name = "buttons")
                                    If Buttons Is Nothing Then Continue For
                                    For Each C As Button In Buttons.GetValue(F)
                                        If C IsNot Nothing AndAlso C.Text.Replace("&", "") = Button Then
                                            Text = Fields.First(Function(X) X.Name = "msgbox_text").GetValue(F)
                                            C.PerformClick()
                                            Return True
                                        End If
                                    Next
                                Next
                                Return False
                            End Function))
        Return Text
    End Function

    ' The program's other forms; read them on the UI thread only (inside Act).
    Friend ReadOnly Property Forms As WindowsApplication1.My.MyProject.MyForms
        Get
            Return WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    ' Starts a new Manager after the last one ended, as a new start of the program does.
    Public Sub Restart()
        Act(Sub()
                ' The ended program's process would be gone: its timer and port with it.
                TheManager.Timer1.Stop()
                TheManager.SerialPort1.Close()
                TheManager = WindowsApplication1.My.MyProject.Forms.Manager
                TheManager.Show()
            End Sub)
    End Sub

    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 20) As Boolean
        Dim Until As DateTime = DateTime.Now.AddSeconds(Seconds)
        While DateTime.Now < Until
            If Act(Condition) Then Return True
            Threading.Thread.Sleep(50)
        End While
        Return False
    End Function

    ' Discovers a newly started stand-in, whatever an earlier test left, and waits until the queue is empty.
    Public Sub Connect()
        Act(Sub()
                Main.FlushQueue()
                If Main.SerialPort1.IsOpen Then Main.SerialPort1.Close()
                Main.VersionBox.Text = ""
            End Sub)
        StartRadio()
        Act(Sub()
                Main.AutoDetect.Checked = False
                Main.ComPortList.Text = PORT
                Main.DiscoverButton.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Connected2Radio And Main.QueueSize.Text = "0" And Main.VersionBox.Text <> "" And CurrentOperation = 0), Act(Function() Main.SatusTextTop.Text & " " & ErrorLog))
        Settle()
    End Sub

    ' Waits until the queue is empty and the last reply is in.
    Public Sub Settle()
        Assert.True(WaitFor(Function() Main.QueueSize.Text = "0" And CurrentOperation = 0), Act(Function() Main.QueueSize.Text & " " & CurrentOperation & " " & Main.SatusTextTop.Text & " " & ErrorLog))
        Threading.Thread.Sleep(500)
        Assert.True(WaitFor(Function() Main.QueueSize.Text = "0" And CurrentOperation = 0))
    End Sub
End Module
