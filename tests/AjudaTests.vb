Imports System.Net
Imports System.Net.Sockets

Public Class AjudaTests

    ' Um programa pequeno que o Mono roda e que termina logo faz o papel do programa de assistência.
    Private ReadOnly Programa As Byte() = IO.File.ReadAllBytes("/usr/lib/mono/4.5/mod.exe")
    Private ReadOnly Arquivo As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "TeamViewerQS_pt-idcjpcn7zq.exe")

    ' O endereço que o programa usa não existe aqui: o proxy do programa (a configuração de proxy
    ' no registro) aponta para um servidor desta máquina, que responde com o arquivo ou fecha a porta.
    Private Function SolicitarAssistencia(ByVal porta As Integer) As List(Of String)
        SetProxyStatus(True) : SetProxyHost("127.0.0.1") : SetProxyPort(CStr(porta))
        Try
            Dim frm As New frmPrincipal
            Return ResponderMensagens(Sub() frm.MenuAjudaSolicitarAssistenciaRemota.PerformClick(), DialogResult.Yes)
        Finally
            SetProxyStatus(False)
            FecharJanelas()
        End Try
    End Function

    <Fact>
    Public Sub AssistenciaRemotaBaixaOArquivoPeloProxy()
        IO.File.Delete(Arquivo)
        Dim servidor As New TcpListener(IPAddress.Loopback, 0)
        servidor.Start()
        Dim pedido As String = ""
        Dim atendimento = Threading.Tasks.Task.Run(Sub()
                                                       Using cliente = servidor.AcceptTcpClient(), fluxo = cliente.GetStream()
                                                           Dim buffer(4095) As Byte
                                                           pedido = Text.Encoding.ASCII.GetString(buffer, 0, fluxo.Read(buffer, 0, buffer.Length))
                                                           Dim cabecalho = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & Programa.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                           fluxo.Write(cabecalho, 0, cabecalho.Length)
                                                           fluxo.Write(Programa, 0, Programa.Length)
                                                       End Using
                                                   End Sub)
        Try
            SolicitarAssistencia(CType(servidor.LocalEndpoint, IPEndPoint).Port)
            atendimento.Wait(5000)
            Assert.StartsWith("GET http://www.update-server.example/update/TeamViewerQS/TeamViewerQS_pt-idcjpcn7zq.exe", pedido)
            Assert.Equal(Programa, IO.File.ReadAllBytes(Arquivo))
        Finally
            servidor.Stop()
            IO.File.Delete(Arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub AssistenciaRemotaSemDownloadAvisaOErro()
        IO.File.Delete(Arquivo)
        Dim livre As New TcpListener(IPAddress.Loopback, 0)
        livre.Start()
        Dim porta As Integer = CType(livre.LocalEndpoint, IPEndPoint).Port
        livre.Stop()
        Dim msgs = SolicitarAssistencia(porta)
        Assert.Equal(2, msgs.Count)
        Assert.StartsWith("Ocorreu um erro ao iniciar a assistência remota!", msgs(1))
        Assert.False(IO.File.Exists(Arquivo))
    End Sub

End Class
