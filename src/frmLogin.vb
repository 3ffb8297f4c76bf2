Imports ADODB

''' <summary>
''' Entrada no sistema: a conexão ativa vem do registro que o frmMySqlConfig grava, as empresas são
''' os bancos "prefixo_..." do servidor e os usuários ficam na tabela `usuarios` do prefixo.
''' </summary>
Public Class frmLogin

    Dim keyValue As String = "HKEY_CURRENT_USER\Software\New Service System\Fat-T v2\"

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregarEmpresas()
    End Sub

    ''' <summary>
    ''' Lê a conexão ativa do registro (a senha passa pelo Crypt, como o frmMySqlConfig a grava),
    ''' conecta ao esquema de prefixo e lista os bancos das empresas. Ao trocar de usuário ou de
    ''' empresa, conecta ao banco da empresa em uso: a janela principal ainda grava nele a saída.
    ''' </summary>
    Private Sub CarregarEmpresas()
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rs As New Recordset

        mySqlHostName = CStr(My.Computer.Registry.GetValue(keyValue, "MySqlHostName", ""))
        mySqlUserName = CStr(My.Computer.Registry.GetValue(keyValue, "MySqlUserName", ""))
        mySqlPassWord = Crypt(CStr(My.Computer.Registry.GetValue(keyValue, "MySqlPassWord", "")))
        mySqlPort = CStr(My.Computer.Registry.GetValue(keyValue, "MySqlPort", ""))
        strPrefixoTabelas = CStr(My.Computer.Registry.GetValue(keyValue, "PrefixoTabelas", ""))

        cmbEmpresas.Items.Clear()

        If getEstadoConexao() = 1 Then
            Desconectar()
        End If

        strErro = Conectar(mySqlHostName, mySqlPort, IIf(strBancoDados = "", strPrefixoTabelas, strBancoDados), mySqlUserName, mySqlPassWord)
        If strErro <> "" Then
            ShowMsgBox(Me, "Não foi possível conectar ao servidor de banco de dados!" & vbCrLf & vbCrLf & strErro & vbCrLf & vbCrLf & "Verifique os parâmetros de conexão.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        strSQL = "SELECT `SCHEMA_NAME` "
        strSQL &= "FROM `information_schema`.`SCHEMATA` "
        strSQL &= "WHERE `SCHEMA_NAME` LIKE ? "
        strSQL &= "ORDER BY `SCHEMA_NAME` "

        If ConsultarParametros(strSQL, rs, strPrefixoTabelas & "_%") = "" Then
            Do While rs.EOF = False
                cmbEmpresas.Items.Add(rs("SCHEMA_NAME").Value.ToString())
                rs.MoveNext()
            Loop
            rs.Close()
            cmbEmpresas.SelectedIndex = 0
        End If
    End Sub

    Private Sub btEntrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEntrar.Click
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rs As New Recordset

        If Trim(txtUsuario.Text) = "" Or txtSenha.Text = "" Then
            ShowMsgBox(Me, "Informe o usuário e a senha!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If cmbEmpresas.SelectedIndex = -1 Then
            ShowMsgBox(Me, "Selecione a empresa!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If getEstadoConexao() = 1 Then
            Desconectar()
        End If

        strErro = Conectar(mySqlHostName, mySqlPort, cmbEmpresas.Text, mySqlUserName, mySqlPassWord)
        If strErro <> "" Then
            ShowMsgBox(Me, "Não foi possível conectar ao banco de dados da empresa!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' BINARY: a senha confere com maiúsculas e minúsculas.
        strSQL = "SELECT * "
        strSQL &= "FROM `" & strPrefixoTabelas & "`.`usuarios` "
        strSQL &= "WHERE `login` = ? AND BINARY `senha` = ? "

        strErro = ConsultarParametros(strSQL, rs, Trim(txtUsuario.Text), txtSenha.Text)
        If strErro = "-1" Then
            ShowMsgBox(Me, "Usuário ou senha inválidos!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf strErro <> "" Then
            ShowMsgBox(Me, "Ocorreu um erro ao consultar o usuário!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        usuario.id = rs("id").Value
        usuario.login = rs("login").Value.ToString()
        usuario.senha = rs("senha").Value.ToString()
        usuario.nome = rs("nome").Value.ToString()
        usuario.tipoAcesso = rs("tipo_acesso").Value.ToString()
        usuario.perfil_menus = rs("perfil_menus").Value
        rs.Close()

        mySqlDataBase = cmbEmpresas.Text
        strBancoDados = cmbEmpresas.Text
        strNomeEmpresa = cmbEmpresas.Text

        ' A janela principal é a instância padrão (o frmFaturasHtml a usa como dona). Com
        ' AfterAllFormsClose o programa segue aberto enquanto ela estiver aberta.
        frmPrincipal.Show()
        Me.Close()
    End Sub

    Private Sub btConexoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConexoes.Click
        Dim frm As New frmMySqlConfig
        frm.formQueChamou = "frmLogin"
        AddHandler frm.FormClosed, AddressOf frmMySqlConfig_FormClosed
        Me.Hide()
        frm.Show()
    End Sub

    ' O frmMySqlConfig mostra o login de novo ao confirmar; ao cancelar, é aqui que o login volta.
    ' A conexão ativa pode ter mudado: as empresas são lidas outra vez, a partir do prefixo.
    Private Sub frmMySqlConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Me.Show()
        strBancoDados = ""
        CarregarEmpresas()
    End Sub

    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btEntrar.PerformClick()
        End If
    End Sub

End Class
