' Stand-in for the web servers that the program calls: its update check (update.php, update.exe),
' the feed pages (apps/audio/?action=wp&feedId=N) and the feed list (rrlistxml.php). It is an HTTP
' proxy on a loopback port: the program runs with http_proxy=http://127.0.0.1:PORT, and every
' request reaches it with its original address. The feeds come from feeds.txt beside it, one
' "ID,Name" a line; a line with no comma, such as its heading, is skipped.
'
' Run: mono StubServer.exe PORT [VERSION [UPDATE-FILE]]
' VERSION is what update.php answers and UPDATE-FILE what update.exe sends (none: empty answers).
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Public Module StubServer
    Public Sub Main(ByVal args As String())
        Start(Integer.Parse(args(0)), If(args.Length > 1, args(1), ""), If(args.Length > 2, args(2), ""))
        Console.WriteLine("Stub server on port " & args(0))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts answering on the port, on threads of its own, until the listener is stopped.
    ''' </summary>
    Public Function Start(ByVal port As Integer, ByVal version As String, ByVal updateFile As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim serve As New Thread(
            Sub()
                While listener.IsListening
                    Try
                        Answer(listener.GetContext(), version, updateFile)
                    Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
                    End Try
                End While
            End Sub)
        serve.IsBackground = True
        serve.Start()
        Return listener
    End Function

    Private Function Feeds() As String()()
        Dim path = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "feeds.txt")
        Return File.ReadAllLines(path).Where(Function(line) line.Contains(",")).Select(Function(line) line.Split(New Char() {","c}, 2)).ToArray()
    End Function

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal version As String, ByVal updateFile As String)
        Dim body As Byte() = {}
        Select Case context.Request.Url.AbsolutePath
            Case "/projects/RRMFP/update.php"
                body = Encoding.UTF8.GetBytes(version)
            Case "/projects/RRMFP/update.exe"
                If updateFile <> "" Then body = File.ReadAllBytes(updateFile)
            Case "/projects/RRMFP/rrlistxml.php"
                Dim list As New XElement("feeds", Feeds().Select(Function(feed) New XElement("feed", New XElement("id", feed(0)), New XElement("name", feed(1)))))
                body = Encoding.UTF8.GetBytes(list.ToString())
            Case "/apps/audio/"
                Dim feed = Feeds().FirstOrDefault(Function(f) f(0) = context.Request.QueryString("feedId"))
                Dim title = If(feed Is Nothing, "Live Scanner Audio Feed", feed(1))
                body = Encoding.UTF8.GetBytes("<html>" & vbLf & "<head>" & vbLf & "<title>" & title & "</title>" & vbLf & "</head>" & vbLf & "<body></body>" & vbLf & "</html>" & vbLf)
            Case Else
                context.Response.StatusCode = 404
        End Select
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub
End Module
