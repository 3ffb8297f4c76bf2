''' <summary>
''' Tests the invoice cancellation and payment-reversal forms on one seeded AVC invoice of 1000,
''' split into two installments of 500. PrepararFatura builds that state. Each test then marks
''' installments as paid or exported to accounting to see which of these block the operation. The
''' rows left in cancelamentos, faturas_det, faturas_impostos and boletos are checked afterwards.
''' The expected messages show the invoice number padded to six digits and installment numbers
''' padded to two.
''' </summary>
Public Class CancelamentosTests

    ''' <summary>
    ''' Invoice 1 belongs to client 4001, with installment 1 due 15 March and installment 2 due 25
    ''' March, both unpaid. Every test here starts from this state.
    ''' </summary>
    Private Sub PrepararFatura()
        PrepararBanco()
        ExecutarSql("INSERT INTO clientes SET codigo_ons = 4001, razao_social = 'Usuária Teste S.A.'")
        ExecutarSql("INSERT INTO faturas SET id_concessao = 1, codigo_ons = 4001, tipo_fatura = 'avc', mes_fatura = 2, ano_fatura = 2024, data_emissao = '2024-02-20', avc_data = '2024-02-20', qtde_parcelas = 2, valor_total = 1000")
        ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, id_sub_parcela, valor_parcela, data_vencimento) VALUES (1, 1, 1, 500, '2024-03-15'), (1, 2, 1, 500, '2024-03-25')")
    End Sub

    <Fact>
    Public Sub CancelarFatura()
        PrepararFatura()
        Dim frm As New frmCancelamentoFatura
        frm.Show()
        frm.txtIdFatura.Text = "1"
        Teclar(frm.txtIdFatura, Keys.Enter)
        ' Enter loads the invoice; the total of 1000 is shown as 1.000,00.
        Assert.Equal({"Usuária Teste S.A.", "1.000,00"}, {frm.txtNomeCliente.Text, frm.txtValorTotal.Text})
        ' OK and Yes answer the boxes in turn: OK for the missing-motive warning and Yes for the
        ' confirmation of the second click.
        Dim msgs = ResponderMensagens(Sub()
                                          frm.btCancelar.PerformClick()
                                          frm.txtMotivo.Text = "Emitida em duplicidade" : frm.btCancelar.PerformClick()
                                      End Sub, DialogResult.OK, DialogResult.Yes)
        Assert.Equal({"Por favor, informe o motivo do cancelamento da fatura!", "Tem certeza de que deseja cancelar a fatura 000001?" & vbCrLf & vbCrLf & "Esta operação não possui retorno.", "Fatura cancelada com sucesso!"}, msgs)
        ' The cancellation row keeps type F, the client, the invoice value and the motive, and the
        ' invoice is flagged S.
        Assert.Equal("F 4001 1000.00 Emitida em duplicidade S", ConsultarValor("SELECT CONCAT(flag_tipo, ' ', c.codigo_ons, ' ', valor_fatura, ' ', motivo, ' ', flag_cancelada) FROM cancelamentos c JOIN faturas USING (id_fatura)"))
        ' Reloading the now cancelled invoice gives the blocking message; the cancelled box is
        ' ticked and the Cancel button stays off.
        msgs = ResponderMensagens(Sub() Teclar(frm.txtIdFatura, Keys.Enter))
        Assert.Equal({"A fatura informada possui bloqueios e não pode ser cancelada!"}, msgs)
        Assert.True(frm.chkCancelada.Checked And Not frm.btCancelar.Enabled)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub ParcelaPosteriorPagaOuContabilizadaBloqueiaOCancelamento()
        PrepararFatura()
        Dim frm As New frmCancelamentoFatura
        frm.Show()
        frm.txtIdFatura.Text = "1"
        ' Either a payment or an export to accounting on the later installment 2 blocks the whole
        ' invoice. The second update sets valor_pago back to 0, so only the export is left to
        ' cause the block.
        For Each marca As String In {"valor_pago = 500", "valor_pago = 0, data_exportacao_contabil = NOW()"}
            ExecutarSql("UPDATE faturas_det SET " & marca & " WHERE id_parcela = 2")
            Assert.Equal({"A fatura informada possui bloqueios e não pode ser cancelada!"}, ResponderMensagens(Sub() Teclar(frm.txtIdFatura, Keys.Enter)))
            Assert.True(frm.chkParcelasBloqueadas.Checked And Not frm.btCancelar.Enabled)
        Next
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub CancelarBaixa()
        PrepararFatura()
        ' Both installments are paid 500 with 5 withheld, but only installment 1 is marked as
        ' exported to accounting.
        ExecutarSql("UPDATE faturas_det SET valor_pago = 500, valor_retido = 5, data_pagamento = '2024-03-15', metodo_baixa = 'Manual', data_exportacao_contabil = IF(id_parcela = 1, NOW(), NULL)")
        ' Adds an unpaid sub-installment 2 of value 10 under installment 2.
        ExecutarSql("INSERT INTO faturas_det SET id_fatura = 1, id_parcela = 2, id_sub_parcela = 2, valor_parcela = 10, data_vencimento = '2024-03-25'")
        ExecutarSql("INSERT INTO faturas_impostos (id_fatura, id_parcela, tipo, valor) VALUES (1, 2, 'IRRF', 5)")
        ExecutarSql("INSERT INTO boletos SET id_fatura = 1, id_parcela = 2, status = 'Liquidado'")
        Dim frm As New frmcancelamentoBaixa
        frm.Show()
        ' Each call reloads the client's installments, selects row intItem and clicks Cancel
        ' twice, first with no motive and then with one.
        Dim Cancelar = Function(intItem As Integer) ResponderMensagens(Sub()
                                                                             frm.txtCodigoCliente.Text = "4001" : Teclar(frm.txtCodigoCliente, Keys.Enter)
                                                                             frm.lvParcelas.Items(intItem).Selected = True
                                                                             frm.btCancelar.PerformClick()
                                                                             frm.txtMotivo.Text = "Pagamento estornado" : frm.btCancelar.PerformClick()
                                                                         End Sub, DialogResult.OK, DialogResult.Yes)
        ' Row 0 is installment 1: the confirmation is shown, but the reversal is then refused
        ' because its sub-installment 1 was exported to accounting.
        Assert.Equal({"Por favor, informe o motivo do cancelamento da baixa!", "Tem certeza de que deseja cancelar a baixa da parcela 01 da fatura 000001?",
                      "Parcela não pode ser cancelada por motivo da parcela Nº1 Sub-Parcela Nº 1 já estar Contabilizada!"}, Cancelar(0))
        Assert.Equal("Baixa cancelada com sucesso!", Cancelar(1).Last)
        ' Only two rows remain. Installment 1 is unchanged, installment 2 is unpaid with no date,
        ' and the extra sub-installment row is gone.
        Assert.Equal("1 500.00 2024-03-15,2 0.00 -", ConsultarValor("SELECT GROUP_CONCAT(id_parcela, ' ', valor_pago, ' ', IFNULL(data_pagamento, '-') ORDER BY id_parcela) FROM faturas_det"))
        ' The IRRF withholding row is deleted and the boleto goes from Liquidado back to Aprovado.
        ' A P-type cancellation for installment 2 is recorded.
        Assert.Equal("0 Aprovado P 2 Pagamento estornado", ConsultarValor("SELECT CONCAT((SELECT COUNT(*) FROM faturas_impostos), ' ', status, ' ', flag_tipo, ' ', c.id_parcela, ' ', motivo) FROM boletos, cancelamentos c"))
        ' O registro guarda a data do pagamento da parcela, não a do filtro.
        Assert.Equal("2024-03-15", ConsultarValor("SELECT CONCAT(data_pagamento) FROM cancelamentos"))
        FecharJanelas()
    End Sub

End Class
