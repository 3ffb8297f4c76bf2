Imports System.IO

Public Class RelatoriosTests

    ''' <summary>
    ''' Reads the whole stream as text. Disposing the reader also closes the stream it was given, so
    ''' callers cannot reuse that stream afterwards.
    ''' </summary>
    Private Shared Function Texto(ByVal stream As Stream) As String
        Using leitor As New StreamReader(stream)
            Return leitor.ReadToEnd()
        End Using
    End Function

    ' O texto do relatório que a janela de relatório aberta recebeu; fecha as janelas.
    Private Shared Function RelatorioAberto() As String
        ' Single throws if no report window is open, or if more than one is. Each test must
        ' therefore have opened exactly one report before calling this.
        Dim frm As frmRelatorio = Application.OpenForms.OfType(Of frmRelatorio)().Single()
        Dim strTexto As String = Texto(frm.cryRpt.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat))
        ' The export comes first because cryRpt belongs to the form that is closed here.
        FecharJanelas()
        Return strTexto
    End Function

    ''' <summary>
    ''' Seeds two clients and three cancelled invoices of types avc, cct and juros. Rows flagged 'F'
    ''' cancel whole invoices in March, and rows flagged 'P' cancel installments in April, so the
    ''' invoice report and the installment report each draw on their own subset.
    ''' </summary>
    Private Shared Sub InserirCancelamentos()
        ExecutarSql("INSERT INTO clientes (codigo_ons, razao_social) VALUES (10, 'Alfa'), (20, 'Beta')")
        ExecutarSql("INSERT INTO faturas (id_fatura, codigo_ons, tipo_fatura, valor_total, flag_cancelada) VALUES (1, 10, 'avc', 100, 'S'), (2, 20, 'cct', 200, 'S'), (3, 10, 'juros', 300, 'S')")
        ' The March dates 5, 10 and 20 let a range of 1 to 15 March keep the first two rows and
        ' drop the third.
        ExecutarSql("INSERT INTO cancelamentos (flag_tipo, id_fatura, id_parcela, codigo_ons, valor_fatura, data_cancelamento, motivo) VALUES " &
                    "('F', 1, NULL, 10, 100, '2024-03-05', 'erro A'), ('F', 2, NULL, 20, 200, '2024-03-10', 'erro B'), ('F', 3, NULL, 10, 300, '2024-03-20', 'erro C'), " &
                    "('P', 1, 1, 10, 100, '2024-04-01', 'baixa A'), ('P', 2, 1, 20, 200, '2024-04-02', 'baixa B')")
    End Sub

    <Fact>
    Public Sub ListagemContatosPorNome()
        PrepararBanco()
        ' The ids run against alphabetical order, so name ordering is visible: Ana (id 2) must
        ' come out before Zélia (id 1).
        ExecutarSql("INSERT INTO contatos (id, nome, email) VALUES (1, 'Zélia', 'z@x.com'), (2, 'Ana', 'a@x.com')")
        Dim frm As New frmRelatorioContatos
        frm.Show()
        frm.rbOrdenarNomeCompleto.Checked = True
        ' An empty message list means the click raised no warning and went on to open the report.
        Assert.Empty(ResponderMensagens(Sub() frm.btVisualizar.PerformClick()))
        Dim strTexto As String = RelatorioAberto()
        ' The report text starts with the main layout name, followed by the header sub-report name
        ' in brackets.
        Assert.StartsWith("relatorioListagemContato.rpt" & vbCrLf & "[relatorioCabecalhoRetrato.rpt]", strTexto)
        Assert.Contains("| Listagem de Contatos | Ordenado por nome :: Ordem crescente", strTexto)
        Assert.Contains("2 | Ana | a@x.com" & vbCrLf & "1 | Zélia | z@x.com", strTexto)
    End Sub

    <Fact>
    Public Sub FaturasCanceladasPorPeriodoTiposEOrdem()
        PrepararBanco()
        InserirCancelamentos()
        Dim frm As New frmRelatorioCancelamentoFaturas
        frm.Show()
        ' Together with the end date below, the period keeps invoice 1 (5 March) and invoice 2 (10
        ' March) and excludes invoice 3 (20 March).
        frm.dtpDataIni.Checked = True : frm.dtpDataIni.Value = #3/1/2024#
        frm.dtpDataFim.Checked = True : frm.dtpDataFim.Value = #3/15/2024#
        ' Unchecking juros also excludes invoice 3 by type, leaving the avc and cct invoices.
        frm.chkFaturasJuros.Checked = False : frm.chkFaturasAvulsas.Checked = False : frm.chkFaturasCci.Checked = False
        ' Sorting by razão social in descending order puts Beta before Alfa, which the line order
        ' in the pattern below checks.
        frm.rbOrdemRazaoSocial.Checked = True : frm.chkOrdemCrescente.Checked = False
        Assert.Empty(ResponderMensagens(Sub() frm.btVisualizar.PerformClick()))
        Dim strTexto As String = RelatorioAberto()
        Assert.Contains("| Relatório de Faturas Canceladas |", strTexto)
        ' The $ after the second row proves that no third row follows, so invoice 3 was filtered
        ' out.
        Assert.Matches("20 \| Beta \| 2 \| 200,00 \| 10/03/2024.* \| erro B\r\n10 \| Alfa \| 1 \| 100,00 \| 05/03/2024.* \| erro A\r\n$", strTexto)
    End Sub

    <Fact>
    Public Sub BaixasCanceladasDoCliente()
        PrepararBanco()
        InserirCancelamentos()
        Dim frm As New frmRelatorioCancelamentoBaixas
        frm.Show()
        ' Client 20 has a single 'P' row, so only "baixa B" may appear; client 10's "baixa A" must
        ' be left out.
        frm.txtCodigoCliente.Text = "20"
        Assert.Empty(ResponderMensagens(Sub() frm.btVisualizar.PerformClick()))
        Dim strTexto As String = RelatorioAberto()
        Assert.Contains("| Relatório de Baixas Canceladas |", strTexto)
        Assert.Matches("\r\n20 \| Beta \| 2 \| 1 \|  \| 200,00 \|  \|  \| 02/04/2024.* \| baixa B\r\n$", strTexto)
    End Sub

    <Fact>
    Public Sub RelatoriosSemDadosOuSemLeiaute()
        PrepararBanco()
        ' With no rows seeded, each click yields its form's no-data message, and the messages
        ' arrive in click order.
        Dim msgs = ResponderMensagens(Sub()
                                          ' These forms are never shown; the click alone is enough
                                          ' to reach the data check.
                                          Call New frmRelatorioContatos().btVisualizar.PerformClick()
                                          Call New frmRelatorioCancelamentoFaturas().btVisualizar.PerformClick()
                                          Call New frmRelatorioCancelamentoBaixas().btVisualizar.PerformClick()
                                      End Sub)
        Assert.Equal({"Não existem contatos cadastrados!",
                      "Não foram encontradas faturas canceladas de acordo com seus critérios de busca!",
                      "Não foram encontradas baixas canceladas de acordo com seus critérios de busca!"}, msgs)
        ' Data now exists, so the only remaining reason for the report to fail is the layout file
        ' hidden below.
        InserirCancelamentos()
        Dim strLeiaute As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Report", "relatorioCancelamentoBaixas.rpt")
        ' Renaming the layout to ".x" makes it impossible to find at its expected path.
        File.Move(strLeiaute, strLeiaute & ".x")
        Try
            msgs = ResponderMensagens(Sub() Call New frmRelatorioCancelamentoBaixas().btVisualizar.PerformClick())
        Finally
            ' Restoring the file in Finally keeps the layout available to later tests even if the
            ' click throws.
            File.Move(strLeiaute & ".x", strLeiaute)
        End Try
        Assert.Equal({"Não foi possível localizar o arquivo `relatorioCancelamentoBaixas.rpt`!"}, msgs)
        ' When the layout is missing, no report window may be left open.
        Assert.Empty(Application.OpenForms.OfType(Of frmRelatorio)())
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub DanfeImpressaEmPdf()
        PrepararBanco()
        ' The key inserted here is asserted later as the exported file name.
        ExecutarSql("INSERT INTO impressao_danfe (infProt_chNFe, ide_nNF, dest_xNome) VALUES ('52240312345678000195550010000000011000000010', '1', 'Cliente Alfa')")
        Dim frmDono As New Form
        frmDono.Show()
        ' ImprimirDanfe opens a report window with frmDono as owner, and RelatorioAberto reads
        ' that window and then closes it.
        modNFe.ImprimirDanfe(frmDono)
        Assert.Contains("Cliente Alfa", RelatorioAberto())
        Dim strPasta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Prefixo & "_danfe")).FullName
        Dim strNome As String = ""
        ' strNome starts empty, and the assertion below relies on ExportarDanfePdf filling it with
        ' the key plus ".pdf".
        modNFe.ExportarDanfePdf(strPasta, strNome)
        Assert.Equal("52240312345678000195550010000000011000000010.pdf", strNome)
        Assert.StartsWith("danfe.rpt", File.ReadAllText(Path.Combine(strPasta, strNome)))
        ' GetDanfeStream delivers the same content as the file without needing a folder.
        Assert.Contains("Cliente Alfa", Texto(modNFe.GetDanfeStream()))
    End Sub

    <Fact>
    Public Sub BoletoImpressoEmPdf()
        PrepararBanco()
        ' REPLACE INTO overwrites any settings already stored under these names. The instruction
        ' text must appear in the second line of the boleto report.
        ExecutarSql("REPLACE INTO configuracoes (nome, tipo, valor) VALUES ('boleto.ativo', 'Boolean', 'True'), ('boleto.instrucao', 'String', 'Não receber após o vencimento'), ('fatura.urlLogotipo', 'String', '/etc/hostname')")
        ExecutarSql("INSERT INTO concessoes (id, contrato) VALUES (1, 'CT-0001')")
        ExecutarSql("INSERT INTO clientes (codigo_ons, razao_social) VALUES (10, 'Alfa')")
        ExecutarSql("INSERT INTO contatos (id, nome) VALUES (1, 'Contato')")
        ExecutarSql("INSERT INTO clientes_contatos (id_cliente, id_contato, tipo) VALUES (10, 1, 'DOC')")
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, mes_fatura, ano_fatura, data_emissao) VALUES (7, 1, 10, 3, 2024, '2024-03-01')")
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, nosso_numero, data_vencimento) VALUES (7, 1, '000123', '2024-04-15')")
        ExecutarSql("INSERT INTO boletos (id_fatura, id_parcela, linha_digitavel) VALUES (7, 1, '34191.79001')")
        Dim frm As New frmFaturasHtml
        frm.Show()
        frm.rbPorFatura.Checked = True : frm.txtFatura.Text = "7"
        frm.btLocalizar.PerformClick()
        ' Selecting the first listed invoice may raise messages; they are answered here but not
        ' checked.
        ResponderMensagens(Sub() frm.lvFaturas.Items(0).Selected = True)
        ' Choosing entry 2 of the view combo opens the boleto report, and it must do so without
        ' any message.
        Assert.Empty(ResponderMensagens(Sub() frm.cbVisualizar.ComboBox.SelectedIndex = 2))
        Dim strTexto As String = RelatorioAberto()
        ' The first data row begins with nosso número 000123, followed by invoice 7 and
        ' installment 1.
        Assert.StartsWith("boleto.rpt" & vbCrLf & "InstrucaoBoleto = Não receber após o vencimento" & vbCrLf & "000123 | 7 | 1 | 1 |", strTexto)
        Dim strPasta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Prefixo & "_boleto")).FullName
        modPrincipal.ExportaBoletoPdf(7, 1, 1, strPasta)
        Assert.Contains("34191.79001", File.ReadAllText(Path.Combine(strPasta, "100320240000071.pdf")))
        Assert.Contains("34191.79001", Texto(modPrincipal.GetBoletoStream(7, 1, 1)))
        ' Pointing boleto.arquivoRpt at a layout that cannot be found makes the export report the
        ' missing file instead of writing a PDF.
        ExecutarSql("UPDATE configuracoes SET valor = 'bancobrasil.rpt' WHERE nome = 'boleto.arquivoRpt'")
        Assert.Equal({"Não foi possível localizar o arquivo `bancobrasil.rpt`!"}, ResponderMensagens(Sub() modPrincipal.ExportaBoletoPdf(7, 1, 1, strPasta)))
    End Sub

    <Fact>
    Public Sub EspelhoDasFaturasDaCompetencia()
        PrepararBanco()
        ExecutarSql("INSERT INTO concessoes (id, contrato) VALUES (1, 'CT-0001')")
        ExecutarSql("INSERT INTO clientes (codigo_ons, sigla, razao_social) VALUES (10, 'ALF', 'Alfa')")
        ' Invoice 2 belongs to February, so the March competence keeps only invoice 1 and its two
        ' installments.
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, tipo_fatura, mes_fatura, ano_fatura, valor_total) VALUES (1, 1, 10, 'avc', 3, 2024, 300), (2, 1, 10, 'avc', 2, 2024, 50)")
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, valor_parcela, valor_pago, data_vencimento) VALUES (1, 1, 100, 100, '2024-04-15'), (1, 2, 200, 0, '2024-05-15'), (2, 1, 50, 0, '2024-03-15')")
        Dim frm As New frmRelatorioEspelhoFaturas
        frm.Show(New Form)
        frm.dtpCompetencia.Value = #3/1/2024#
        Assert.Empty(ResponderMensagens(Sub() frm.btVisualizar.PerformClick()))
        Dim strTexto As String = RelatorioAberto()
        Assert.StartsWith("relatorioEspelhoFaturas.rpt" & vbCrLf & "[relatorioCabecalhoRetrato.rpt]", strTexto)
        ' Each installment row repeats the invoice total of 300. Installment 1, paid 100 of 100,
        ' prints "Sim"; installment 2, paid 0, prints "Não".
        Assert.Matches("\| 1 \|  \| 3 \| 2024 \| 300 \| 1 \| 100 \| 15/04/2024.* \| Sim \| avc \| CT-0001\r\n.*\| 1 \|  \| 3 \| 2024 \| 300 \| 2 \| 200 \| 15/05/2024.* \| Não \| avc \| CT-0001\r\n$", strTexto)
    End Sub

End Class
