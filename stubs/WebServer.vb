' Stand-in for the web sites the program names (station pages, lyrics site, update site), which
' these machines cannot reach. It answers proxy-style requests (GET http://HOST/PATH) on 127.0.0.1
' with the file HOST/PATH under the folder it is given (index.html for a folder), 404 with no
' body when there is none. The program is pointed at it by the http_proxy setting.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class WebServer
    Private ReadOnly folder As String
    Private ReadOnly listener As TcpListener

    Public Sub New(ByVal folder As String, ByVal port As Integer)
        Me.folder = folder
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
    End Sub

    Public ReadOnly Property Port() As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>Answers requests on a background thread until the process ends.</summary>
    Public Sub Start()
        Dim t As New Threading.Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub Serve()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(client))
        Loop
    End Sub

    Private Sub Answer(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine As String = reader.ReadLine()
            Do While reader.ReadLine() <> ""
            Loop
            Dim body As Byte() = Nothing
            Dim target As Uri = Nothing
            Dim parts As String() = If(requestLine, "").Split(" "c)
            If parts.Length >= 2 AndAlso Uri.TryCreate(parts(1), UriKind.Absolute, target) Then
                Dim file As String = Path.Combine(folder, target.Host, Uri.UnescapeDataString(target.AbsolutePath).TrimStart("/"c))
                If Directory.Exists(file) Then file = Path.Combine(file, "index.html")
                If IO.File.Exists(file) Then body = IO.File.ReadAllBytes(file)
            End If
            Dim status As String = If(body Is Nothing, "404 Not Found", "200 OK")
            ' A 404 has no body: its response is complete as soon as its head is read, so the
            ' program's connection to this proxy is free again even where the response is left open.
            If body Is Nothing Then body = New Byte() {}
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length.ToString() & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub
End Class
