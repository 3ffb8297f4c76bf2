''' <summary>
''' Tests open the RM accounting and financial reversal windows, the table-cleanup window and the
''' main window against a freshly prepared database, press their buttons and answer message boxes
''' through ResponderMensagens. The reversal tests seed the same three exported invoices with
''' PrepararFaturasExportadas. They then use Exportadas to read back which ids still carry an export
''' date, which shows exactly which rows a reversal cleared. Windows are shown with a throwaway
''' owner form, and most tests end with FecharJanelas so later tests start with no open forms.
''' </summary>
Public Class IntegracaoTests

    ' Duas faturas exportadas na competência do mês passado, com uma parcela paga cada; a 2 é de outro mês.
    Private Sub PrepararFaturasExportadas()
        PrepararBanco()
        ' The competence is always the month before today, so the tests keep working whatever the
        ' current date is.
        Dim competencia As Date = Today.AddMonths(-1)
        ExecutarSql("INSERT INTO clientes (codigo_ons, sigla, razao_social) VALUES (10, 'CLI', 'Cliente')")
        For Each id As Integer In {1, 2, 3}
            Dim mes As Date = If(id = 2, competencia.AddMonths(-1), competencia)
            ' Every invoice starts with both export dates set to NOW(), so any id that later
            ' disappears from Exportadas was cleared by a reversal. Invoice 2 falls outside the
            ' billing competence, which is why the billing views list only two entries.
            ExecutarSql("INSERT INTO faturas (id_fatura, codigo_ons, tipo_fatura, mes_fatura, ano_fatura, data_emissao, valor_total, data_exportacao_contabil, data_exportacao_financeiro) VALUES (?, 10, 'AVC', ?, ?, ?, 100, NOW(), NOW())", id, mes.Month, mes.Year, Today)
            ' Every invoice gets one paid parcel dated today, so the receipt (arrecadação) view
            ' lists all three invoices, including invoice 2 from the earlier month.
            ExecutarSql("INSERT INTO faturas_det (id_fatura, id_parcela, id_sub_parcela, valor_parcela, valor_pago, data_pagamento, data_criacao, data_exportacao_contabil, data_exportacao_financeiro) VALUES (?, 1, 1, 100, 100, ?, ?, NOW(), NOW())", id, Today, Today)
        Next
    End Sub

    Private Function Exportadas(ByVal tabela As String, ByVal coluna As String) As String
        ' Table and column are spliced into the SQL text, so they must be real names. The result
        ' is ordered, for example "2,3", so it compares as a plain string.
        Return String.Join(",", ConsultarTabela("SELECT id_fatura FROM " & tabela & " WHERE " & coluna & " IS NOT NULL ORDER BY id_fatura").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Function

    <Fact>
    Public Sub EstornoContabilRmDoFaturamentoEDoRecebimento()
        PrepararFaturasExportadas()
        Dim frm As New frmIntegracaoContabilidadeRmEstorno
        ResponderMensagens(Sub() frm.Show(New Form))
        ResponderMensagens(Sub() frm.btAnalisar.PerformClick())
        ' Only invoices 1 and 3 are in last month's billing. Unchecking the second entry leaves
        ' invoice 1 to be reversed, which is why "2,3" stay exported afterwards.
        Assert.Equal(2, frm.listLanctos.Items.Count)
        frm.listLanctos.Items(1).Checked = False
        Assert.Equal({"Estorno concluído com sucesso!"}, ResponderMensagens(Sub() frm.btEstornar.PerformClick()))
        Assert.Equal("2,3", Exportadas("faturas", "data_exportacao_contabil"))
        ' A billing reversal leaves the parcel rows and the financial column untouched.
        Assert.Equal("1,2,3", Exportadas("faturas_det", "data_exportacao_contabil"))

        frm.rbArrecadacao.Checked = True
        ResponderMensagens(Sub() frm.btAnalisar.PerformClick())
        ' In receipt mode all three parcels are listed. Unchecking the first keeps invoice 1, so
        ' only "1" keeps its accounting date in faturas_det.
        Assert.Equal(3, frm.listLanctos.Items.Count)
        frm.listLanctos.Items(0).Checked = False
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        Assert.Equal("1", Exportadas("faturas_det", "data_exportacao_contabil"))
        Assert.Equal("1,2,3", Exportadas("faturas", "data_exportacao_financeiro"))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub EstornoFinanceiroRmDoFaturamentoEDoRecebimento()
        PrepararFaturasExportadas()
        Dim frm As New frmIntegracaoFinanceiroRmEstorno
        ResponderMensagens(Sub() frm.Show(New Form))
        ResponderMensagens(Sub() frm.btAnalisar.PerformClick())
        frm.listLanctos.Items(0).Checked = False
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        ' The same trace for the financial side: unchecking entry 0 keeps invoice 1 and reverses
        ' 3, so "1,2" remain.
        Assert.Equal("1,2", Exportadas("faturas", "data_exportacao_financeiro"))

        frm.rbArrecadacao.Checked = True
        ResponderMensagens(Sub() frm.btAnalisar.PerformClick())
        frm.listLanctos.Items(2).Checked = False
        ResponderMensagens(Sub() frm.btEstornar.PerformClick())
        ' Unchecking the third receipt entry keeps only invoice 3 exported; the accounting column
        ' of faturas_det stays "1,2,3".
        Assert.Equal("3", Exportadas("faturas_det", "data_exportacao_financeiro"))
        Assert.Equal("1,2,3", Exportadas("faturas_det", "data_exportacao_contabil"))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub EstornoComOPrimeiroContratoListaSoAsFaturasDele()
        PrepararFaturasExportadas()
        ExecutarSql("INSERT INTO concessoes (id, contrato) VALUES (1, '001/2001'), (2, '002/2002')")
        ' Invoice 1 belongs to contract 1 and invoices 2 and 3 to contract 2.
        ExecutarSql("UPDATE faturas SET id_concessao = IF(id_fatura = 1, 1, 2)")
        Dim contabil As New frmIntegracaoContabilidadeRmEstorno
        ResponderMensagens(Sub() contabil.Show(New Form))
        ' With index 1 one entry is expected: of last month's invoices (1 and 3), only invoice 1
        ' has contract 1.
        contabil.cbContratoConcessao.SelectedIndex = 1
        ResponderMensagens(Sub() contabil.btAnalisar.PerformClick())
        Assert.Equal(1, contabil.listLanctos.Items.Count)
        Dim financeiro As New frmIntegracaoFinanceiroRmEstorno
        ResponderMensagens(Sub() financeiro.Show(New Form))
        financeiro.cbContratoConcessao.SelectedIndex = 1
        ResponderMensagens(Sub() financeiro.btAnalisar.PerformClick())
        Assert.Equal(1, financeiro.listLanctos.Items.Count)
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub LimparTabelasApagaSoAsMarcadas()
        PrepararFaturasExportadas()
        ' A client row in the main Prefixo schema shows that unmarked tables of the main database
        ' survive.
        ExecutarSql("INSERT INTO `" & Prefixo & "`.clientes (codigo_ons, razao_social) VALUES (10, 'Cliente')")
        Dim frm As New frmManutencaoLimparTabelas
        frm.Show(New Form)
        Assert.Equal({"Nada a fazer!"}, ResponderMensagens(Sub()
                                                               ' With both delete and optimise off, the run reports
                                                               ' that there is nothing to do and changes nothing.
                                                               frm.chkExcluir.Checked = False : frm.chkOtimizar.Checked = False
                                                               frm.btExecutar.PerformClick()
                                                           End Sub))
        For i As Integer = 0 To frm.listTabelas.Items.Count - 1
            ' Exactly one table is checked in each list: faturas_det in the company database and
            ' usuarios in the main one.
            frm.listTabelas.SetItemChecked(i, CStr(frm.listTabelas.Items(i)) = "faturas_det")
        Next
        For i As Integer = 0 To frm.listTabelasPrincipal.Items.Count - 1
            frm.listTabelasPrincipal.SetItemChecked(i, CStr(frm.listTabelasPrincipal.Items(i)) = "usuarios")
        Next
        frm.chkExcluir.Checked = True
        Assert.Equal({"Manutenção concluída!"}, ResponderMensagens(Sub() frm.btExecutar.PerformClick()))
        Assert.Equal(0L, ConsultarValor("SELECT COUNT(*) FROM faturas_det"))
        Assert.Equal(3L, ConsultarValor("SELECT COUNT(*) FROM faturas"))
        ' Only the checked tables are emptied; faturas and the main clientes keep their rows.
        Assert.Equal(0L, ConsultarValor("SELECT COUNT(*) FROM `" & Prefixo & "`.usuarios"))
        Assert.Equal(1L, ConsultarValor("SELECT COUNT(*) FROM `" & Prefixo & "`.clientes"))
        FecharJanelas()
    End Sub

    <Fact>
    Public Sub FecharAJanelaPrincipalRegistraASaida()
        PrepararBanco()
        Dim frm As New frmPrincipal
        ' Showing the main window is expected to write the entry record and closing it the exit
        ' record, both under the login 'usuario'.
        ResponderMensagens(Sub() frm.Show())
        frm.Close()
        Assert.Equal({"Entrou no sistema.", "Saiu do sistema."}, ConsultarTabela("SELECT descricao FROM rastreamento WHERE login_usuario = 'usuario'").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

End Class
