Imports System.IO

Public Class BoletosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and disposes it afterwards. So every
    ''' test closes the windows it opened, even when an assertion fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        FecharJanelas()
    End Sub

    ' Parcela 1 da fatura 42: R$ 1.000,00 de um cliente que retém 5,85% (R$ 58,50), boleto de R$ 941,50.
    Private Const Identificacao As String = "1234000042011"

    ''' <summary>
    ''' Por banco: carteira e conta corrente (o Itaú usa 5 dígitos, o BNB 7); valor em centavos
    ''' que a remessa registra (BB e Santander descontam a retenção, o BNB lê valor_documento);
    ''' posições, no retorno (segmento T ou registro 1), do nosso número e da identificação que a
    ''' remessa mandou.
    ''' </summary>
    <Theory>
    <InlineData("001", "17", "0012345", "94150", 38, 59)>
    <InlineData("004", "1", "0012345", "94150", 63, 38)>
    <InlineData("237", "09", "0012345", "100000", 71, 38)>
    <InlineData("104", "14", "0012345", "100000", 40, 59)>
    <InlineData("341", "109", "12345", "100000", 83, 38)>
    <InlineData("033", "101", "0012345", "94150", 41, 55)>
    Public Sub GerarRemessaEProcessarRetorno(banco As String, carteira As String, conta As String, valorRemessa As String, posNossoNumero As Integer, posIdentificacao As Integer)
        ' Each InlineData row runs the whole cycle for one bank: remessa generation, barcode
        ' checks, then a hand-made retorno and its processing. The retorno uses 240 columns for
        ' 001, 104 and 033 and 400 columns for the others.
        PrepararBoletos(banco, carteira, conta)
        Dim remessa As String = Path.Combine(Path.GetTempPath(), Prefixo & ".rem")
        Dim frm As New frmBoletosGerarArquivoRemessa
        frm.Show()
        ' Both open parcels of fatura 42 are checked, so two boletos are expected.
        For Each item As ListViewItem In frm.lvParcelas.Items
            item.Checked = True
        Next
        frm.txtArquivo.Text = remessa
        ResponderMensagens(Sub() frm.btGerar.PerformClick())

        ' ORDER BY id_parcela makes Rows(0) the boleto of parcel 1, the one the retorno pays.
        Dim boletos As DataTable = ConsultarTabela("SELECT p.nosso_numero, b.cod_barras, b.linha_digitavel, b.status FROM boletos b JOIN faturas_det p USING (id_fatura, id_parcela, id_sub_parcela) ORDER BY id_parcela")
        Assert.Equal(2, boletos.Rows.Count)
        Assert.Equal("Gerado", boletos.Rows(0)("status"))
        ConferirCodigoBarras(boletos.Rows(0)("cod_barras"), boletos.Rows(0)("linha_digitavel"))
        ' The barcode carries the value as ten digits in cents. For every bank it is 941,50, the
        ' 1.000,00 less the 58,50 retained, even where the remessa line sends 100000.
        Assert.Contains("0000094150", CStr(boletos.Rows(0)("cod_barras")))

        Dim nn As String = boletos.Rows(0)("nosso_numero")
        Dim linhas() As String = File.ReadAllLines(remessa)
        ' If the header starts with "01", the bank code is read from columns 77–79; otherwise it
        ' is read from the first three columns.
        Assert.Equal(banco, If(linhas(0).StartsWith("01"), Mid(linhas(0), 77, 3), Left(linhas(0), 3)))
        ' Some remessa line must hold all three of these: eight characters of the nosso número
        ' from position 5, the fatura/parcel part of the identification, and the value expected
        ' for that bank.
        Assert.Contains(linhas, Function(l) l.Contains(Mid(nn, 5, 8)) AndAlso l.Contains("000042011") AndAlso l.Contains(valorRemessa))
        ' BNB: registros de 400 posições, e o número da remessa no cabeçalho.
        If banco = "004" Then
            Assert.All(linhas, Sub(l) Assert.Equal(400, l.Length))
            Assert.Equal("001", Mid(linhas(0), 392, 3))
        End If

        ' Retorno: a parcela 1 liquidada (06) com R$ 941,50 em 12/03/2025, a parcela 2 rejeitada (03).
        Dim campoNN = Function(n As String) Left(n.Replace("/", "").Replace("-", ""), 17)
        Dim retorno As New List(Of String)
        If banco = "001" OrElse banco = "104" OrElse banco = "033" Then
            ' 240-column layout: the header has the bank code at column 1. Each segment T has
            ' record type 3 at column 8, the segment letter at 14 and the occurrence at 16. The
            ' segment U that follows has the paid value in cents at 78 and the ddMMyyyy date at
            ' 138.
            retorno.Add(Linha(240, 1, banco))
            retorno.Add(Linha(240, 8, "3", 14, "T", 16, "06", posNossoNumero, campoNN(nn), posIdentificacao, Identificacao))
            retorno.Add(Linha(240, 8, "3", 14, "U", 78, "000000000094150", 138, "12032025"))
            ' The second T/U pair rejects parcel 2: occurrence 03, an identification ending in 021
            ' instead of 011, and a blank segment U.
            retorno.Add(Linha(240, 8, "3", 14, "T", 16, "03", posNossoNumero, campoNN(boletos.Rows(1)("nosso_numero")), posIdentificacao, "1234000042021"))
            retorno.Add(Linha(240, 8, "3", 14, "U"))
        Else
            ' 400-column layout: the header has 02RETORNO and the bank code at 77. Each type-1
            ' detail has the occurrence at 109, the ddMMyy date at 111 and the value in cents at
            ' 254.
            retorno.Add(Linha(400, 1, "02RETORNO", 77, banco))
            retorno.Add(Linha(400, 1, "1", posNossoNumero, campoNN(nn), posIdentificacao, Identificacao, 109, "06", 111, "120325", 254, "0000000094150"))
            retorno.Add(Linha(400, 1, "1", posNossoNumero, campoNN(boletos.Rows(1)("nosso_numero")), posIdentificacao, "1234000042021", 109, "03"))
        End If
        Dim arquivoRetorno As String = Path.Combine(Path.GetTempPath(), Prefixo & ".ret")
        File.WriteAllLines(arquivoRetorno, retorno)

        Dim frmRetorno As New frmBoletosProcessarArquivoRetornoExterno
        frmRetorno.Show()
        frmRetorno.txtArquivo.Text = arquivoRetorno
        ResponderMensagens(Sub() frmRetorno.btProcessar.PerformClick())

        ' Only two rows exist because 941,50 paid plus 58,50 retained covers the 1.000,00 exactly,
        ' so no sub-parcela is opened. Compare the 900,00 payment in
        ' PagamentoAMenorLancaSubParcelaEBaixaUmaVezSo.
        Dim parcelas As DataTable = ConsultarTabela("SELECT valor_pago, valor_retido, data_pagamento FROM faturas_det WHERE id_fatura = 42 ORDER BY id_parcela, id_sub_parcela")
        Assert.Equal(2, parcelas.Rows.Count)
        Assert.Equal(941.5D, CDec(parcelas.Rows(0)("valor_pago")))
        Assert.Equal(58.5D, CDec(parcelas.Rows(0)("valor_retido")))
        Assert.Equal(#3/12/2025#, CDate(parcelas.Rows(0)("data_pagamento")))
        ' The withheld taxes posted for parcel 1 add up to the retained 58,50.
        Assert.Equal(58.5D, CDec(ConsultarValor("SELECT SUM(valor) FROM faturas_impostos WHERE id_fatura = 42 AND id_parcela = 1")))
        Assert.Equal("Pago", ConsultarValor("SELECT status FROM boletos WHERE id_parcela = 1"))
        ' The rejected parcel 2 stays unpaid, and only the first occurrence line is checked for
        ' its text.
        Assert.Equal(0D, CDec(parcelas.Rows(1)("valor_pago")))
        Assert.Equal("Parcela baixada", frmRetorno.lvOcorrencias.Items(0).SubItems(4).Text)
    End Sub

    ''' <summary>
    ''' The expected value is carteira 109, then the number padded to eight digits, then the check
    ''' digit after the hyphen.
    ''' </summary>
    <Fact>
    Public Sub NossoNumeroItauComContaIniciadaPorZero()
        ' O zero à esquerda da conta 01234 conta no dígito do nosso número.
        Assert.Equal("109/00042011-6", modBoletoItau.GetNossoNumero(1234, 1234, 109, 42011))
    End Sub

    <Fact>
    Public Sub PagamentoAMenorLancaSubParcelaEBaixaUmaVezSo()
        ' Bradesco setup with the nosso número written straight into the parcel and a boleto
        ' already approved, so a retorno can be processed without a remessa.
        PrepararBoletos("237", "09", "0012345")
        ExecutarSql("UPDATE faturas_det SET nosso_numero = '000000420118' WHERE id_parcela = 1")
        ExecutarSql("INSERT INTO boletos (id_fatura, id_parcela, id_sub_parcela, status) VALUES (42, 1, 1, 'Aprovado')")
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), Prefixo & ".ret")
        ' The detail line has no identification field. It has only the nosso número at column 71,
        ' occurrence 06 and 90000 cents, that is 900,00.
        File.WriteAllLines(arquivo, {Linha(400, 1, "02RETORNO", 77, "237"), Linha(400, 1, "1", 71, "000000420118", 109, "06", 111, "120325", 147, "100325", 254, "0000000090000")})
        Dim frm As New frmBoletosProcessarArquivoRetornoExterno
        frm.Show()
        frm.txtArquivo.Text = arquivo
        ' The same file is processed twice. The second pass reports the parcel as already settled,
        ' and the values below are those of a single baixa.
        ResponderMensagens(Sub() frm.btProcessar.PerformClick())
        ResponderMensagens(Sub() frm.btProcessar.PerformClick())
        Assert.Equal("Parcela já baixada", frm.lvOcorrencias.Items(0).SubItems(4).Text)
        ' R$ 1.000,00 - R$ 900,00 pagos - R$ 58,50 retidos: a diferença vira a sub-parcela 2.
        Assert.Equal(900D, CDec(ConsultarValor("SELECT valor_pago FROM faturas_det WHERE id_parcela = 1 AND id_sub_parcela = 1")))
        ' valor_pago stays at 900,00, and the remainder sub-parcela 2 holds 41,50.
        Assert.Equal(41.5D, CDec(ConsultarValor("SELECT valor_parcela FROM faturas_det WHERE id_parcela = 1 AND id_sub_parcela = 2")))
    End Sub

    <Fact>
    Public Sub MensagensSemParcelaSemArquivoEDeOutroBanco()
        PrepararBoletos("237", "09", "0012345")
        Dim frm As New frmBoletosGerarArquivoRemessa
        frm.Show()
        ' Gerar refuses while no parcel is checked.
        Assert.Equal({"Por favor, marque as parcelas para as quais deseja gerar os boletos!"}, ResponderMensagens(Sub() frm.btGerar.PerformClick()))

        Dim frmRetorno As New frmBoletosProcessarArquivoRetornoExterno
        frmRetorno.Show()
        frmRetorno.txtArquivo.Text = Path.Combine(Path.GetTempPath(), "nao_existe.ret")
        ' A path to a missing file is refused with its own message.
        Assert.Equal({"Por favor, selecione um arquivo de retorno existente!"}, ResponderMensagens(Sub() frmRetorno.btProcessar.PerformClick()))

        frmRetorno.txtArquivo.Text = Path.Combine(Path.GetTempPath(), Prefixo & ".ret")
        ' A 400-column header naming bank 341 is refused because the configured boleto.numeroBanco
        ' is 237.
        File.WriteAllLines(frmRetorno.txtArquivo.Text, {Linha(400, 1, "02RETORNO", 77, "341")})
        Assert.Equal({"O arquivo selecionado não é um arquivo de retorno do banco 237 (configuração boleto.numeroBanco)!"}, ResponderMensagens(Sub() frmRetorno.btProcessar.PerformClick()))
    End Sub

    <Fact>
    Public Sub CancelarBoleto()
        PrepararBoletos("237", "09", "0012345")
        ' Parcel 1 has an approved boleto and parcel 2 a paid one.
        ExecutarSql("INSERT INTO boletos (id_fatura, id_parcela, id_sub_parcela, status) VALUES (42, 1, 1, 'Aprovado'), (42, 2, 1, 'Pago')")
        Dim frm As New frmBoletosCancelamento
        frm.Show()
        frm.txtFatura.Text = "42" : frm.txtParcela.Text = "1"
        ' Localizar reads fatura and parcel from the text boxes and shows the boleto status in
        ' txtEstado.
        frm.btLocalizar.PerformClick()
        Assert.Equal("Aprovado", frm.txtEstado.Text)
        ' Yes answers the confirmation. The boleto row is kept with status Cancelado rather than
        ' deleted.
        ResponderMensagens(Sub() frm.btCancelar.PerformClick(), DialogResult.Yes)
        Assert.Equal("Cancelado", ConsultarValor("SELECT status FROM boletos WHERE id_parcela = 1"))

        ' Only txtParcela changes, without a new Localizar. Cancelling the paid boleto is refused
        ' with a single message, so no confirmation is asked.
        frm.txtParcela.Text = "2"
        Assert.Equal({"Este boleto já está pago e não pode ser cancelado!"}, ResponderMensagens(Sub() frm.btCancelar.PerformClick()))
        Assert.Equal("Pago", ConsultarValor("SELECT status FROM boletos WHERE id_parcela = 2"))

        ' A parcela de boleto cancelado volta à lista de geração; a de boleto pago, não.
        Dim frmGerar As New frmBoletosGerarArquivoRemessa
        frmGerar.Show()
        ' Of the two parcels, only parcel 1, the one whose boleto was cancelled, is listed for
        ' generation.
        Assert.Equal(1, frmGerar.lvParcelas.Items.Count)
    End Sub

    ''' <summary>Cliente 1234 com contato 'DOC', fatura 42 com duas parcelas de R$ 1.000,00 e as configurações dos seis bancos.</summary>
    Private Sub PrepararBoletos(banco As String, carteira As String, conta As String)
        ' The three ? placeholders take banco, carteira and conta in that order. The remaining
        ' settings are the same for every bank.
        PrepararBanco()
        ExecutarSql("INSERT INTO clientes (codigo_ons, razao_social, cnpj, endereco, numero, complemento, bairro, cep, cidade, uf, aliquota_retencao) VALUES (1234, 'Transmissora Cliente S.A.', '11.222.333/0001-81', 'Rua A', '10', 'Sala 1', 'Centro', '74000-000', 'Goiânia', 'GO', 5.85)")
        ExecutarSql("INSERT INTO contatos (id, nome, endereco, numero, complemento, bairro, cep, cidade, uf) VALUES (1, 'Financeiro', 'Rua B', '20', '', 'Setor Sul', '74000-100', 'Goiânia', 'GO')")
        ExecutarSql("INSERT INTO clientes_contatos (id_cliente, id_contato, tipo) VALUES (1234, 1, 'DOC')")
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, data_emissao) VALUES (42, 1, 1234, '2025-02-20')")
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, id_sub_parcela, valor_parcela, data_vencimento) VALUES (42, 1, 1, 1000, '2025-03-10'), (42, 2, 1, 1000, '2025-04-10')")
        ExecutarSql("REPLACE INTO configuracoes (nome, tipo, valor) VALUES ('boleto.numeroBanco', 'String', ?), ('boleto.carteira', 'String', ?), " &
                    "('boleto.cedente.agencia', 'String', '1234'), ('boleto.cedente.agenciaDigito', 'String', '5'), ('boleto.cedente.contaCorrente', 'String', ?), " &
                    "('boleto.cedente.contaCorrenteDigito', 'String', '6'), ('boleto.convenio', 'String', '1234567'), ('boleto.cedente.codigo', 'String', '1234567'), ('boleto.codigoUsuario', 'String', 'FAT001')", banco, carteira, conta)
    End Sub

    ''' <summary>Uma linha de arquivo CNAB: espaços com cada valor na sua posição (1-based).</summary>
    Private Function Linha(tamanho As Integer, ParamArray campos() As Object) As String
        ' Starts from a line of spaces of the given length. Each (position, value) pair overwrites
        ' Len(value) characters from that 1-based column, so the length never changes; a field
        ' running past the end makes StringBuilder.Remove throw. Example: Linha(240, 8, "3") gives
        ' 240 characters with 3 in column 8.
        Dim texto As New Text.StringBuilder(New String(" "c, tamanho))
        For i As Integer = 0 To campos.Length - 1 Step 2
            texto.Remove(campos(i) - 1, Len(campos(i + 1))).Insert(campos(i) - 1, campos(i + 1))
        Next
        Return texto.ToString()
    End Function

    ''' <summary>
    ''' A linha digitável traz os dígitos do código de barras; os campos 1 a 3 terminam no seu DV
    ''' módulo 10 e o 5º dígito do código de barras é o DV módulo 11 dos outros 43.
    ''' </summary>
    Private Sub ConferirCodigoBarras(codigoBarras As String, linhaDigitavel As String)
        ' With dots and spaces removed, the first 32 digits are three fields of 10, 11 and 11,
        ' each ending in its own check digit. Digits 33–47 are then copied to the barcode as they
        ' are.
        Dim l As String = linhaDigitavel.Replace(".", "").Replace(" ", "")
        Assert.Equal(44, codigoBarras.Length)
        ' Rebuilds the barcode from three parts. First come digits 1–4, then digits 33–47, then
        ' the three fields without their check digits (5 + 10 + 10).
        Assert.Equal(codigoBarras, Left(l, 4) & Mid(l, 33, 15) & Mid(l, 5, 5) & Mid(l, 11, 10) & Mid(l, 22, 10))
        For Each campo As String In {Left(l, 10), Mid(l, 11, 11), Mid(l, 22, 11)}
            Dim soma As Integer = 0
            ' Module 10: walking left from the digit before the check digit, weights alternate 2,
            ' 1, 2… A product above 9 counts minus 9. The check digit is what brings the sum up to
            ' a multiple of 10, or 0 if it already is one.
            For i As Integer = 0 To campo.Length - 2
                Dim produto As Integer = Val(campo(campo.Length - 2 - i)) * If(i Mod 2 = 0, 2, 1)
                soma += If(produto > 9, produto - 9, produto)
            Next
            Assert.Equal((10 - soma Mod 10) Mod 10, Val(Right(campo, 1)))
        Next
        ' Module 11 over the other 43 digits: weights 2 to 9 repeat from the right, and a result
        ' of 10 or 11 becomes 1. Example: a total of 100 gives 100 mod 11 = 1 and 11 - 1 = 10, so
        ' the digit is 1.
        Dim semDv As String = Left(codigoBarras, 4) & Mid(codigoBarras, 6)
        Dim total As Integer = 0
        For i As Integer = 0 To 42
            total += Val(semDv(42 - i)) * (2 + i Mod 8)
        Next
        Dim dv As Integer = 11 - total Mod 11
        Assert.Equal(If(dv > 9, 1, dv), Val(Mid(codigoBarras, 5, 1)))
    End Sub

End Class
