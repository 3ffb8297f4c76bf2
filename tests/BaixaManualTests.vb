''' <summary>
''' Faturas → Baixas → Manual (frmBaixaManual, por BaixarParcela) e o estorno em
''' Faturas → Cancelamentos → Baixas (frmcancelamentoBaixa).
''' </summary>
Public Class BaixaManualTests

    ' Fatura 1 do cliente 1234 (sem retenção) e fatura 2 do cliente 5678 (retenção 5,85 %), cada uma
    ' com a parcela 1 de 1.000,00 em aberto; duas contas bancárias, a segunda é a padrão.
    Private Function AbrirFatura(ByVal idFatura As Integer) As frmBaixaManual
        ' Starts from PrepararBanco and then inserts everything a test sees: one concession
        ' holding the four withholding accounts, two clients, two banks and the two faturas with
        ' their open parcel.
        PrepararBanco()
        ExecutarSql("INSERT INTO concessoes (id, conta_arrec_deb_cofins, conta_arrec_deb_csll, conta_arrec_deb_irrf, conta_arrec_deb_pis) VALUES (1, '2.1.1', '2.1.2', '2.1.3', '2.1.4')")
        ExecutarSql("INSERT INTO clientes (codigo_ons, razao_social, aliquota_retencao) VALUES (1234, 'Distribuidora A', 0), (5678, 'Distribuidora B', 5.85)")
        ExecutarSql("INSERT INTO bancos (numero, nome, conta_contabil, conta_padrao) VALUES ('001', 'Banco do Brasil', '1.1.2.01', 0), ('341', 'Itaú', '1.1.2.02', 1)")
        ExecutarSql("INSERT INTO faturas (id_fatura, id_concessao, codigo_ons, tipo_fatura) VALUES (1, 1, 1234, 'cct'), (2, 1, 5678, 'cct')")
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, valor_parcela, data_vencimento) VALUES (1, 1, 1000, '2024-04-15'), (2, 1, 1000, '2024-04-15')")
        ' Show comes before LocalizarFatura, so the form is loaded when the fatura is looked up.
        ' Once the only parcel is selected, the tests expect txtValorPago and txtValorRetido to be
        ' filled already, e.g. 58,50 for fatura 2, which is 5,85 % of 1.000,00.
        Dim frm As New frmBaixaManual
        frm.Show()
        frm.LocalizarFatura(idFatura)
        frm.lvParcelas.Items(0).Selected = True
        ' Payment date is five days after the 15/04/2024 due date. BaixaIntegral expects it stored
        ' as data_pagamento.
        frm.dtpDataPagamento.Value = #4/20/2024#
        Return frm
    End Function

    <Fact>
    Public Sub BaixaIntegral()
        Dim frm = AbrirFatura(1)
        Assert.Equal({"1.000,00", "0,00"}, {frm.txtValorPago.Text, frm.txtValorRetido.Text})
        ' ResponderMensagens returns the texts of the message boxes raised during the click, in
        ' order. The second text shows that the form reloads the fatura after the baixa and finds
        ' nothing left open.
        Dim msgs = ResponderMensagens(Sub() frm.btBaixar.PerformClick())
        Assert.Equal({"Baixa realizada com sucesso!", "Não existem parcelas em aberto para a fatura informada!"}, msgs)
        ' A full payment leaves a single row, with no sub-parcela. valor_retido stays 0 because
        ' client 1234 has no retention, and conta_contabil is the account of bank 341, the one
        ' flagged conta_padrao.
        Dim p = ConsultarTabela("SELECT * FROM faturas_det WHERE id_fatura = 1").Rows
        Assert.Equal(1, p.Count)
        Assert.Equal({"1000,00", "0,00", "20/04/2024", "1.1.2.02", "Manual"},
                     {p(0)("valor_pago").ToString, p(0)("valor_retido").ToString, CDate(p(0)("data_pagamento")).ToString("dd/MM/yyyy"), p(0)("conta_contabil"), p(0)("metodo_baixa")})
        Assert.Equal(0L, ConsultarValor("SELECT COUNT(*) FROM faturas_impostos"))
        FecharJanelas()
    End Sub

    ' Pago 900,00 + retido 58,50 de 1.000,00: a diferença de 41,50 passa da tolerância (0,05) e vira
    ' a sub-parcela 2; os quatro impostos retidos vão com as contas da concessão. O estorno desfaz tudo.
    <Fact>
    Public Sub BaixaAMenorComRetencaoEEstorno()
        Dim frm = AbrirFatura(2)
        Assert.Equal("58,50", frm.txtValorRetido.Text)
        ' Only the paid value changes; the 58,50 retention is kept, leaving 1.000,00 - 900,00 -
        ' 58,50 = 41,50 open.
        frm.txtValorPago.Text = "900,00"
        Assert.Equal({"Baixa realizada com sucesso!"}, ResponderMensagens(Sub() frm.btBaixar.PerformClick()))
        ' After the baixa the list shows only the new sub-parcela 2 of parcel 01, holding the
        ' 41,50 remainder.
        Assert.Equal({"01", "2", "41,50"}, {frm.lvParcelas.Items(0).Text, frm.lvParcelas.Items(0).SubItems(1).Text, frm.lvParcelas.Items(0).SubItems(3).Text})
        Assert.Equal("1:1000.00:900.00:58.50|2:41.50:0.00:0.00", ConsultarValor("SELECT GROUP_CONCAT(id_sub_parcela, ':', valor_parcela, ':', valor_pago, ':', valor_retido ORDER BY id_sub_parcela SEPARATOR '|') FROM faturas_det WHERE id_fatura = 2"))
        ' The four taxes add up to the retained 58,50 (30,00 + 10,00 + 12,00 + 6,50). Each goes to
        ' the matching conta_arrec_deb_* column of concession 1.
        Assert.Equal("COFINS 30.00 2.1.1|CSLL 10.00 2.1.2|IRRF 12.00 2.1.3|PIS 6.50 2.1.4", ConsultarValor("SELECT GROUP_CONCAT(tipo, ' ', valor, ' ', conta_contabil ORDER BY tipo SEPARATOR '|') FROM faturas_impostos WHERE id_fatura = 2 AND id_parcela = 1"))
        FecharJanelas()

        ' The reversal is found through the client, and the Yes answers the confirmation asked
        ' before cancelling.
        Dim canc As New frmcancelamentoBaixa
        canc.Show()
        canc.LocalizarCliente(5678)
        canc.lvParcelas.Items(0).Selected = True
        canc.txtMotivo.Text = "Baixa lançada por engano"
        Dim msgs = ResponderMensagens(Sub() canc.btCancelar.PerformClick(), DialogResult.Yes)
        Assert.Equal("Baixa cancelada com sucesso!", msgs.Last())
        ' Only sub-parcela 1 is left, unpaid and with no metodo_baixa. So the reversal removed the
        ' 41,50 sub-parcela as well as the payment.
        Assert.Equal("1:0.00:", ConsultarValor("SELECT GROUP_CONCAT(id_sub_parcela, ':', valor_pago, ':', IFNULL(metodo_baixa, '')) FROM faturas_det WHERE id_fatura = 2"))
        Assert.Equal(0L, ConsultarValor("SELECT COUNT(*) FROM faturas_impostos"))
        Assert.Equal("P", ConsultarValor("SELECT flag_tipo FROM cancelamentos WHERE id_fatura = 2"))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub RecusaValorVazioEParcelaBloqueada()
        Dim frm = AbrirFatura(1)
        frm.txtValorPago.Text = ""
        Assert.Equal({"Por favor, informe o valor pago!"}, ResponderMensagens(Sub() frm.btBaixar.PerformClick()))
        frm.txtValorPago.Text = "1000"
        ' Export is flagged after the form has loaded, and the click still refuses, so the lock is
        ' checked at the moment of the baixa. In 01-1, 01 is the parcel and 1 the sub-parcela.
        ExecutarSql("UPDATE faturas_det SET data_exportacao_contabil = NOW() WHERE id_fatura = 1")
        Dim msgs = ResponderMensagens(Sub() frm.btBaixar.PerformClick())
        Assert.Contains("A parcela 01-1 já foi contabilizada.", msgs.Single())
        Assert.Equal(0L, ConsultarValor("SELECT COUNT(*) FROM faturas_det WHERE valor_pago > 0"))
        FecharJanelas()
    End Sub

End Class
