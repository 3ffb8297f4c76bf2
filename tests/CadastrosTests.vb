''' <summary>
''' Covers the forms that register clients, contacts, business groups and e-mail accounts. Each test
''' seeds a fresh database, fills a form and saves it through ResponderMensagens, then checks the
''' stored row with SQL. Where a record is found again, a second instance of the same form is opened
''' and loaded through its public Localizar method. This shows that the fields round-trip through
''' the database and not just through the open window.
''' </summary>
Public Class CadastrosTests

    <Fact>
    Public Sub ClienteGravadoComContatoELocalizado()
        PrepararBanco()
        ' Contact 7 must exist before AdicionarContato(7) can link it to the client being filled
        ' in.
        ExecutarSql("INSERT INTO contatos SET id = 7, nome = 'Financeiro', email = 'fin@cliente.com.br'")
        Dim frm As New frmCadastroClientes
        frm.Show()
        frm.txtCodigo.Text = "1234" : frm.txtSigla.Text = "CLI" : frm.txtRazaoSocial.Text = "Cliente S.A."
        ' CNPJ and state registration are typed as bare digits; the assertions below show the save
        ' stores them masked.
        frm.txtCnpj.Text = "11222333000181" : frm.txtUf.Text = "SP" : frm.txtInscricaoEstadual.Text = "123456789012"
        frm.txtAliquotaRetencao.Text = "5,85"
        ' Neither link type nor invoice flag is set here, yet the stored link has type DOC and
        ' enviar_fatura Sim.
        frm.AdicionarContato(7)
        Assert.Equal({"Dados gravados com sucesso!"}, ResponderMensagens(Sub() frm.btSalvar.PerformClick()))
        ' The client is looked up by codigo_ons, which is the value typed into txtCodigo.
        Dim linha = ConsultarTabela("SELECT cnpj, inscricao_estadual, aliquota_retencao, cust FROM clientes WHERE codigo_ons = 1234").Rows(0)
        Assert.Equal("11.222.333/0001-81", linha("cnpj"))
        Assert.Equal("123.456.789.012", linha("inscricao_estadual"))
        ' The text "5,85" with a comma decimal is stored as the decimal 5.85.
        Assert.Equal(5.85D, linha("aliquota_retencao"))
        Assert.Equal("DOC Sim", ConsultarValor("SELECT CONCAT(tipo, ' ', enviar_fatura) FROM clientes_contatos WHERE id_cliente = 1234 AND id_contato = 7"))

        ' Como frmNFeValidarDadosClientes: abre a tela e pede o cliente
        Dim outra As New frmCadastroClientes
        outra.Show()
        outra.LocalizarCliente(1234)
        Assert.Equal("Cliente S.A.", outra.txtRazaoSocial.Text)
        Assert.Equal("Financeiro", outra.dgvContatos.Rows(0).Cells("colNome").Value)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ClienteComCodigoRepetidoOuCnpjInvalidoRecusado()
        PrepararBanco()
        ' A row already holds ONS code 1234, so the first save must hit the duplicate-code check
        ' before anything else.
        ExecutarSql("INSERT INTO clientes SET codigo_ons = 1234, razao_social = 'Outro'")
        Dim frm As New frmCadastroClientes
        frm.Show()
        frm.txtCodigo.Text = "1234" : frm.txtSigla.Text = "CLI" : frm.txtRazaoSocial.Text = "Cliente S.A." : frm.txtCnpj.Text = "11222333000181"
        Assert.Equal({"Já existe um cliente cadastrado com o código ONS informado!"}, ResponderMensagens(Sub() frm.btSalvar.PerformClick()))
        ' A new code clears the duplicate, and the last check digit changed from 1 to 2 makes the
        ' CNPJ fail validation.
        frm.txtCodigo.Text = "99" : frm.txtCnpj.Text = "11222333000182"
        Assert.Equal({"O CNPJ/CPF informado não é válido!"}, ResponderMensagens(Sub() frm.btSalvar.PerformClick()))
        ' Only the seeded name remains, so neither refused save wrote a row.
        Assert.Equal("Outro", ConsultarValor("SELECT GROUP_CONCAT(razao_social) FROM clientes"))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ContatoGravadoELocalizado()
        PrepararBanco()
        Dim frm As New frmCadastroContatos
        frm.Show()
        frm.txtNome.Text = "Financeiro" : frm.txtEmail.Text = "a@cliente.com.br; b@cliente.com.br;" : frm.txtCidade.Text = "Recife"
        ' A trailing semicolon alone fails the list check; the same two addresses without it are
        ' accepted.
        Assert.Equal({"Por favor, informe e-mails válidos, separados por "";""!"}, ResponderMensagens(Sub() frm.btSalvar.PerformClick()))
        frm.txtEmail.Text = "a@cliente.com.br; b@cliente.com.br"
        Assert.Equal({"Dados gravados com sucesso!"}, ResponderMensagens(Sub() frm.btSalvar.PerformClick()))
        Dim outra As New frmCadastroContatos
        outra.Show()
        ' The generated id is taken from the first form's txtCodigo, which holds it after the
        ' save.
        outra.LocalizarContato(CInt(frm.txtCodigo.Text))
        Assert.Equal("a@cliente.com.br; b@cliente.com.br", outra.txtEmail.Text)
        Assert.Equal("Recife", outra.txtCidade.Text)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub GrupoEmpresarialGravadoELocalizado()
        PrepararBanco()
        Dim frm As New frmCadastroGruposEmpresariais
        frm.Show()
        frm.txtDescricao.Text = "Grupo Norte"
        Assert.Equal({"Dados gravados com sucesso!"}, ResponderMensagens(Sub() frm.btSalvar.PerformClick()))
        Dim outra As New frmCadastroGruposEmpresariais
        outra.Show()
        outra.LocalizarGrupoEmpresarial(CInt(frm.txtCodigo.Text))
        Assert.Equal("Grupo Norte", outra.txtDescricao.Text)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ContaEmailPadraoUnicaELocalizada()
        PrepararBanco()
        ' An existing account is already flagged as default, so saving another default must leave
        ' just one row with conta_padrao = 1.
        ExecutarSql("INSERT INTO contas_email SET nome_remetente = 'Antiga', email_remetente = 'a@empresa.com.br', smtp_host = 'smtp', conta_padrao = 1")
        Dim frm As New frmCadastroContasEmail
        frm.Show()
        frm.txtNomeRemetente.Text = "Faturamento" : frm.txtEmailRemetente.Text = "fat@empresa.com.br"
        frm.txtSmtpHost.Text = "smtp.empresa.com.br" : frm.txtSmtpPorta.Text = "465" : frm.chkEnableSsl.Checked = True : frm.chkContaPadrao.Checked = True
        Assert.Equal({"Dados gravados com sucesso!"}, ResponderMensagens(Sub() frm.btSalvar.PerformClick()))
        ' GROUP_CONCAT over every default account returns only the new sender, which proves the
        ' old one lost the flag.
        Assert.Equal("Faturamento", ConsultarValor("SELECT GROUP_CONCAT(nome_remetente) FROM contas_email WHERE conta_padrao = 1"))
        Dim outra As New frmCadastroContasEmail
        outra.Show()
        outra.LocalizarContaEmail(CInt(frm.txtCodigo.Text))
        Assert.Equal("465", outra.txtSmtpPorta.Text)
        Assert.True(outra.chkEnableSsl.Checked)
        FecharJanelas()
    End Sub

End Class
