' STAND-IN for the content and help servers the programs use (kappamodulos.example,
' intranet.example, kappa-ayuda.example and www.google.es for the online check), which cannot be
' reached here. It listens on 127.0.0.1 at the port given on its command line and works as an HTTP
' proxy: a request for http://<host>/<path> is answered with the file www/<host>/<path> beside
' this program (a leading "www." of the host is ignored, a path ending in "/" gives index.html),
' and with 404 when there is no such file.
Module Program

    Sub Main(ByVal args As String())
        Dim raiz As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www")
        Dim escucha As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        escucha.Start()
        Console.WriteLine("kappaweb: 127.0.0.1:" & args(0))
        Do
            Dim cliente As TcpClient = escucha.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Atender(cliente, raiz))
        Loop
    End Sub

    Private Sub Atender(ByVal cliente As TcpClient, ByVal raiz As String)
        Using cliente
            Dim flujo As NetworkStream = cliente.GetStream()
            Dim lector As New StreamReader(flujo, Encoding.ASCII)
            ' Request line "GET http://host/path HTTP/1.1" (proxy form) or "GET /path" with a Host
            ' header; the headers are read up to the blank line.
            Dim partes As String() = (lector.ReadLine() & "").Split(" "c)
            Dim host As String = ""
            Dim linea As String = lector.ReadLine()
            Do While Not String.IsNullOrEmpty(linea)
                If linea.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = linea.Substring(5).Trim()
                linea = lector.ReadLine()
            Loop
            Dim destino As Uri = Nothing
            Dim archivo As String = Nothing
            If partes.Length >= 2 AndAlso Uri.TryCreate(partes(1), UriKind.Absolute, destino) = False Then
                Uri.TryCreate("http://" & host & partes(1), UriKind.Absolute, destino)
            End If
            If destino IsNot Nothing Then
                Dim nombreHost As String = destino.Host.ToLowerInvariant()
                If nombreHost.StartsWith("www.") Then nombreHost = nombreHost.Substring(4)
                Dim ruta As String = Uri.UnescapeDataString(destino.AbsolutePath)
                If ruta.EndsWith("/") Then ruta &= "index.html"
                archivo = Path.GetFullPath(Path.Combine(raiz, nombreHost, ruta.TrimStart("/"c)))
                If Not archivo.StartsWith(raiz & Path.DirectorySeparatorChar) OrElse Not File.Exists(archivo) Then archivo = Nothing
            End If
            Dim cuerpo As Byte() = If(archivo Is Nothing, Encoding.ASCII.GetBytes("404"), File.ReadAllBytes(archivo))
            Dim cabecera As String = If(archivo Is Nothing, "HTTP/1.1 404 Not Found", "HTTP/1.1 200 OK") & vbCrLf &
                "Content-Length: " & cuerpo.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
            Dim bytesCabecera As Byte() = Encoding.ASCII.GetBytes(cabecera)
            flujo.Write(bytesCabecera, 0, bytesCabecera.Length)
            If partes(0) <> "HEAD" Then flujo.Write(cuerpo, 0, cuerpo.Length)
        End Using
    End Sub

End Module
