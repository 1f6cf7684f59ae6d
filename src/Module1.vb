''' <summary>
''' Holds shared state and Win32 declarations for linking with the Logger32 window, plus
''' module-level fields for call, name, location, ADIF and session data. connectToLogger32 looks up
''' that window by its title. If the window is missing, it arms frmMain's Timer. Once the window is
''' found, it stops the timer, registers a named message and posts it to the window.
''' </summary>
Module Module1
    ''' <summary>
    ''' Win32 index for a window's procedure in GetWindowLong/SetWindowLong calls, used together
    ''' with CallWindowProc to pass messages on to a prior handler.
    ''' </summary>
    Public Const GWL_WNDPROC As Short = (-4)
    ''' <summary>
    ''' Sent as the lParam of the post in connectToLogger32; this module never assigns it.
    ''' </summary>
    Public PostMessageLParam As IntPtr          'ORIGINALLY DECLARED AS LONG
    ''' <summary>
    ''' Message id returned by RegisterWindowMessage; the same string yields the same id in every
    ''' process, so both programs agree on it.
    ''' </summary>
    Public L32Msg As IntPtr                     'ORIGINALLY DECLARED AS LONG
    Public Logger32Window As IntPtr             'ORIGINALLY DECLARED AS LONG
    Public tBuffer As String
    Public Connected As Boolean                 'TRUE OR FALSE
    Public isLogger32There As Short
    Public rejectRetry As Short

    Public Logger32TextBoxhWnd As IntPtr        'ORIGINALLY DECLARED AS LONG
    Public RadioInUse As String
    Public userName As String
    Public passWord As String

    Public posCall As Integer
    Public lenCall As Integer
    Public strCall As String
    Public posCallUpdate As String
    Public callString As String

    Public strFname As String
    Public posFrom As Integer
    Public posTo As Integer
    Public lenfName As Integer
    Public lenQTH As Integer
    Public strQTH As String
    Public lenState As Integer
    Public strState As String
    Public lenCounty As Integer
    Public strCounty As String
    Public lenCountry As Integer
    Public strCountry As String
    Public lenGrid As Integer
    Public strGrid As String
    Public lenIOTA As Integer
    Public strIOTA As String
    Public lenQSLMgr As Integer
    Public strQSLMgr As String
    Public lenEmail As Integer
    Public strEmail As String
    Public lenWEB As Integer
    Public strWEB As String

    Public strCallADIF As String
    Public strFnameADIF As String
    Public strQTHADIF As String
    Public strStateADIF As String
    Public strCountyADIF As String
    Public strGridADIF As String
    Public strIOTAADIF As String
    Public strQSLMgrADIF As String
    Public sendADIF As String

    Public lenSessionID As Integer
    Public idString As String
    Public lenExpDate As Integer
    Public ExpDateString As String
    Public strArryDate() As String
    Public flagBio As Boolean
    Public strBio As String
    Public flagUpdate As Boolean
    Public strDistrict As String
    Public lenDistrict As Integer
    Public strDOK As String
    Public lenDOK As Integer
    Public strJCC As String
    Public lenJCC As Integer

    Public lenCallsign As Integer
    Public strCallsign As String
    Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wmsg As IntPtr, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' The lParam is declared as String so a text buffer can be passed as an ANSI pointer to the
    ''' target window.
    ''' </summary>
    Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As IntPtr, ByVal wParam As IntPtr, ByVal lParam As String) As IntPtr
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Public Declare Function RegisterWindowMessage Lib "user32" Alias "RegisterWindowMessageA" (ByVal lpString As String) As IntPtr
    Public Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As Integer, ByVal hwnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Sub connectToLogger32()
        Dim cName As String
        Dim wName As String
        cName = Nothing
        wName = "Logger32"
        ' A Nothing class name matches a window of any class whose title is exactly "Logger32";
        ' the result is zero when none exists.
        Logger32Window = FindWindow(cName, wName)
        With frmMain
            If Logger32Window = 0 Then
                ' A Windows Forms Timer needs an Interval of at least one millisecond.
                .Timer.Interval = isLogger32There
                .Timer.Enabled = True
            Else
                ' Stopping the timer here ends the polling once the window has been found.
                .Timer.Enabled = False
                tBuffer = "Logger32 1"
                wName = "Logger32 1"
                L32Msg = RegisterWindowMessage(wName)               'GET CODE TO SEND TO Logger32 FOR MESSAGE
                ' PostMessage queues the message and returns without waiting, and its result is
                ' ignored, so a failed post goes unnoticed; wParam is 1.
                PostMessage(Logger32Window, L32Msg, 1, PostMessageLParam)
            End If
        End With
    End Sub
End Module
