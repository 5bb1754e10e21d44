' Stand-in for the licence web service, for tries and tests only: a plain HTTP listener on
' 127.0.0.1 that refuses every copy it is asked about. It never activates anything.
' Use: mono LicenciaWeb.exe <port>
Module Programa
    Sub Main(args As String())
        Dim oyente As New HttpListener
        oyente.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        oyente.Start()
        Console.WriteLine("LicenciaWeb: 127.0.0.1:" & args(0))
        Do
            Dim contexto As HttpListenerContext = oyente.GetContext()
            Console.WriteLine("Consulta: " & contexto.Request.Url.Query)
            Dim respuesta As Byte() = Encoding.UTF8.GetBytes("{""Activo"": false, ""Mensaje"": ""Copia no activada.""}")
            contexto.Response.ContentType = "application/json"
            contexto.Response.OutputStream.Write(respuesta, 0, respuesta.Length)
            contexto.Response.Close()
        Loop
    End Sub
End Module
