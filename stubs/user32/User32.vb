' Stand-in for user32.dll's window messaging, which Mono does not have. libuser32.so (user32.c)
' hands FindWindowA, RegisterWindowMessageA, PostMessageA and SendMessageA to the functions here,
' which do their work among the windows of this process. Loading it opens the Logger32 window.
Public Module User32
    Private ReadOnly registered As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

    Sub New()
        Logger32.Open(Val(Environment.GetEnvironmentVariable("LOGGER32_DELAY")))
    End Sub

    ' The handle of an open form titled title (of the class cls when one is named), else 0.
    Public Function FindWindow(cls As String, title As String) As IntPtr
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Text = title AndAlso (cls Is Nothing OrElse f.GetType().Name = cls) Then Return f.Handle
        Next
        Return IntPtr.Zero
    End Function

    ' Numbers from &HC000 up, one for each name, whatever its letter case.
    Public Function RegisterWindowMessage(name As String) As IntPtr
        SyncLock registered
            If Not registered.ContainsKey(name) Then registered(name) = &HC000 + registered.Count
            Return New IntPtr(registered(name))
        End SyncLock
    End Function

    Public Function MessageName(msg As Integer) As String
        SyncLock registered
            Return registered.FirstOrDefault(Function(r) r.Value = msg).Key
        End SyncLock
    End Function

    ' Queued for the window's own message loop, which hands it to its WndProc later.
    Public Function PostMessage(hwnd As IntPtr, msg As IntPtr, wParam As IntPtr, lParam As IntPtr) As IntPtr
        Dim target = Control.FromHandle(hwnd)
        If target Is Nothing Then Return IntPtr.Zero
        target.BeginInvoke(New Action(Sub() Deliver(target, msg, wParam, lParam)))
        Return New IntPtr(1)
    End Function

    ' Done on the window's thread before it returns. WM_SETTEXT (12) replaces the text.
    Public Function SendMessage(hwnd As IntPtr, msg As IntPtr, wParam As IntPtr, lParam As String) As IntPtr
        Dim target = Control.FromHandle(hwnd)
        If target Is Nothing Then Return IntPtr.Zero
        If msg.ToInt32() = 12 Then
            target.Invoke(New Action(Sub() target.Text = lParam))
            Return New IntPtr(1)
        End If
        Return CType(target.Invoke(New Func(Of IntPtr)(Function() Deliver(target, msg, wParam, IntPtr.Zero))), IntPtr)
    End Function

    Private Function Deliver(target As Control, msg As IntPtr, wParam As IntPtr, lParam As IntPtr) As IntPtr
        Dim args() As Object = {Message.Create(target.Handle, msg.ToInt32(), wParam, lParam)}
        wndProc.Invoke(target, args)
        Return CType(args(0), Message).Result
    End Function
End Module
