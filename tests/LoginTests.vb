''' <summary>
''' Tests for logging in through frmLogin, checking the globals it fills and the main window it
''' opens, and for the main window's menus. ComPerfilDeTeste temporarily points the registry
''' connection values at the test database, runs the action, then restores or deletes each value and
''' closes all windows, even when an assertion fails. Entrar drives one login attempt and returns
''' the messages it raised. The menu tests need no login: they set up the database and, where
''' needed, the global usuario profile before showing frmPrincipal.
''' </summary>
Public Class LoginTests

    ''' <summary>
    ''' "HKEY_CURRENT_USER\" is 18 characters, so Chave.Substring(18) is this same key relative to
    ''' Registry.CurrentUser.
    ''' </summary>
    Private Const Chave As String = "HKEY_CURRENT_USER\Software\New Service System\Fat-T v2"

    ' O login lê a conexão ativa do registro, como o frmMySqlConfig a grava: aponta-a para o banco de
    ' teste durante a ação e devolve depois os valores que havia.
    Private Sub ComPerfilDeTeste(ByVal acao As Action)
        ' The password is stored through Crypt, unlike the other values.
        Dim valores As New Dictionary(Of String, String) From {{"MySqlHostName", "127.0.0.1"}, {"MySqlUserName", "fatt"}, {"MySqlPassWord", Crypt("fatt")}, {"MySqlPort", "3316"}, {"PrefixoTabelas", Prefixo}}
        ' A value that does not exist is captured as Nothing, so the Finally block can tell a
        ' value to delete from one to write back.
        Dim anteriores = valores.Keys.ToDictionary(Function(n) n, Function(n) Microsoft.Win32.Registry.GetValue(Chave, n, Nothing))
        Try
            For Each v In valores
                Microsoft.Win32.Registry.SetValue(Chave, v.Key, v.Value)
            Next
            acao()
        Finally
            For Each a In anteriores
                If a.Value Is Nothing Then
                    ' A value that was absent before is deleted rather than left pointing at the
                    ' test database.
                    Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Chave.Substring(18), True).DeleteValue(a.Key)
                Else
                    Microsoft.Win32.Registry.SetValue(Chave, a.Key, a.Value)
                End If
            Next
            FecharJanelas()
        End Try
    End Sub

    ''' <summary>
    ''' A new login window is made on each call. An empty result means the click raised no message,
    ''' which is the successful path.
    ''' </summary>
    Private Function Entrar(ByVal login As String, ByVal senha As String) As List(Of String)
        Dim frm As New frmLogin
        frm.Show()
        frm.cmbEmpresas.SelectedItem = BancoEmpresa
        frm.txtUsuario.Text = login : frm.txtSenha.Text = senha
        Return ResponderMensagens(Sub() frm.btEntrar.PerformClick())
    End Function

    <Fact>
    Public Sub EntrarAbreAJanelaPrincipalETrocarUsuarioVoltaAoLogin()
        PrepararBanco()
        ComPerfilDeTeste(
            Sub()
                Assert.Empty(Entrar("admin", "admin"))
                Assert.Equal(0, usuario.id)
                Assert.Equal("Total", usuario.tipoAcesso)
                Assert.Equal(BancoEmpresa, strBancoDados)
                Assert.Equal(BancoEmpresa, strNomeEmpresa)
                ' The registry holds Crypt("fatt"), yet the global is expected to be the plain
                ' "fatt".
                Assert.Equal("fatt", mySqlPassWord)
                Dim principal = Application.OpenForms.OfType(Of frmPrincipal)().Single()
                Assert.Contains("Empresa Demonstração Transmissora S.A.", principal.Text)
                Assert.Equal("Empresa Demonstração Transmissora S.A.", principal.labelNomeEmpresa.Text)

                ' Changing user closes the main window and shows the login window again, still
                ' offering the test company.
                principal.MenuFerramentasTrocarUsuario.PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of frmPrincipal)())
                Dim login = Application.OpenForms.OfType(Of frmLogin)().Single()
                Assert.True(login.Visible)
                Assert.Contains(BancoEmpresa, login.cmbEmpresas.Items.Cast(Of String)())
                ' A saída fica no banco da empresa, como a entrada.
                Assert.Equal("Entrou no sistema. Saiu do sistema.", ConsultarValor("SELECT GROUP_CONCAT(descricao ORDER BY `data`, descricao SEPARATOR ' ') FROM rastreamento"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RecusaSenhaErradaECampoVazio()
        PrepararBanco()
        ComPerfilDeTeste(
            Sub()
                ' A senha confere com maiúsculas e minúsculas.
                Assert.Equal({"Usuário ou senha inválidos!"}, Entrar("admin", "ADMIN"))
                ' An empty password gives its own message, distinct from a wrong one, and neither
                ' attempt opens a main window.
                Assert.Equal({"Informe o usuário e a senha!"}, Entrar("admin", ""))
                Assert.Empty(Application.OpenForms.OfType(Of frmPrincipal)())
            End Sub)
    End Sub

    <Fact>
    Public Sub JanelaPrincipalTemCadaItemDeMenuComONomeDoCampo()
        PrepararBanco()
        Dim frm As New frmPrincipal
        frm.Show()
        Dim nomes As New List(Of String)
        ' Recursive walk that collects the Name of every item at every menu depth.
        Dim listar As Action(Of ToolStripItemCollection) = Sub(itens)
                                                               For Each item As ToolStripItem In itens
                                                                   nomes.Add(item.Name)
                                                                   If TypeOf item Is ToolStripMenuItem Then listar(CType(item, ToolStripMenuItem).DropDownItems)
                                                               Next
                                                           End Sub
        listar(frm.MenuPrincipal.Items)
        ' Only non-public instance fields of ToolStripItem types, except status labels, are taken.
        ' Each field name loses its first character before being compared with item names.
        Dim campos = GetType(frmPrincipal).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(c) GetType(ToolStripItem).IsAssignableFrom(c.FieldType) AndAlso c.FieldType IsNot GetType(ToolStripStatusLabel)).Select(Function(c) c.Name.Substring(1)).ToList()
        ' Guards against the reflection finding nothing, which would make the next assertion pass
        ' trivially.
        Assert.True(campos.Count > 100)
        ' Every such field must appear in the menu tree under the same name.
        Assert.Empty(campos.Except(nomes))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub PerfilDeMenusEscondeOItem()
        PrepararBanco()
        ' A disabled row for profile 7 in the main schema's permission table.
        ExecutarSql("INSERT INTO `" & Prefixo & "`.`permissao_menu_det` (`id_permissao`, `name`, `habilitado`) VALUES (7, 'MenuCadastrosBancos', 0)")
        ' The profile is set before the window is shown, because the items are expected to be
        ' disabled and hidden when it opens.
        usuario.perfil_menus = 7
        Dim frm As New frmPrincipal
        frm.Show()
        Assert.False(frm.MenuCadastrosBancos.Enabled)
        Assert.False(frm.MenuCadastrosBancos.Available)
        ' Items without a row for the profile stay enabled.
        Assert.True(frm.MenuCadastrosConcessoes.Enabled)
        FecharJanelas()
    End Sub

End Class
