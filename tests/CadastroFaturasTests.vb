Imports System.Reflection

Friend Module ApoioJanelas

    ''' <summary>Tecla sobre um controle como o usuário a daria (o evento KeyDown do próprio controle).</summary>
    Public Sub Teclar(ByVal controle As Control, ByVal tecla As Keys)
        ' OnKeyDown is protected, so it is called through reflection. This raises the control's
        ' KeyDown handlers directly, without focus or a message loop.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {New KeyEventArgs(tecla)})
    End Sub

    ''' <summary>Na janela de pesquisa aberta, busca o critério e devolve a grade (Enter escolhe a primeira linha).</summary>
    Public Function Pesquisar(ByVal criterio As String, Optional ByVal escolher As Boolean = True) As DataGridView
        ' Single fails the test if no search window, or more than one, is open.
        Dim pesquisa As frmPesquisaSimples = Application.OpenForms.OfType(Of frmPesquisaSimples)().Single()
        pesquisa.txtCriterios.Text = criterio
        pesquisa.btPesquisar.PerformClick()
        ' Controls.Find with searchAllChildren True also looks inside nested containers. The grid
        ' must be the only control with that name.
        Dim grade As DataGridView = pesquisa.Controls.Find("DataGridView1", True).Single()
        ' Pass escolher False to read the results and leave the search window open, as
        ' LocalizarParcelasSomenteLeitura does.
        If escolher Then Teclar(grade, Keys.Enter)
        Return grade
    End Function

End Module

Public Class CadastroFaturasTests

    ''' <summary>
    ''' Creates fatura 1 of concession 1 for client 4001, competência 02/2024, with one open parcel
    ''' of 1.000,00 due 10/03/2024. The faturas the tests create therefore get id 2.
    ''' </summary>
    Private Sub PrepararFatura()
        PrepararBanco()
        ExecutarSql("INSERT INTO concessoes SET contrato = '012/2001', codigo_ons = 9001, descricao = 'LT'")
        ExecutarSql("INSERT INTO clientes SET codigo_ons = 4001, razao_social = 'Usuária Teste S.A.'")
        ExecutarSql("INSERT INTO faturas SET id_concessao = 1, codigo_ons = 4001, tipo_fatura = 'avc', mes_fatura = 2, ano_fatura = 2024, data_emissao = '2024-02-20', valor_total = 1000")
        ExecutarSql("INSERT INTO faturas_det SET id_fatura = 1, id_parcela = 1, valor_parcela = 1000, data_vencimento = '2024-03-10'")
    End Sub

    <Fact>
    Public Sub AvulsaCctCalcularSalvarELocalizar()
        PrepararFatura()
        ' These rates are for 03/2024, the competência chosen below, which is what lets PIS/COFINS
        ' be computed.
        ExecutarSql("INSERT INTO aliquotas_pis_cofins (mesano, tipo, aliquota) VALUES ('03/2024', 'PIS', 1.65), ('03/2024', 'COFINS', 7.6)")
        ExecutarSql("INSERT INTO mensagens_cct SET codigo_ons = 4001, mensagem = 'Encargo de conexão'")
        Dim frm As New frmCadastroFaturasAvulsasCct
        frm.Show(New Form) ' com dono, como o menu a abre: ao fechar, ela traz o dono à frente
        frm.btNova.PerformClick()
        frm.btPesqCliente.PerformClick()
        Pesquisar("teste")
        frm.dtpCompetencia.Value = #3/1/2024# : frm.rbTipoCct.Checked = True
        frm.txtValor.Text = "1.000,00" : frm.chkIncluirPisCofins.Checked = True
        ' With PIS 1,65 % and COFINS 7,6 % added on top, 1.000,00 becomes 1.000,00 / (1 - 0,0925)
        ' = 1.101,93. That total is shown as a single parcel due 25/04/2024.
        Assert.Equal("25/04/2024 1.101,93", frm.lvParcelas.Items(0).SubItems(2).Text & " " & frm.lvParcelas.Items(0).SubItems(3).Text)
        ' Unticking the single parcel splits the total into three parcels of 367,31 (3 × 367,31 =
        ' 1.101,93), due 15/04, 25/04 and 05/05/2024.
        frm.chkParcelaUnica.Checked = False
        Dim msgs = ResponderMensagens(Sub() frm.btSalvar.PerformClick())
        Assert.Equal({"Fatura gravada com sucesso!"}, msgs)
        Assert.Equal("1 4001 cct 18.18 83.75 1101.93 3", ConsultarValor("SELECT CONCAT(id_concessao, ' ', codigo_ons, ' ', tipo_fatura, ' ', valor_pis, ' ', valor_cofins, ' ', valor_total, ' ', qtde_parcelas) FROM faturas WHERE id_fatura = 2"))
        Assert.Equal("2024-04-15 367.31,2024-04-25 367.31,2024-05-05 367.31", ConsultarValor("SELECT GROUP_CONCAT(data_vencimento, ' ', valor_parcela ORDER BY id_parcela) FROM faturas_det WHERE id_fatura = 2"))
        ' The cct message registered for client 4001 is copied into the fatura's history.
        Assert.Equal("Encargo de conexão", ConsultarValor("SELECT historico FROM faturas_historico WHERE id_fatura = 2 AND tipo_fatura = 'cct'"))
        ' Parcel 1 is marked as paid outside the form, so the reload reports the block. The data
        ' is still shown, with the paid parcel marked (QUITADA), txtValor back at the 1.000,00
        ' base, and Salvar disabled.
        ExecutarSql("UPDATE faturas_det SET valor_pago = 367.31 WHERE id_fatura = 2 AND id_parcela = 1")
        frm.btNova.PerformClick()
        frm.txtIdFatura.Text = "2"
        msgs = ResponderMensagens(Sub() Teclar(frm.txtIdFatura, Keys.Enter))
        Assert.Equal({"A fatura especificada não pode sofrer alterações pelo(s) seguinte(s) motivo(s): " & vbCrLf & vbCrLf & " ● A parcela 01-1 já foi quitada." & vbNewLine}, msgs)
        Assert.Equal({"1.000,00", "Usuária Teste S.A.", "(QUITADA) 367,31"}, {frm.txtValor.Text, frm.txtRazaoSocial.Text, frm.lvParcelas.Items(0).SubItems(3).Text})
        Assert.False(frm.btSalvar.Enabled)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub JurosComIgpmSalvarELocalizar()
        PrepararFatura()
        Dim frm As New frmCadastroFaturasJuros
        frm.Show()
        frm.txtCodigoRef.Text = "1"
        ' Enter on the reference code loads fatura 1 and lists its open parcel.
        Teclar(frm.txtCodigoRef, Keys.Enter)
        Assert.Equal({"Parcela 01 / Sub-Parcela: 1 (Em aberto)", "Usuária Teste S.A.", "1.000,00"}, {frm.cbParcelas.Text, frm.txtRazaoSocial.Text, frm.txtValorParcelaRef.Text})
        frm.dtpDataVencimento.Value = #3/20/2024#
        ' For a new due date in March, the calculation needs the IGPM of 02/2024 and stops with a
        ' message while that index is missing.
        Dim msgs = ResponderMensagens(Sub() frm.btCalcular.PerformClick())
        Assert.Equal({"O índice de IGPM do período `02/2024` não está cadastrado!"}, msgs)
        ExecutarSql("INSERT INTO igpm SET mesano = '02/2024', indice = 3.1")
        msgs = ResponderMensagens(Sub()
                                      frm.btCalcular.PerformClick()
                                      frm.btSalvar.PerformClick()
                                  End Sub)
        Assert.Equal({"Fatura gravada com sucesso!"}, msgs)
        ' 1000 corrigido por 1,031^(10/31), multa de 2 % e juros de 1 % a.m. por 10 dias.
        Assert.Equal({"9,90", "20,20", "3,36", "33,45"}, {frm.txtValorCorrecao.Text, frm.txtValorMulta.Text, frm.txtValorJuros.Text, frm.txtValor.Text})
        ' The juros fatura gets id 2 and points to fatura 1, parcel 1. It has a single parcel
        ' holding the whole total, due on the chosen date.
        Assert.Equal("juros 33.45 1 1 33.45 2024-03-20", ConsultarValor("SELECT CONCAT(tipo_fatura, ' ', valor_total, ' ', juros_id_fatura_ref, ' ', juros_id_parcela_ref, ' ', valor_parcela, ' ', data_vencimento) FROM faturas f JOIN faturas_det p USING (id_fatura) WHERE id_fatura = 2"))
        frm.btNovo.PerformClick()
        frm.btLocalizar.PerformClick()
        Pesquisar("juros")
        Assert.Equal({"33,45", "1", "Parcela 01 / Sub-Parcela: 1 (Em aberto)"}, {frm.txtValor.Text, frm.txtCodigoRef.Text, frm.cbParcelas.Text})
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub LocalizarParcelasSomenteLeitura()
        PrepararFatura()
        Dim principal As New frmPrincipal
        principal.MenuFaturasLocalizarParcelas.PerformClick()
        ' The menu opens the search without the main form being shown. The criterion "teste
        ' 02/2024" finds the single parcel of fatura 1.
        Dim grade = Pesquisar("teste 02/2024", False)
        ' Only columns 0, 1, 6, 8 and 17 are checked: the fatura padded to six digits, the parcel
        ' padded to two, the client name, the value, and column 17.
        Assert.Equal({"000001", "01", "Usuária Teste S.A.", "1.000,00", "Não"}, {0, 1, 6, 8, 17}.Select(Function(i) grade.Rows(0).Cells(i).Value.ToString))
        Assert.Equal(1, grade.RowCount)
        ' Uma busca sem resultado não deixa a anterior na grade.
        grade = Pesquisar("zeta", False)
        Assert.Equal(0, grade.RowCount)
        Assert.Equal("0 registro(s) encontrado(s).", Application.OpenForms.OfType(Of frmPesquisaSimples)().Single().labelQtdeRegistros.Text)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub MotivosDeFaturaBloqueadaEPisCofins()
        PrepararFatura()
        ' An empty string means nothing blocks the fatura. Each reason adds one line starting with
        ' " ● " and ending in vbNewLine, with fatura reasons listed before parcel reasons.
        Assert.Equal("", IsFaturaBloqueada(1))
        ExecutarSql("UPDATE faturas SET data_exportacao_contabil = NOW(), flag_cancelada = 'S'")
        ExecutarSql("UPDATE faturas_det SET valor_pago = 1, data_exportacao_contabil = NOW()")
        Assert.Equal(" ● A fatura já foi contabilizada." & vbNewLine & " ● A fatura já está Cancelada." & vbNewLine &
                     " ● A parcela 01-1 já foi quitada." & vbNewLine & " ● A parcela 01-1 já foi contabilizada." & vbNewLine, IsFaturaBloqueada(1))
        ' PIS e COFINS por dentro: somados à base, dão a base / (1 - 9,25 %).
        Assert.Equal(18.18, GetPisCofins(1000, 1.65, 7.6, "PIS"), 2)
        Assert.Equal(83.75, GetPisCofins(1000, 1.65, 7.6, "COFINS"), 2)
    End Sub

End Class
