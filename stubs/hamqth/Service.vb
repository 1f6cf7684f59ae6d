' Stand-in for the HamQTH XML service (xml.php), which can't be reached here: it logs in one account
' and answers callsign searches from a data file of stations in HamQTH's element names.
' Run: HamQTH.exe PORT USER PASSWORD DATAFILE; it listens on 127.0.0.1 only.
Public Module Service

    Sub Main(args As String())
        Start(CInt(args(0)), args(1), args(2), args(3))
        Console.WriteLine("HamQTH stand-in on http://127.0.0.1:" & args(0) & "/xml.php")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Function Start(port As Integer, user As String, password As String, dataFile As String) As Net.HttpListener
        Dim stations = XDocument.Load(dataFile).Root.Elements("search").ToList()
        Dim sessions As New Dictionary(Of String, Date)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim serve As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Dim context As Net.HttpListenerContext
                    Try
                        context = listener.GetContext()
                    Catch ex As Exception
                        Return ' stopped
                    End Try
                    Dim query = context.Request.QueryString
                    Dim body As String
                    If query("u") IsNot Nothing Then
                        ' Only the one account given to Start can log in here, while the real
                        ' HamQTH service checks its own registered users.
                        If query("u") = user And query("p") = password Then
                            Dim id = Guid.NewGuid().ToString("N")
                            sessions(id) = Date.Now.AddHours(1)
                            body = "<session><session_id>" & id & "</session_id></session>"
                        Else
                            body = "<session><error>Wrong user name or password</error></session>"
                        End If
                    ElseIf Not sessions.ContainsKey(If(query("id"), "")) OrElse sessions(query("id")) < Date.Now Then
                        body = "<session><error>Session does not exist or expired</error></session>"
                    Else
                        ' Only the stations of the data file are searched, by whole callsign
                        ' ignoring case; any other call gets the not-found error.
                        Dim found = stations.FirstOrDefault(Function(s) String.Equals(s.Element("callsign").Value, query("callsign"), StringComparison.OrdinalIgnoreCase))
                        body = If(found Is Nothing, "<session><error>Callsign not found</error></session>", found.ToString(SaveOptions.DisableFormatting))
                    End If
                    Dim reply = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0""?><HamQTH version=""2.7"" xmlns=""https://www.hamqth.com"">" & body & "</HamQTH>")
                    context.Response.ContentType = "text/xml"
                    context.Response.OutputStream.Write(reply, 0, reply.Length)
                    context.Response.Close()
                End While
            End Sub) With {.IsBackground = True}
        serve.Start()
        Return listener
    End Function
End Module
