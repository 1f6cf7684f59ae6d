' Stand-in for Logger32, the logging program: a window titled "Logger32" that answers its client's
' registered "Logger32 N" messages, keeps what is set into its text box, and lets a tester send a
' callsign text or post a message to the client. Everything it gets is shown and written to stdout.
Public Class Logger32
    Inherits Form

    ' Connection requests still to refuse (LOGGER32_REJECT at the start).
    Public Shared Rejects As Integer = CInt(Val(Environment.GetEnvironmentVariable("LOGGER32_REJECT")))
    Public ReadOnly Incoming As New TextBox With {.Multiline = True, .Bounds = New Drawing.Rectangle(8, 8, 384, 60)}
    Public ReadOnly Log As New ListBox With {.Bounds = New Drawing.Rectangle(8, 76, 384, 120)}
    Public ReadOnly SendText As New TextBox With {.Bounds = New Drawing.Rectangle(8, 206, 300, 22)}
    Public ReadOnly SendButton As New Button With {.Text = "Send", .Bounds = New Drawing.Rectangle(316, 204, 76, 26)}
    Public ReadOnly WParamText As New TextBox With {.Text = "109", .Bounds = New Drawing.Rectangle(8, 240, 80, 22)}
    Public ReadOnly LParamText As New TextBox With {.Text = "0", .Bounds = New Drawing.Rectangle(96, 240, 80, 22)}
    Public ReadOnly PostButton As New Button With {.Text = "Post", .Bounds = New Drawing.Rectangle(316, 238, 76, 26)}
    Private client, clientText, connected As IntPtr

    ' Opens the window on a thread of its own, as another program's, after delay seconds.
    Public Shared Sub Open(delay As Double)
        Dim shown As New Threading.ManualResetEvent(False)
        Dim ui As New Threading.Thread(Sub()
                                           Threading.Thread.Sleep(CInt(delay * 1000))
                                           Dim window As New Logger32
                                           AddHandler window.Shown, Sub() shown.Set()
                                           Application.Run(window)
                                       End Sub) With {.IsBackground = True}
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        If delay = 0 Then shown.WaitOne()
    End Sub

    Public Sub New()
        Text = "Logger32"
        ClientSize = New Drawing.Size(400, 272)
        Controls.AddRange({Incoming, Log, SendText, SendButton, WParamText, LParamText, PostButton})
        AddHandler Incoming.TextChanged, Sub() Show("text " & Incoming.Text)
        AddHandler SendButton.Click, Sub() SendMessage(clientText, New IntPtr(12), IntPtr.Zero, SendText.Text)
        AddHandler PostButton.Click, Sub() PostMessage(client, connected, New IntPtr(CInt(WParamText.Text)), New IntPtr(CInt(LParamText.Text)))
    End Sub

    Private Overloads Sub Show(line As String)
        Log.Items.Add(line)
        Console.WriteLine("Logger32: " & line)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Registered messages start at &HC000; those below come before User32 is ready.
        Dim name = If(m.Msg >= &HC000, MessageName(m.Msg), Nothing)
        If name IsNot Nothing AndAlso name.StartsWith("Logger32 ") Then
            Show(name & " wParam " & m.WParam.ToString() & " lParam " & m.LParam.ToString())
            Select Case m.WParam.ToInt32()
                Case 1 ' a client asks to connect: lParam 0 refuses, another accepts
                    client = m.LParam
                    If Rejects > 0 Then
                        Rejects -= 1
                        PostMessage(client, New IntPtr(m.Msg), IntPtr.Zero, IntPtr.Zero)
                    Else
                        connected = New IntPtr(m.Msg)
                        PostMessage(client, connected, IntPtr.Zero, Handle)
                    End If
                Case 2 ' the client's text box, for texts sent to it
                    clientText = m.LParam
                Case 3 ' the client's main window, which gets this window's incoming-messages text box
                    client = m.LParam
                    PostMessage(client, connected, New IntPtr(3), Incoming.Handle)
            End Select
        End If
        MyBase.WndProc(m)
    End Sub
End Class
