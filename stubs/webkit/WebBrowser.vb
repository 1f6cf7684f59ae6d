' Stand-in browser engine for Mono's WebBrowser control, which has none here. With
' MONO_BROWSER_ENGINE=webkit the control loads this assembly (mono-webkit) and makes this class.
' It fetches a page over HTTP and gives its text as Document.Body.InnerText; it draws nothing.
' What New makes is an Engine proxy (Maker): a Visual Basic class cannot implement IWebBrowser,
' one of whose events returns a value.
<Engine.Maker>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

' What the control gets for the WebBrowser: one object that answers the engine, document, element,
' window and navigation interfaces of Mono.WebBrowser. Members that are not named here do nothing.
Friend Class Engine
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private owner As Windows.Forms.Control
    Private page As String = ""
    Private loading As Integer
    Private finished As LoadFinishedEventHandler

    Friend Class Maker
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return CType(New Engine(serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    Public Sub New(type As Type)
        MyBase.New(type)
    End Sub

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

    Public Function CanCastTo(type As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return type.IsInterface AndAlso type.Namespace.StartsWith("Mono.WebBrowser")
    End Function

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        ' Mono hands the proxy its constructor call too.
        If TypeOf msg Is Activation.IConstructionCallMessage Then Return New ConstructionResponse(Nothing, Nothing)
        Dim [call] = CType(msg, IMethodCallMessage)
        Dim returns = CType([call].MethodBase, Reflection.MethodInfo).ReturnType
        Dim result As Object = Nothing
        Select Case [call].MethodName
            Case "Load"
                owner = Windows.Forms.Control.FromHandle(CType([call].Args(0), IntPtr))
                result = True
            Case "get_Initialized"
                result = owner IsNot Nothing
            Case "get_Document", "get_Body", "get_Navigation", "get_Window"
                result = GetTransparentProxy()
            Case "get_InnerText"
                result = page
            Case "add_LoadFinished"
                finished = CType([Delegate].Combine(finished, CType([call].Args(0), [Delegate])), LoadFinishedEventHandler)
            Case "Go"
                If TypeOf [call].Args(0) Is String Then Go(CStr([call].Args(0)))
            Case Else
                If returns.IsValueType AndAlso returns IsNot GetType(Void) Then result = Activator.CreateInstance(returns)
        End Select
        Return New ReturnMessage(result, Nothing, 0, [call].LogicalCallContext, [call])
    End Function

    ' Like a browser it finishes later, on the control's thread; a newer navigation replaces this one.
    Private Sub Go(url As String)
        Dim number = Threading.Interlocked.Increment(loading)
        Threading.ThreadPool.QueueUserWorkItem(
            Sub()
                Dim text As String
                Try
                    text = New Net.WebClient().DownloadString(url)
                Catch ex As Net.WebException
                    text = ex.Message
                End Try
                owner.BeginInvoke(New Action(
                    Sub()
                        If number <> loading Then Return
                        page = text
                        If finished IsNot Nothing Then finished(GetTransparentProxy(), New LoadFinishedEventArgs(url))
                    End Sub))
            End Sub)
    End Sub
End Class
