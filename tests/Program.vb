' Runs LookupHamQTHxml as its Main does, on a thread of its own, against the stand-ins of stubs/:
' the HamQTH service on a free local port with the account n0call / secret, the browser engine, and
' user32 with the Logger32 window. The tests act and look on the program's own thread.
Public Module Program
    Public ReadOnly Port As Integer = FreePort()
    Public Service As Net.HttpListener
    Public Main As frmMain

    Private Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub StartService()
        Service = HamQTH.Service.Start(Port, "n0call", "secret", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "stations.xml"))
    End Sub

    ' A new start of the program, with Module1's shared state as a new process has it.
    Public Sub Start()
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        LookupHamQTHxml.My.MySettings.Default("HamQTHUrl") = "http://127.0.0.1:" & Port & "/xml.php"
        If Service Is Nothing Then StartService()
        Connected = False
        Logger32TextBoxhWnd = IntPtr.Zero
        strCall = ""
        posCallUpdate = Nothing
        Dim ui As New Threading.Thread(Sub() LookupHamQTHxml.My.MyApplication.Main({})) With {.IsBackground = True}
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Dim until = Date.Now.AddSeconds(20)
        Do
            Main = Application.OpenForms.OfType(Of frmMain).FirstOrDefault(Function(f) f.IsHandleCreated)
            Threading.Thread.Sleep(50)
        Loop Until Main IsNot Nothing Or Date.Now > until
    End Sub

    Public Sub [Stop]()
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then Main.Invoke(New Action(AddressOf Main.Close))
        Main = Nothing
    End Sub

    Public Function [On](Of T)(look As Func(Of T)) As T
        Return CType(Main.Invoke(look), T)
    End Function

    Public Sub Act(action As Action)
        Main.Invoke(action)
    End Sub

    Public Sub Wait(condition As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(15)
        Do Until condition()
            Assert.True(Date.Now < until, "timed out; status " & Status())
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Public Function Status() As String
        Return [On](Function() Main.Label4.Text)
    End Function

    Public Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
    End Function

    ' Acts or looks on the Logger32 window's own thread.
    Public Function Logger32(Of T)(look As Func(Of Logger32Stub.Logger32, T)) As T
        Dim window = Shown(Of Logger32Stub.Logger32)()
        Return CType(window.Invoke(look, window), T)
    End Function

    Public Function Logger32Log() As String
        Return Logger32(Function(l) String.Join(vbLf, l.Log.Items.Cast(Of String)))
    End Function

    ' Logger32 sends text to the program's text box, then posts wParam (109 asks for a search).
    Public Sub FromLogger32(text As String, Optional wParam As Integer = 0)
        Logger32(Function(l)
                     l.SendText.Text = text
                     l.SendButton.PerformClick()
                     l.WParamText.Text = wParam.ToString()
                     If wParam <> 0 Then l.PostButton.PerformClick()
                     Return 0
                 End Function)
    End Sub

    Public Sub LoggedIn()
        Wait(Function() Status() = "waiting for lookup" And Connected And Logger32TextBoxhWnd <> IntPtr.Zero)
    End Sub
End Module
