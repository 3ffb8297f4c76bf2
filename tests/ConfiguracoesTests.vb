Imports Microsoft.Win32

''' <summary>
''' Tests the settings screens: typed parameters read back through GetConfig, seeded parameters that
''' change menus of the main form, proxy values kept in the current user's registry, and the NF-e
''' number manager.
''' </summary>
Public Class ConfiguracoesTests

    ' Seleciona o parâmetro na lista da tela, informa o valor e clica em Salvar; devolve as mensagens.
    Private Function Gravar(ByVal frm As frmConfiguracoes, ByVal nome As String, ByVal valor As String) As List(Of String)
        ' First throws when no item has that name, so a missing parameter fails the test at this
        ' point.
        frm.lvParametros.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = nome).Selected = True
        ' Boolean parameters show a checkbox instead of the text box, so the text is turned into a
        ' checked state with CBool.
        If frm.chkValor.Visible Then frm.chkValor.Checked = CBool(valor) Else frm.txtValor.Text = valor
        Return ResponderMensagens(Sub() frm.btSalvar.PerformClick())
    End Function

    <Fact>
    Public Sub ParametroGravadoPelaTelaPorTipo()
        PrepararBanco()
        ExecutarSql("INSERT INTO configuracoes (nome, tipo, valor, descricao) VALUES ('teste.texto', 'String', 'a', 'Texto'), " &
                    "('teste.inteiro', 'Número Inteiro', '1', 'Inteiro'), ('teste.real', 'Número Real', '0,5', 'Real'), ('teste.booleano', 'Boolean', 'False', 'Lógico')")
        Dim frm As New frmConfiguracoes
        frm.txtLocalizar.Text = "teste."
        frm.Show()
        ' The "teste." filter leaves exactly the four seeded rows.
        Assert.Equal(4, frm.lvParametros.Items.Count)

        ' Backslashes and single quotes must come back unchanged from the save.
        Gravar(frm, "teste.texto", "C:\faturas\'x'")
        Gravar(frm, "teste.inteiro", "42")
        Gravar(frm, "teste.real", "2,75")
        Gravar(frm, "teste.booleano", "True")
        Assert.Equal("C:\faturas\'x'", GetConfig("teste.texto"))
        ' GetConfig returns each value in its declared type: 42 as an integer, 2.75 from the comma
        ' text, and True as a Boolean.
        Assert.Equal(42, GetConfig("teste.inteiro"))
        Assert.Equal(2.75, GetConfig("teste.real"))
        Assert.Equal(True, GetConfig("teste.booleano"))
        ' The save changes only valor; the description of the parameter stays as it was.
        Assert.Equal("Real", ConsultarValor("SELECT descricao FROM configuracoes WHERE nome = 'teste.real'"))

        ' Input that does not fit the type is refused with a message, and the earlier values 42
        ' and 2.75 are kept.
        Assert.Equal({"O valor informado não é um número inteiro!"}, Gravar(frm, "teste.inteiro", "4,5"))
        Assert.Equal({"O valor informado não é um número real!"}, Gravar(frm, "teste.real", "abc"))
        Assert.Equal(42, GetConfig("teste.inteiro"))
        Assert.Equal(2.75, GetConfig("teste.real"))
        FecharJanelas()
    End Sub

    ''' <summary>Os parâmetros da semente da empresa que os trabalhos leem sem valor padrão se alteram na tela.</summary>
    <Fact>
    Public Sub ParametrosDaSementeAlteradosPelaTela()
        PrepararBanco()
        ' Financial integration is switched on but integracao.financeiro.rm is not yet set, so the
        ' reversal menu reports the integration as unavailable.
        Configurar("integracao.financeiro", "Boolean", "True")
        Dim principal As New frmPrincipal
        ' The main form may raise boxes when it is shown; they are answered and ignored.
        ResponderMensagens(Sub() principal.Show())
        Assert.Equal({"A integração com o sistema ESGF não está disponível!"}, ResponderMensagens(Sub() principal.MenuIntegracaoRmFluxusEstorno.PerformClick()))

        Dim frm As New frmConfiguracoes
        frm.txtLocalizar.Text = "."
        frm.Show()
        ' Once integracao.financeiro.rm is set on the settings screen, the launch item of the same
        ' open main form opens exactly one integration window.
        Gravar(frm, "integracao.financeiro.rm", "True")
        Gravar(frm, "boleto.numeroBanco", "237")
        principal.MenuIntegracaoRmFluxusLancamento.PerformClick()
        Assert.Single(Application.OpenForms.OfType(Of frmIntegracaoFinanceiroRmLancto)())
        Assert.Equal("237", GetConfig("boleto.numeroBanco"))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ProxyGravadoNoRegistroEVoltaParaATela()
        ' The test writes to the real current-user key. Values already there are saved with their
        ' kinds and put back in Finally, and values that were absent are deleted.
        Dim chave As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\CalvaBex\" & nomeSistema & "\Proxy")
        Dim nomes() As String = {"ProxyAtivo", "ProxyHostname", "ProxyPort", "ProxyUsername", "ProxyPassword"}
        Dim antes = nomes.Where(Function(n) chave.GetValue(n) IsNot Nothing).ToDictionary(Function(n) n, Function(n) Tuple.Create(chave.GetValue(n), chave.GetValueKind(n)))
        Try
            Dim frm As New frmConfiguracoesProxy
            frm.Show()
            frm.chkProxyAtivo.Checked = True
            frm.txtHost.Text = "proxy.local" : frm.txtPorta.Text = "3128" : frm.txtUsuario.Text = "joao" : frm.txtSenha.Text = "s3nh@"
            ResponderMensagens(Sub() frm.btSalvar.PerformClick())
            ' The Get functions read the saved values back, with the status compared as the text
            ' "True".
            Assert.Equal({"True", "proxy.local", "3128", "joao", "s3nh@"}, {CStr(GetProxyStatus()), GetProxyHost(), GetProxyPort(), GetProxyUser(), GetProxyPass()})

            ' A fresh form instance must load all five values from storage.
            frm = New frmConfiguracoesProxy
            frm.Show()
            Assert.Equal({"True", "proxy.local", "3128", "joao", "s3nh@"}, {CStr(frm.chkProxyAtivo.Checked), frm.txtHost.Text, frm.txtPorta.Text, frm.txtUsuario.Text, frm.txtSenha.Text})
            FecharJanelas()
        Finally
            For Each n As String In nomes
                ' Passing False to DeleteValue keeps it from throwing when the value does not
                ' exist.
                If antes.ContainsKey(n) Then chave.SetValue(n, antes(n).Item1, antes(n).Item2) Else chave.DeleteValue(n, False)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub NumeroCanceladoEPuladoENumeroRetiradoVoltaALivre()
        PrepararBanco()
        ' With no invoices and no setting, the first free number from 5 is 5 itself.
        Assert.Equal(5, modNFe.GetFirstAvailableIdNFe(5))
        ExecutarSql("INSERT INTO configuracoes (nome, tipo, valor) VALUES ('sistema.nfe.numeracaoInicial', 'Número Inteiro', '5')")
        ' Invoice 1 holds number 5 without an access key, and invoice 2 holds 7 with one.
        ExecutarSql("INSERT INTO faturas (id_fatura, id_nfe, chave_acesso_nfe) VALUES (1, 5, NULL), (2, 7, '52240112345678000195550010000000071000000070')")
        Dim frm As New frmNFeGerenciarNumeracao
        frm.Show()
        ' Numbers 5 and 7 are taken, so the next number shown is 6.
        Assert.Equal("6", frm.txtProximoNumero.Text)

        frm.txtNumeroCancelar.Text = "6"
        ResponderMensagens(Sub() frm.btCancelarNumero.PerformClick(), DialogResult.Yes)
        ' Cancelling 6 leaves 5, 6 and 7 all in use, so the first free number becomes 8, and the
        ' list shows all three.
        Assert.Equal(8, modNFe.GetFirstAvailableIdNFe(5))
        Assert.Equal({"5", "6", "7"}, frm.lvNumeros.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))

        frm.lvNumeros.Items(2).Selected = True
        ' Item 2 is number 7, which already has an access key and so cannot be withdrawn.
        Assert.Equal({"A NF-e desta fatura já tem chave de acesso; o número não pode ser retirado."}, ResponderMensagens(Sub() frm.btLimparNumero.PerformClick()))
        frm.lvNumeros.Items(0).Selected = True
        ResponderMensagens(Sub() frm.btLimparNumero.PerformClick(), DialogResult.Yes)
        ' Withdrawing item 0 sets invoice 1's id_nfe to NULL, so 5 is free again and shown as
        ' next.
        Assert.Equal({DBNull.Value, 7}, ConsultarTabela("SELECT id_nfe FROM faturas ORDER BY id_fatura").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
        Assert.Equal("5", frm.txtProximoNumero.Text)
        FecharJanelas()
    End Sub

End Class
