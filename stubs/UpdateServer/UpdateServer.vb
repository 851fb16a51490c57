' Stand-in for the vendor's update server, which can't be reached here. It listens on 127.0.0.1 at
' the port given on the command line and answers a GET with the file under its own site folder
' that the URL's path names, 404 otherwise. Started with http_proxy=http://127.0.0.1:PORT, the
' program's download of its update file comes here.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateServer
    Sub Main(args As String())
        Dim root = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site")
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Serving " & root & " on 127.0.0.1:" & args(0))
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                ' A request line names the URL, whole when it comes through a proxy: "GET http://host/path HTTP/1.1".
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim request = (reader.ReadLine() & "  ").Split(" "c)
                Do While reader.ReadLine() <> ""
                Loop
                Dim url As Uri = Nothing
                Dim file As String = ""
                If Uri.TryCreate(New Uri("http://localhost/"), request(1), url) Then
                    file = Path.GetFullPath(Path.Combine(root, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c)))
                End If
                Dim found = request(0) = "GET" AndAlso file.StartsWith(root & Path.DirectorySeparatorChar) AndAlso IO.File.Exists(file)
                Dim body = If(found, IO.File.ReadAllBytes(file), Encoding.ASCII.GetBytes("Not found"))
                Dim head = Encoding.ASCII.GetBytes(If(found, "HTTP/1.1 200 OK", "HTTP/1.1 404 Not Found") & vbCrLf &
                                                   "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
                Console.WriteLine(request(0) & " " & request(1) & If(found, " 200", " 404"))
            End Using
        Loop
    End Sub
End Module
