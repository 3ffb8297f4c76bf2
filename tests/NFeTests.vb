Imports System.Drawing
Imports System.IO

''' <summary>
''' NF-e: o menu, o validador dos dados dos clientes, o arquivo texto para o emissor, a importação
''' das chaves de acesso (XMLs do repositório e planilha CSV) e o registro do DANFE. NFeExemplo.xml
''' é a NF-e 7 da fatura 7 (cliente 1234, 03/2024), com a chave abaixo.
''' </summary>
Public Class NFeTests

    ''' <summary>
    ''' The access key carried by NFeExemplo.xml. Imported keys are compared with it, alone or
    ''' joined with other columns.
    ''' </summary>
    Friend Const Chave As String = "52240312345678000195550010000000071000000071"
    ''' <summary>
    ''' Climbs three folders up from the test output directory to reach the sample file.
    ''' </summary>
    Friend Shared ReadOnly XmlExemplo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "NFeExemplo.xml")

    ' Cliente 1234 (CNPJ válido, IE "ISENTO") e a fatura 7 (AVC, 03/2024) com uma parcela.
    Private Sub PrepararFatura()
        PrepararBanco()
        ExecutarSql("INSERT INTO concessoes (id, contrato) VALUES (1, '001/2024')")
        ExecutarSql("INSERT INTO clientes (codigo_ons, sigla, razao_social, cnpj, inscricao_estadual, endereco, bairro, cidade, cod_cidade, uf, cod_uf) VALUES (1234, 'ALFA', 'Distribuidora Alfa S.A.', '11.222.333/0001-81', 'ISENTO', 'Rua Um', 'Setor Sul', 'Goiânia', 5208707, 'GO', 52)")
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, tipo_fatura, mes_fatura, ano_fatura, data_emissao, valor_total) VALUES (7, 1, 1234, 'avc', 3, 2024, '2024-04-01', 1500.25)")
        ' The single parcel is due 2024-04-15 for the whole invoice value, which the exported Y07
        ' line and the CSV import both rely on.
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, valor_parcela, data_vencimento) VALUES (7, 1, 1500.25, '2024-04-15')")
    End Sub

    Private Function PastaVazia(ByVal nome As String) As String
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), Prefixo & "_" & nome)
        ' A leftover folder from an earlier run is deleted, so every test starts with an empty
        ' folder at a fixed path.
        If Directory.Exists(strPasta) Then Directory.Delete(strPasta, True)
        Return Directory.CreateDirectory(strPasta).FullName
    End Function

    Private Function Textos(ByVal lista As ListView, ByVal coluna As Integer) As String()
        ' Column 0 is the item's own text; each row gives one entry, in list order.
        Return lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(coluna).Text).ToArray()
    End Function

    <Fact>
    Public Sub MenuSigetPlusEscondeExportacaoEAbreImportacaoCsv()
        PrepararBanco()
        Configurar("sistema.nfe.ativa", "Boolean", "True")
        ' With the CSV import flag on, the export menu item is hidden and the import item opens
        ' the CSV variant of the window.
        Configurar("sistema.nfe.importarChavesAcessoSigetPlus", "Boolean", "True")
        Dim frm As New frmPrincipal
        frm.Show()
        Assert.True(frm.MenuNFe.Available)
        Assert.False(frm.MenuNFeExportarArquivoEmissorNFe.Available)
        frm.MenuNFeImportarChavesAcesso.PerformClick()
        Assert.Single(Application.OpenForms.OfType(Of frmNFeImportarChavesAcessoSigetPlus)())
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ValidarDadosClientes()
        PrepararFatura()
        ' A second client whose CNPJ differs only in its last digit, with an unformatted IE and no
        ' invoice.
        ExecutarSql("INSERT INTO clientes (codigo_ons, sigla, razao_social, cnpj, inscricao_estadual, bairro, cidade, cod_cidade, uf, cod_uf) VALUES (1300, 'BETA', 'Beta S.A.', '11.222.333/0001-82', '123456789012', 'Sé', 'São Paulo', 3550308, 'SP', 35)")
        Dim frm As New frmNFeValidarDadosClientes
        frm.Show()
        ' Só os clientes com fatura em 03/2024; depois todos.
        frm.dtpCompetencia.Value = New Date(2024, 3, 1)
        frm.btListar.PerformClick()
        ' With the filter on, only client 1234 has an invoice in 03/2024. Turning it off lists
        ' both clients.
        Assert.Equal({"1234"}, Textos(frm.ListView1, 0))
        frm.chkListarApenasComFaturaEmitidaNoPeriodo.Checked = False
        frm.btListar.PerformClick()
        Dim msgs = ResponderMensagens(Sub() frm.btValidar.PerformClick())
        ' The summary counts only failures: one invalid CNPJ. The IE is shown with dots added and
        ' marked OK, and "ISENTO" is accepted.
        Assert.Equal({"Resultado da validação:" & vbCrLf & vbCrLf & "CNPJs inválidos: 1" & vbCrLf}, msgs)
        Assert.Equal({"11.222.333/0001-81 [OK]", "11.222.333/0001-82 [CNPJ inválido]"}, Textos(frm.ListView1, 3))
        Assert.Equal({"ISENTO [OK]", "123.456.789.012 [OK]"}, Textos(frm.ListView1, 4))
        ' O duplo clique abre o cadastro do cliente.
        frm.ListView1.Items(0).Selected = True
        ' OnDoubleClick is protected, so it is called by reflection to raise DoubleClick with the
        ' first row selected.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.ListView1, {EventArgs.Empty})
        Assert.Single(Application.OpenForms.OfType(Of frmCadastroClientes)())
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ExportarArquivoTextoComNumeracaoAutomatica()
        PrepararFatura()
        ' A partir de 5: o 5 foi cancelado e o 6 é de outra fatura, então a fatura 7 recebe o 7.
        Configurar("sistema.nfe.numeracaoAutomatica", "Boolean", "True")
        Configurar("sistema.nfe.numeracaoInicial", "Número Inteiro", "5")
        ExecutarSql("INSERT INTO nfe_numeracao_cancelada (id_nfe) VALUES (5)")
        ' Invoice 8 already uses number 6, so with 5 cancelled the next free number is 7.
        ExecutarSql("INSERT INTO faturas (id_fatura, codigo_ons, tipo_fatura, mes_fatura, ano_fatura, id_nfe) VALUES (8, 1234, 'avc', 2, 2024, 6)")
        Dim strPasta As String = PastaVazia("nfe_txt")
        Dim frmDono As New Form
        frmDono.Show()
        Dim frm As New frmNFeExportarArquivoTexto
        ' The window is shown with an owner form that is already visible.
        frm.Show(frmDono)
        ' A mensagem de ICMS (cliente e empresa em GO) aplica a máscara ao valor da coluna e deixa vazio um campo nulo.
        Configurar("sistema.nfe.mensagemIcmsDentroEstado", "String", "ICMS [valor_total,0.000] em [data_emissao,yyyy-MM-dd] [chave_acesso_nfe]")
        ' The ICMS message setting is written after the window opens and still reaches the file.
        ' The trace gives 1500.25 with mask 0.000 as "1500,250", the date as "2024-04-01", and the
        ' null key as empty, leaving "2024-04-01 |".
        frm.dtpCompetencia.Value = New Date(2024, 3, 1)
        frm.btAnalisar.PerformClick()
        ' The row text is the number padded to six digits, "000007", and columns 4 and 5 hold "7"
        ' and "S".
        Assert.Equal({"000007", "7", "S"}, {frm.lvFaturas.Items.Cast(Of ListViewItem).Single().Text, Textos(frm.lvFaturas, 4)(0), Textos(frm.lvFaturas, 5)(0)})
        frm.txtCaminhoTxt.Text = strPasta
        ' Export is refused until an emission-date option is chosen; index 0 is then taken for
        ' both date combos.
        Assert.Equal({"Por favor, selecione uma opção no campo ""Data de Emissão""!"}, ResponderMensagens(Sub() frm.btExportar.PerformClick()))
        frm.cbDataEmissao.SelectedIndex = 0 : frm.cbDataSaida.SelectedIndex = 0
        Assert.Equal({"Arquivo exportado com sucesso!"}, ResponderMensagens(Sub() frm.btExportar.PerformClick()))
        ' Exporting stores the assigned number on the invoice.
        Assert.Equal(7, ConsultarValor("SELECT id_nfe FROM faturas WHERE id_fatura = 7"))
        Dim strTexto As String = File.ReadAllText(Directory.GetFiles(strPasta).Single())
        Assert.StartsWith("NOTAFISCAL|1|" & vbCrLf & "A|4.00|NFe|" & vbCrLf & "B|52||Outras saidas|55|0|7|2024-04-01T00:00:00-03:00|", strTexto)
        Assert.Contains("|1|1|5208707|", strTexto)
        ' The CNPJ is written without punctuation.
        Assert.Contains("E02|11222333000181|", strTexto)
        ' The parcel line uses a dot for decimals, whereas the ICMS message mask produced a comma.
        Assert.Contains("Y07|001|2024-04-15|1500.25|", strTexto)
        Assert.Contains("Z|ICMS 1500,250 em 2024-04-01 |", strTexto)
        ' A pasta fica lembrada para a próxima vez.
        frm = New frmNFeExportarArquivoTexto
        ' A fresh window instance is expected to load the last export folder.
        frm.Show(frmDono)
        Assert.Equal(strPasta, frm.txtCaminhoTxt.Text)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ImportarChavesAcessoDoRepositorio()
        PrepararFatura()
        ' The invoice must already carry number 7 for the import to match the XML.
        ExecutarSql("UPDATE faturas SET id_nfe = 7 WHERE id_fatura = 7")
        Dim strRepositorio As String = PastaVazia("nfe_xml")
        Configurar("sistema.nfe.caminhoRepositorio", "String", strRepositorio & "/")
        Dim frm As New frmNFeImportarChavesAcesso
        frm.Show()
        frm.dtpCompetencia.Value = New Date(2024, 3, 1)
        ' Before the 2024-03 subfolder exists, importing is expected to report the repository path
        ' as missing.
        Assert.StartsWith("O caminho do repositório de NF-e não existe", ResponderMensagens(Sub() frm.btImportar.PerformClick()).Single())
        ' The XML is stored under the competence subfolder, with the key followed by
        ' "-procNfe.xml" as its file name.
        File.Copy(XmlExemplo, Path.Combine(Directory.CreateDirectory(Path.Combine(strRepositorio, "2024-03")).FullName, Chave & "-procNfe.xml"))
        ' Pelo nome do arquivo, pelas tags (CNPJ do emitente e nFat) e pela busca forçada (1ª duplicata).
        For Each strModo As String In {"nome", "tags", "forçada"}
            ' The key is cleared on each round, so every mode has to find it again. Joining the
            ' key with id_nfe checks both columns at once.
            ExecutarSql("UPDATE faturas SET chave_acesso_nfe = NULL")
            Configurar("sistema.nfe.importarChaveAcessoPorNomeDoArquivo", "Boolean", (strModo = "nome").ToString())
            frm.chkBuscaForcada.Checked = (strModo = "forçada")
            Assert.Equal({"Importação concluída!"}, ResponderMensagens(Sub() frm.btImportar.PerformClick()))
            Assert.Equal(Chave & "7", ConsultarValor("SELECT CONCAT(chave_acesso_nfe, id_nfe) FROM faturas WHERE id_fatura = 7"))
        Next
        ' A busca forçada lê vDup com ponto decimal, também sem casas decimais ("1500").
        ExecutarSql("UPDATE faturas SET chave_acesso_nfe = NULL")
        ExecutarSql("UPDATE faturas_det SET valor_parcela = 1500")
        Dim strXml As String = Directory.GetFiles(Path.Combine(strRepositorio, "2024-03")).Single()
        ' The parcel value and vDup are both changed to 1500, so the forced search must match a
        ' value with no decimal places.
        File.WriteAllText(strXml, File.ReadAllText(strXml).Replace("<vDup>1500.25</vDup>", "<vDup>1500</vDup>"))
        Assert.Equal({"Importação concluída!"}, ResponderMensagens(Sub() frm.btImportar.PerformClick()))
        Assert.Equal(Chave, ConsultarValor("SELECT chave_acesso_nfe FROM faturas WHERE id_fatura = 7"))
        frm.chkImportarSomenteAusentes.Checked = True
        ' With only-missing checked and the key already filled, there is nothing left to import.
        Assert.Equal({"As Chaves de Acesso para o período selecionado já foram importadas!"}, ResponderMensagens(Sub() frm.btImportar.PerformClick()))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ImportarChavesAcessoDaPlanilha()
        PrepararFatura()
        ExecutarSql("UPDATE faturas SET avc_numero = 321 WHERE id_fatura = 7")
        ' Fields 0 to 58 make 59 columns. The filled positions carry 1234, 7, the key, and 321,
        ' which matches the invoice's avc_numero.
        Dim campos(58) As String
        campos(52) = "1234" : campos(54) = "7" : campos(55) = Chave : campos(58) = "321"
        Dim strPlanilha As String = Path.Combine(PastaVazia("nfe_csv"), "notas.csv")
        File.WriteAllLines(strPlanilha, {"cabecalho", String.Join(";", campos), "1;2"})
        Dim frm As New frmNFeImportarChavesAcessoSigetPlus
        frm.Show()
        frm.txtCaminhoPlanilha.Text = strPlanilha
        Dim msgs = ResponderMensagens(Sub() frm.btImportar.PerformClick())
        Assert.Equal({"Há um problema com a contagem de colunas da linha 2!" & vbCrLf & vbCrLf & "Esperado: 59" & vbCrLf & vbCrLf & "Encontrado: 2", "Importação concluída!"}, msgs)
        ' After the import, the key is expected followed by id_nfe 7 and serie_nfe 1.
        Assert.Equal(Chave & "71", ConsultarValor("SELECT CONCAT(chave_acesso_nfe, id_nfe, serie_nfe) FROM faturas WHERE id_fatura = 7"))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub LerXmlEGravarRegistroDanfe()
        PrepararBanco()
        Dim xml As XmlNFe = GetDadosXmlNfe(XmlExemplo)
        ' With a single parcel, the second due date is read as empty.
        Assert.Equal({"7", "12345678000195", "1234 Distribuidora Alfa S.A.", "0", "40", "1500.25", "2024-04-15", "", Chave},
                     {xml.ide_nNF, xml.emit_CNPJ, xml.dest_xNome, xml.ICMS_orig, xml.ICMS_CST, xml.ICMSTot_vNF, xml.dup_dVenc1, xml.dup_dVenc2, xml.infProt_chNFe})
        Assert.True(GravaRegistroDanfe(XmlExemplo))
        Dim dt = ConsultarTabela("SELECT infProt_chNFe, ICMSTot_vNF, codigo_barras FROM impressao_danfe")
        Assert.Equal(Chave, dt.Rows(0)(0))
        Assert.Equal(1500.25D, dt.Rows(0)(1))
        ' O código de barras (PNG) tem 2 pixels por módulo: 277 módulos para 44 dígitos.
        Using img As New Bitmap(New MemoryStream(CType(dt.Rows(0)(2), Byte())))
            ' 277 modules × 2 pixels = 554.
            Assert.Equal(554, img.Width)
        End Using
    End Sub

    <Fact>
    Public Sub CodigoBarras128CDaChave()
        Dim bmp As Bitmap = New BarcodeCode128C(1, 10, 0, 0, 0, 0) With {.Codigo = Chave}.GetBitmap()
        ' Larguras de barras e espaços: START, o par 52 … e, antes do STOP, o verificador 28
        ' ((105 + Σ posição × par) Mod 103).
        Dim larguras As New System.Text.StringBuilder
        Dim intLargura As Integer = 0
        For x As Integer = 0 To bmp.Width - 1
            intLargura += 1
            ' Run-length of same-coloured pixels along row 5: a width is appended when the next
            ' pixel changes colour or at the last column.
            If x = bmp.Width - 1 OrElse bmp.GetPixel(x + 1, 5) <> bmp.GetPixel(x, 5) Then larguras.Append(intLargura) : intLargura = 0
        Next
        ' 22 digit pairs × 11 modules, plus start 11, check 11 and stop 13, make 277; each module
        ' is one pixel wide here.
        Assert.Equal(277, bmp.Width)
        Assert.StartsWith("211232" & "213311", larguras.ToString())
        Assert.EndsWith("322112" & "2331112", larguras.ToString())
    End Sub

End Class
