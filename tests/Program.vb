' Runs the program as its users do: the Manager form on its own UI thread, against the
' radio stand-in from stubs/ on /dev/ttyUSB7. Tests act on the forms through Act and
' wait for the radio's replies with WaitFor.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Program
    Public Const PORT As String = "/dev/ttyUSB7"
    Private UiThread As Threading.Thread
    Private Started As Boolean
    Private TheManager As Manager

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
        Return Main.Invoke(F)
    End Function

    Public Sub Act(ByVal A As Action)
        Main.Invoke(A)
    End Sub

    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 20) As Boolean
        Dim Until As DateTime = DateTime.Now.AddSeconds(Seconds)
        While DateTime.Now < Until
            If Act(Condition) Then Return True
            Threading.Thread.Sleep(50)
        End While
        Return False
    End Function

    ' Discovers the stand-in and waits until the queue is empty.
    Public Sub Connect()
        Act(Sub()
                Main.AutoDetect.Checked = False
                Main.ComPortList.Text = PORT
                If Main.SerialPort1.IsOpen Then Main.SerialPort1.Close()
                Main.DiscoverButton.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Connected2Radio And Main.QueueSize.Text = "0" And Main.VersionBox.Text <> "" And CurrentOperation = 0))
    End Sub

    Public Sub Settle()
        Assert.True(WaitFor(Function() Main.QueueSize.Text = "0" And CurrentOperation = 0))
    End Sub
End Module
