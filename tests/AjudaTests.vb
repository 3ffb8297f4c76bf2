Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Tests that the remote-assistance menu item downloads its program through the proxy configured in
''' the registry, and that it shows an error when that proxy cannot be reached.
''' </summary>
Public Class AjudaTests

    ' Um programa pequeno que o Mono roda e que termina logo faz o papel do programa de assistência.
    Private ReadOnly Programa As Byte() = IO.File.ReadAllBytes("/usr/lib/mono/4.5/mod.exe")
    ''' <summary>
    ''' This is the file the menu item is expected to save in the program folder. Each test deletes
    ''' it first, so a copy left over from an earlier run cannot make the check pass.
    ''' </summary>
    Private ReadOnly Arquivo As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "TeamViewerQS_pt-idcjpcn7zq.exe")

    ' O endereço que o programa usa não existe aqui: o proxy do programa (a configuração de proxy
    ' no registro) aponta para um servidor desta máquina, que responde com o arquivo ou fecha a porta.
    Private Function SolicitarAssistencia(ByVal porta As Integer) As List(Of String)
        ' The proxy settings are switched on before the form is created, so the click sends its
        ' request to a port on this machine.
        SetProxyStatus(True) : SetProxyHost("127.0.0.1") : SetProxyPort(CStr(porta))
        Try
            Dim frm As New frmPrincipal
            ' The first message box, the question, is answered Yes. ResponderMensagens answers any
            ' later box with OK.
            Return ResponderMensagens(Sub() frm.MenuAjudaSolicitarAssistenciaRemota.PerformClick(), DialogResult.Yes)
        Finally
            ' This runs even when the click throws, so later tests do not go through the proxy or
            ' find this test's windows still open.
            SetProxyStatus(False)
            FecharJanelas()
        End Try
    End Function

    <Fact>
    Public Sub AssistenciaRemotaBaixaOArquivoPeloProxy()
        IO.File.Delete(Arquivo)
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint when the
        ' request is made.
        Dim servidor As New TcpListener(IPAddress.Loopback, 0)
        servidor.Start()
        Dim pedido As String = ""
        ' O proxy abre o túnel pedido e faz o papel do servidor HTTPS, com um certificado próprio
        ' (ServidorHttps.pfx, sem senha) que só este teste aceita.
        Dim certificado As New X509Certificate2(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "ServidorHttps.pfx"), "")
        ' Accepts only the certificate whose hash matches the test's own. The setting applies
        ' process-wide, so it is reset in the Finally below.
        ServicePointManager.ServerCertificateValidationCallback = Function(origem, cert, cadeia, erros) cert.GetCertHashString() = certificado.GetCertHashString()
        Dim atendimento = Threading.Tasks.Task.Run(Sub()
                                                       Using cliente = servidor.AcceptTcpClient(), fluxo = cliente.GetStream()
                                                           Dim buffer(4095) As Byte
                                                           ' The first read gets the CONNECT request. The TLS
                                                           ' read below appends the GET sent through the
                                                           ' tunnel, so pedido holds both for the asserts.
                                                           pedido = Text.Encoding.ASCII.GetString(buffer, 0, fluxo.Read(buffer, 0, buffer.Length))
                                                           Dim tunel = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                                                           fluxo.Write(tunel, 0, tunel.Length)
                                                           Using tls As New Security.SslStream(fluxo)
                                                               tls.AuthenticateAsServer(certificado)
                                                               pedido &= Text.Encoding.ASCII.GetString(buffer, 0, tls.Read(buffer, 0, buffer.Length))
                                                               ' Content-Length together with Connection: close
                                                               ' tells the client where the body ends.
                                                               Dim cabecalho = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & Programa.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                               tls.Write(cabecalho, 0, cabecalho.Length)
                                                               tls.Write(Programa, 0, Programa.Length)
                                                           End Using
                                                       End Using
                                                   End Sub)
        Try
            SolicitarAssistencia(CType(servidor.LocalEndpoint, IPEndPoint).Port)
            ' The wait is capped at 5 seconds, so a click that never connects does not hang the
            ' test; the asserts then fail instead.
            atendimento.Wait(5000)
            Assert.StartsWith("CONNECT www.update-server.example:443 ", pedido)
            Assert.Contains("GET /update/TeamViewerQS/TeamViewerQS_pt-idcjpcn7zq.exe HTTP/1.1", pedido)
            Assert.Equal(Programa, IO.File.ReadAllBytes(Arquivo))
        Finally
            ServicePointManager.ServerCertificateValidationCallback = Nothing
            servidor.Stop()
            IO.File.Delete(Arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub AssistenciaRemotaSemDownloadAvisaOErro()
        IO.File.Delete(Arquivo)
        ' The listener binds to a free port and is stopped at once, so nothing listens there and
        ' the connection to the proxy is refused.
        Dim livre As New TcpListener(IPAddress.Loopback, 0)
        livre.Start()
        Dim porta As Integer = CType(livre.LocalEndpoint, IPEndPoint).Port
        livre.Stop()
        Dim msgs = SolicitarAssistencia(porta)
        ' Two boxes are expected: the question answered Yes, then the error message.
        Assert.Equal(2, msgs.Count)
        Assert.StartsWith("Ocorreu um erro ao iniciar a assistência remota!", msgs(1))
        Assert.False(IO.File.Exists(Arquivo))
    End Sub

End Class
