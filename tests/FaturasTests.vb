Imports System.IO

''' <summary>
''' Faturas → Visualizar/Enviar (pré-visualização, envio por e-mail, exportação) e Comunicação de
''' Inadimplência. O envio passa pela conta de e-mail da semente, o receptor local que
''' scripts/correio.sh sobe (as mensagens ficam em CaixaCorreio).
''' </summary>
Public Class FaturasTests

    ''' <summary>
    ''' Each delivered message is one file in this folder, so tests find their own mail by a marker
    ''' in the text or by comparing listings taken before and after.
    ''' </summary>
    Private Const CaixaCorreio As String = "/var/lib/fatt-correio/new"

    ' Cliente 1234 com um contato DOC (Ana) e um de cópia (Bruno); fatura 1 (CCT, 03/2024) com a
    ' parcela 1 vencida em 15/04/2024 e em aberto; fatura 2 com a parcela paga.
    Private Sub PrepararFaturas()
        ' Both invoices share the client, concession 001/2024, type cct and March 2024, so only
        ' paid and sent status can tell them apart in a filter.
        PrepararBanco()
        ExecutarSql("INSERT INTO concessoes (id, contrato) VALUES (1, '001/2024')")
        ExecutarSql("INSERT INTO clientes (codigo_ons, sigla, razao_social) VALUES (1234, 'DISTR', 'Distribuidora Exemplo S.A.')")
        ExecutarSql("INSERT INTO contatos (id, nome, email) VALUES (1, 'Ana', 'ana@cliente.example'), (2, 'Bruno', 'bruno@cliente.example')")
        ExecutarSql("INSERT INTO clientes_contatos (id_cliente, id_contato, tipo) VALUES (1234, 1, 'DOC'), (1234, 2, 'COB')")
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, tipo_fatura, mes_fatura, ano_fatura, data_emissao) VALUES (1, 1, 1234, 'cct', 3, 2024, '2024-04-01'), (2, 1, 1234, 'cct', 3, 2024, '2024-04-01')")
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, valor_parcela, data_vencimento, data_pagamento) VALUES (1, 1, 1500.25, '2024-04-15', NULL), (2, 1, 900, '2024-04-15', '2024-04-15')")
    End Sub

    ' Abre Faturas → Visualizar/Enviar e lista a fatura 1.
    Private Function ListarFatura1() As frmFaturasHtml
        Dim frm As New frmFaturasHtml
        frm.Show()
        frm.rbPorFatura.Checked = True
        frm.txtFatura.Text = "1"
        ' The invoice is listed but no row is selected, so each caller decides whether the
        ' selection and its contact check take place.
        frm.btLocalizar.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub VisualizarFatura()
        PrepararFaturas()
        ' The history holds the [periodo] placeholder, which the HTML must show replaced by
        ' 03/2024.
        ExecutarSql("INSERT INTO faturas_historico (id_fatura, tipo_fatura, historico) VALUES (1, 'cct', 'Conexão [periodo]')")
        Dim frm = ListarFatura1()
        Assert.Equal({"000001"}, frm.lvFaturas.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' O cliente tem contato DOC: nenhuma mensagem. O WebBrowser do Mono não tem motor de HTML e
        ' descarta o texto; o que a seleção lhe entrega é a fatura que GetFaturaHtml gera.
        Assert.Empty(ResponderMensagens(Sub() frm.lvFaturas.Items(0).Selected = True))
        ' The id is read from the listed item, so this HTML belongs to the same invoice the
        ' selection showed.
        Dim html As String = GetFaturaHtml(CInt(frm.lvFaturas.SelectedItems(0).Text), GetLogotipoFatura())
        Assert.Contains("Distribuidora Exemplo S.A.", html)
        ' The installment row has its number padded to 001, the due date as dd/MM/yyyy and 1500.25
        ' with Brazilian separators; the next check has the same amount in words.
        Assert.Contains("<td>001</td><td>15/04/2024</td><td align=""right"">1.500,25</td>", html)
        Assert.Contains("Mil, Quinhentos Reais e Vinte e Cinco", html)
        Assert.Contains("Conexão 03/2024", html)
        ' No "[" left means every placeholder in the template was replaced.
        Assert.DoesNotContain("[", html)
        FecharJanelas()
    End Sub

    ''' <summary>
    ''' Ferramentas → Configurações das Faturas → Dados para Pagamento → AVC lista as linhas da
    ''' semente; a linha 1 entra na fatura do AVC e a avulsa, sem linhas, não fica com o marcador.
    ''' </summary>
    <Fact>
    Public Sub DadosParaPagamentoNaFatura()
        PrepararFaturas()
        ' Invoice 3 is an AVC with a number and date, and invoice 4 is avulsa with neither.
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, tipo_fatura, mes_fatura, ano_fatura, data_emissao, avc_numero, avc_data) VALUES " &
                    "(3, 1, 1234, 'avc', 3, 2024, '2024-04-01', '100', '2024-04-01'), (4, 1, 1234, 'avulsa', 3, 2024, '2024-04-01', NULL, NULL)")
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, valor_parcela, data_vencimento) VALUES (3, 1, 100, '2024-04-15'), (4, 1, 100, '2024-04-15')")
        Dim principal As New frmPrincipal
        ResponderMensagens(Sub() principal.Show())
        ' The menu item opens frmConfiguracoes narrowed to the three AVC payment lines.
        principal.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc.PerformClick()
        Dim frm = Application.OpenForms.OfType(Of frmConfiguracoes)().Single()
        Assert.Equal({"fatura.avc.dadosPagamento.linha1", "fatura.avc.dadosPagamento.linha2", "fatura.avc.dadosPagamento.linha3"},
                     frm.lvParametros.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))

        frm.lvParametros.Items(0).Selected = True
        frm.txtValor.Text = "Banco 237 - Agência 1234 - Conta 56789-0"
        ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Contains("<b>Dados para Pagamento</b><br>Banco 237 - Agência 1234 - Conta 56789-0</td>", GetFaturaHtml(3, GetLogotipoFatura()))
        ' The avulsa invoice has no payment lines, yet its placeholder must still be removed.
        Assert.DoesNotContain("[SISTEMA.MENSAGEM_DADOS_PAGAMENTO]", GetFaturaHtml(4, GetLogotipoFatura()))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub PesquisarPorCompetenciaConcessaoTipoEEnviadas()
        PrepararFaturas()
        ExecutarSql("INSERT INTO concessoes (id, contrato) VALUES (2, '002/2024')")
        ' Invoice 3 differs by concession, 4 by type and 5 by month, so only invoices 1 and 2
        ' match March 2024, 001/2024 and CCT.
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, tipo_fatura, mes_fatura, ano_fatura) VALUES (3, 2, 1234, 'cct', 3, 2024), (4, 1, 1234, 'avc', 3, 2024), (5, 1, 1234, 'cct', 4, 2024)")
        ExecutarSql("UPDATE faturas SET enviada = 'S' WHERE id_fatura = 2")
        Dim frm As New frmFaturasHtml
        frm.Show()
        frm.rbPorCompetencia.Checked = True
        frm.dtpCompetencia.Value = New Date(2024, 3, 1)
        frm.cbContratoConcessao.SelectedItem = "001/2024"
        frm.cmbTipoFaturas.SelectedIndex = 2 ' CCT
        frm.chkListarFaturasEnviadas.Checked = False
        Dim listadas = Function() frm.lvFaturas.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
        frm.btLocalizar.PerformClick()
        ' Invoice 2 is flagged as sent, so it stays hidden until chkListarFaturasEnviadas is
        ' ticked.
        Assert.Equal({"000001"}, listadas())
        frm.chkListarFaturasEnviadas.Checked = True
        frm.btLocalizar.PerformClick()
        Assert.Equal({"000001", "000002"}, listadas())
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub PesquisasPedemOCampoVazio()
        PrepararFaturas()
        Dim frm As New frmFaturasHtml
        frm.Show()
        Dim msgs As New List(Of String)
        ' Each search mode with its fields empty must name the missing field; the range mode asks
        ' first for its start number.
        For Each modo As RadioButton In {frm.rbPorFatura, frm.rbPorFaixaFatura, frm.rbPorNFe}
            modo.Checked = True
            msgs.AddRange(ResponderMensagens(Sub() frm.btLocalizar.PerformClick()))
        Next
        ' With only the start filled in, the range search asks for the end number, which is the
        ' fourth message.
        frm.txtFaixaInicial.Text = "1" : frm.rbPorFaixaFatura.Checked = True
        msgs.AddRange(ResponderMensagens(Sub() frm.btLocalizar.PerformClick()))
        Assert.Equal({"Por favor, informe o número da fatura!", "Por favor, informe o número inicial da faixa de faturas desejada!",
                      "Por favor, informe o número da NF-e!", "Por favor, informe o número final da faixa de faturas desejada!"}, msgs)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ClienteSemContatoDocNaoVisualiza()
        PrepararFaturas()
        ' Deleting the DOC link leaves only the COB contact, which is not enough to view the
        ' invoice.
        ExecutarSql("DELETE FROM clientes_contatos WHERE tipo = 'DOC'")
        Dim frm = ListarFatura1()
        Dim msgs = ResponderMensagens(Sub() frm.lvFaturas.Items(0).Selected = True)
        ' The message names the client by code and sigla.
        Assert.StartsWith("O cliente 1234 - DISTR não possui um contato para envio de documentos", msgs.Single())
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub EnviarFaturaPorEmail()
        PrepararFaturas()
        ' A fresh GUID in the body lets the test pick out its own message among any already in the
        ' mail folder.
        Dim marca As String = Guid.NewGuid().ToString()
        Configurar("sistema.email.mensagemCorpo", "String", "Segue a fatura de [periodo]. " & marca)
        Dim frm = ListarFatura1()
        frm.rbEnviarTodas.Checked = True
        ' Yes confirms sending every listed invoice, and the two No answers decline the prompts
        ' that follow it.
        Dim msgs = ResponderMensagens(Sub() frm.btExecutar.PerformClick(), DialogResult.Yes, DialogResult.No, DialogResult.No)
        Assert.Equal("Faturas enviadas com sucesso!", msgs.Last())
        ' Sending sets enviada to S, and the log ends with the success line for 000001.
        Assert.Equal("S", ConsultarValor("SELECT enviada FROM faturas WHERE id_fatura = 1"))
        Assert.EndsWith("Fatura 000001 enviada com sucesso!", frm.lbLog.Items(frm.lbLog.Items.Count - 1).ToString())
        Dim mensagem As String = Directory.GetFiles(CaixaCorreio).Select(Function(a) File.ReadAllText(a)).Single(Function(t) t.Contains(marca))
        ' The DOC contact goes in To and the COB contact in Cc. The attachment name joins the
        ' client code 1234, month 03, year 2024 and invoice 000001.
        Assert.Contains("To: ""Ana"" <ana@cliente.example>", mensagem)
        Assert.Contains("Cc: ""Bruno"" <bruno@cliente.example>", mensagem)
        Assert.Contains("1234032024000001.html", mensagem)
        ' O único contato do cliente 1300 não recebe faturas: a fatura 3 não vai para os contatos da anterior.
        ExecutarSql("INSERT INTO clientes (codigo_ons, sigla, razao_social) VALUES (1300, 'BETA', 'Beta S.A.')")
        ExecutarSql("INSERT INTO contatos (id, nome, email) VALUES (3, 'Carla', 'carla@beta.example')")
        ' enviar_fatura set to 'Não' excludes client 1300's only contact, which leaves the client
        ' with no recipient.
        ExecutarSql("INSERT INTO clientes_contatos (id_cliente, id_contato, tipo, enviar_fatura) VALUES (1300, 3, 'DOC', 'Não')")
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, tipo_fatura, mes_fatura, ano_fatura, data_emissao) VALUES (3, 1, 1300, 'cct', 3, 2024, '2024-04-01')")
        ' The range 2 to 3 sends invoice 2 to client 1234's contacts first; invoice 3 must then
        ' fail rather than reuse those recipients.
        frm.rbPorFaixaFatura.Checked = True : frm.txtFaixaInicial.Text = "2" : frm.txtFaixaFinal.Text = "3"
        frm.btLocalizar.PerformClick()
        ResponderMensagens(Sub() frm.btExecutar.PerformClick(), DialogResult.Yes, DialogResult.No, DialogResult.No)
        ' The last log line must be the error for invoice 3.
        Assert.Contains("Erro ao enviar a fatura 000003!", frm.lbLog.Items(frm.lbLog.Items.Count - 1).ToString())
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub EnviarSelecionadaPedeUmaFaturaSelecionada()
        PrepararFaturas()
        Dim frm = ListarFatura1()
        frm.rbEnviarSelecionada.Checked = True
        ' With send-selected mode and no selection, the form refuses before any confirmation.
        Assert.Equal({"Selecione a fatura que deseja enviar!"}, ResponderMensagens(Sub() frm.btExecutar.PerformClick()))
        frm.lvFaturas.Items(0).Selected = True
        ' Once a row is selected the confirmation appears, and No stops the send.
        Assert.StartsWith("A fatura selecionada será enviada", ResponderMensagens(Sub() frm.btExecutar.PerformClick(), DialogResult.No).Single())
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ExportarFaturasParaDisco()
        PrepararFaturas()
        ' A unique temporary folder per run keeps files from earlier runs out of the assertions;
        ' it is deleted at the end of the test.
        Dim pasta As String = Path.Combine(Path.GetTempPath(), "fatt-exportacao-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        Configurar("fatura.html.caminhoExportacao", "String", pasta)
        ' A fatura tem NF-e, mas o repositório não tem o XML: ela é listada na notificação.
        Configurar("sistema.nfe.exportarXml", "Boolean", "True")
        ' The NF-e repository points at the same folder, so the XML and the export both use its
        ' 2024-03 subfolder.
        Configurar("sistema.nfe.caminhoRepositorio", "String", pasta)
        ExecutarSql("UPDATE faturas SET id_nfe = 7 WHERE id_fatura = 1")
        ' O NFE.TXT acha o cliente pelo número da NF-e (7) quando a numeração é automática.
        Configurar("sistema.nfe.ativa", "Boolean", "True")
        Configurar("sistema.nfe.gerarNfeTxt", "Boolean", "True")
        Configurar("sistema.nfe.numeracaoAutomatica", "Boolean", "True")
        ' The sample XML is copied into 2024-03 under the -procNfe.xml name that NFE.TXT is
        ' expected to list.
        File.Copy(NFeTests.XmlExemplo, Path.Combine(Directory.CreateDirectory(Path.Combine(pasta, "2024-03")).FullName, NFeTests.Chave & "-procNfe.xml"))
        Dim frm = ListarFatura1()
        frm.rbGerarDisco.Checked = True
        Dim msgs = ResponderMensagens(Sub() frm.btExecutar.PerformClick())
        Assert.Equal("Faturas exportadas com sucesso!", msgs.Last())
        Assert.Contains("Distribuidora Exemplo S.A.", File.ReadAllText(Path.Combine(pasta, "2024-03", "1234032024000001.html")))
        ' FATURAS.TXT has one line per exported invoice: client code, a semicolon and the HTML
        ' file name, ended by CRLF.
        Assert.Equal("1234;1234032024000001.html" & vbCrLf, File.ReadAllText(Path.Combine(pasta, "2024-03", "FATURAS.TXT")))
        ' NFE.TXT pairs client 1234 with the XML file name in the same format.
        Assert.Equal("1234;" & NFeTests.Chave & "-procNfe.xml" & vbCrLf, File.ReadAllText(Path.Combine(pasta, "2024-03", "NFE.TXT")))
        ' The notification window lists invoice 000001.
        Assert.Contains(" - 000001", Application.OpenForms.OfType(Of frmJanelaNotificacao).Single().txtNotificacao.Text)
        FecharJanelas()
        Directory.Delete(pasta, True)
    End Sub

    <Fact>
    Public Sub ExportarSemPastaOfereceConfiguracoes()
        PrepararFaturas()
        ' The path does not exist. The two Yes answers accept the prompts, which opens
        ' frmConfiguracoes filtered on this parameter.
        Configurar("fatura.html.caminhoExportacao", "String", "/nao/existe")
        Dim frm = ListarFatura1()
        frm.rbGerarDisco.Checked = True
        Dim msgs = ResponderMensagens(Sub() frm.btExecutar.PerformClick(), DialogResult.Yes, DialogResult.Yes)
        Assert.StartsWith("O caminho configurado para exportação das faturas não existe!", msgs.Last())
        Assert.Equal("fatura.html.caminhoExportacao", Application.OpenForms.OfType(Of frmConfiguracoes).Single().txtLocalizar.Text)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub AnalisarEComunicarInadimplencia()
        PrepararFaturas()
        ' Outro banco de empresa do mesmo prefixo, com a fatura 7 vencida e em aberto.
        Dim outra As String = Prefixo & "_outra"
        ' The second database is named from the same prefix and gets only the structure of faturas
        ' and faturas_det. Its single invoice is 7, overdue and open.
        ExecutarSql("DROP DATABASE IF EXISTS `" & outra & "`; CREATE DATABASE `" & outra & "`; CREATE TABLE `" & outra & "`.faturas LIKE faturas; CREATE TABLE `" & outra & "`.faturas_det LIKE faturas_det")
        ExecutarSql("INSERT INTO `" & outra & "`.faturas (id_fatura, codigo_ons, mes_fatura, ano_fatura) VALUES (7, 1234, 3, 2024); INSERT INTO `" & outra & "`.faturas_det (id_fatura, id_parcela, valor_parcela, data_vencimento) VALUES (7, 1, 300, '2024-04-15')")
        Dim frm As New frmComunicacaoInadimplencia
        frm.Show()
        frm.dtpCompetencia.Value = New Date(2024, 3, 1)
        frm.txtDiasAtraso.Text = "30"
        ' The first Analyze has no Vencimento option chosen; the second has one, but every company
        ' is unchecked.
        Dim msgs = ResponderMensagens(Sub() frm.btAnalisar.PerformClick())
        frm.cbVencimento.SelectedIndex = 0
        For i As Integer = 0 To frm.CheckedListBox1.Items.Count - 1
            frm.CheckedListBox1.SetItemChecked(i, False)
        Next
        msgs.AddRange(ResponderMensagens(Sub() frm.btAnalisar.PerformClick()))
        Assert.Equal({"Por favor, selecione uma opção no campo Vencimento!", "Por favor, selecione pelo menos uma empresa na lista!"}, msgs)
        ' With both databases checked, the analysis lists overdue installments from each, coded as
        ' invoice, installment and sub-installment: 000001-01-1 and 000007-01-1.
        frm.CheckedListBox1.SetItemChecked(frm.CheckedListBox1.Items.IndexOf(BancoEmpresa), True)
        frm.CheckedListBox1.SetItemChecked(frm.CheckedListBox1.Items.IndexOf(outra), True)
        frm.btAnalisar.PerformClick()
        Assert.Equal({"000001-01-1", "000007-01-1"}, frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' Um ";" no fim do e-mail não é endereço; o contato de cópia vai em Cc.
        ExecutarSql("UPDATE contatos SET email = 'ana@cliente.example;' WHERE id = 1")
        Dim antes As String() = Directory.GetFiles(CaixaCorreio)
        ' The listing is taken first so the assertion below reads only mail sent by this click,
        ' which ends with completion and then no installment left.
        Assert.Equal({"Envio concluído!", "Nenhum parcela encontrada!"}, ResponderMensagens(Sub() frm.btEnviar.PerformClick()))
        Assert.Contains(Directory.GetFiles(CaixaCorreio).Except(antes).Select(Function(a) File.ReadAllText(a)), Function(t) t.Contains("Cc: ""Bruno"" <bruno@cliente.example>"))
        ' The installment is flagged as notified in each company database.
        Assert.True(CBool(ConsultarValor("SELECT notificacao_inadimplencia FROM faturas_det WHERE id_fatura = 1")))
        Assert.True(CBool(ConsultarValor("SELECT notificacao_inadimplencia FROM `" & outra & "`.faturas_det WHERE id_fatura = 7")))
        FecharJanelas()
        ExecutarSql("DROP DATABASE `" & outra & "`")
    End Sub

End Class
