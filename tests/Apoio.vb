Imports System.IO
Imports MySql.Data.MySqlClient

' Os testes abrem formulários e usam a única conexão do programa: um de cada vez.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' O que os testes têm em comum: um banco de teste novo, ligado ao programa como o login o liga,
''' e as caixas de mensagem respondidas.
''' </summary>
Public Module Apoio

    ' FATT_TESTE_PREFIXO separa os esquemas de quem roda testes ao mesmo tempo no mesmo servidor.
    Public ReadOnly Prefixo As String = If(Environment.GetEnvironmentVariable("FATT_TESTE_PREFIXO"), "fatt_teste")
    Public ReadOnly BancoEmpresa As String = Prefixo & "_empresa"
    Private ReadOnly PastaBanco As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "Database")
    Private ReadOnly ConexaoTeste As String = "Server=127.0.0.1;Port=3316;User=fatt;Password=fatt;CharacterSet=utf8mb4;AllowUserVariables=True;ConvertZeroDateTime=True"

    Sub New()
        ' No Mono, uma exceção sem tratamento no laço de mensagens fecha todas as janelas
        ' (Application.Exit). As de uma janela já descartada por um teste anterior não contam.
        AddHandler Application.ThreadException, Sub(s, e)
                                                    If TypeOf e.Exception IsNot ObjectDisposedException Then Throw e.Exception
                                                End Sub
    End Sub

    ''' <summary>
    ''' Recria o esquema de prefixo e o banco da empresa a partir de src/Database, conecta o programa
    ''' ao banco da empresa e preenche as variáveis globais como o login, com o usuário 1.
    ''' </summary>
    Public Sub PrepararBanco()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Using cn As New MySqlConnection(ConexaoTeste)
            cn.Open()
            Carregar(cn, Prefixo, "prefixo.sql", "seed_prefixo.sql")
            Carregar(cn, BancoEmpresa, "empresa.sql", "seed_empresa.sql")
        End Using
        Desconectar()
        mySqlHostName = "127.0.0.1" : mySqlPort = "3316" : mySqlUserName = "fatt" : mySqlPassWord = "fatt"
        strPrefixoTabelas = Prefixo
        mySqlDataBase = BancoEmpresa : strBancoDados = BancoEmpresa
        strTabelaClientes = "clientes" : strTabelaContatos = "contatos"
        strTabelaClientesContatos = "clientes_contatos" : strTabelaGrupoEmpresarial = "grupo_empresarial"
        usuario = New tipoUsuario With {.id = 1, .login = "usuario", .senha = "usuario", .nome = "Usuário", .tipoAcesso = "Limitado"}
        Dim strErro As String = Conectar(mySqlHostName, mySqlPort, BancoEmpresa, mySqlUserName, mySqlPassWord)
        If strErro <> "" Then Throw New InvalidOperationException(strErro)
    End Sub

    Private Sub Carregar(ByVal cn As MySqlConnection, ByVal esquema As String, ByVal ParamArray arquivos() As String)
        Call New MySqlCommand("DROP DATABASE IF EXISTS `" & esquema & "`; CREATE DATABASE `" & esquema & "` CHARACTER SET utf8mb4; USE `" & esquema & "`;", cn).ExecuteNonQuery()
        For Each arquivo As String In arquivos
            Call New MySqlScript(cn, File.ReadAllText(Path.Combine(PastaBanco, arquivo))).Execute()
        Next
    End Sub

    ''' <summary>Executa SQL no banco da empresa pela conexão dos testes; devolve as linhas afetadas.</summary>
    Public Function ExecutarSql(ByVal sql As String, ByVal ParamArray valores() As Object) As Integer
        Using cn As New MySqlConnection(ConexaoTeste & ";Database=" & BancoEmpresa)
            cn.Open()
            Return Comando(cn, sql, valores).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Grava um parâmetro em `configuracoes` do banco da empresa (cria ou substitui a linha).</summary>
    Public Sub Configurar(ByVal nome As String, ByVal tipo As String, ByVal valor As String)
        ExecutarSql("REPLACE INTO configuracoes (nome, tipo, valor) VALUES (?, ?, ?)", nome, tipo, valor)
    End Sub

    ''' <summary>O primeiro valor da primeira linha (Nothing sem linhas).</summary>
    Public Function ConsultarValor(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Using cn As New MySqlConnection(ConexaoTeste & ";Database=" & BancoEmpresa)
            cn.Open()
            Return Comando(cn, sql, valores).ExecuteScalar()
        End Using
    End Function

    Public Function ConsultarTabela(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim dt As New DataTable
        Using cn As New MySqlConnection(ConexaoTeste & ";Database=" & BancoEmpresa)
            cn.Open()
            dt.Load(Comando(cn, sql, valores).ExecuteReader())
        End Using
        Return dt
    End Function

    ' Cada "?" recebe um dos valores, em ordem.
    Private Function Comando(ByVal cn As MySqlConnection, ByVal sql As String, ByVal valores() As Object) As MySqlCommand
        Dim i As Integer = 0
        Dim cmd As New MySqlCommand(Text.RegularExpressions.Regex.Replace(sql, "\?", Function(m) "@p" & Threading.Interlocked.Increment(i)), cn)
        For j As Integer = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & (j + 1), valores(j))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Executa a ação respondendo cada caixa de mensagem que ela abrir com a próxima resposta dada
    ''' (OK quando acabam) e devolve os textos das caixas, na ordem em que apareceram.
    ''' </summary>
    Public Function ResponderMensagens(ByVal acao As Action, ByVal ParamArray respostas() As DialogResult) As List(Of String)
        Dim textos As New List(Of String)
        Dim fila As New Queue(Of DialogResult)(respostas)
        Using relogio As New Timer With {.Interval = 50}
            AddHandler relogio.Tick, Sub()
                                         For Each caixa As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             If caixa.GetType().Name = "MessageBoxForm" AndAlso caixa.Visible Then
                                                 textos.Add(CStr(caixa.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(caixa)))
                                                 caixa.DialogResult = If(fila.Count > 0, fila.Dequeue(), DialogResult.OK)
                                             End If
                                         Next
                                     End Sub
            relogio.Start()
            acao()
        End Using
        Return textos
    End Function

    ''' <summary>Fecha as janelas que a ação deixou abertas.</summary>
    Public Sub FecharJanelas()
        ' Escondidas antes, e com os avisos pendentes do X tratados: o que chega a uma janela já
        ' descartada se repete no laço de mensagens do teste seguinte.
        Dim janelas As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        janelas.ForEach(Sub(janela) janela.Hide())
        For i As Integer = 1 To 3
            Application.DoEvents()
            Threading.Thread.Sleep(30)
        Next
        janelas.ForEach(Sub(janela) janela.Dispose())
    End Sub

End Module
