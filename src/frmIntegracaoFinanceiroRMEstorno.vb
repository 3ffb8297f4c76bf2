Public Class frmIntegracaoFinanceiroRmEstorno

    ''' <summary>
    ''' Set while Analise fills the list, so that ticking every new row does not also change the
    ''' running total in listLanctos_ItemCheck.
    ''' </summary>
    Private IsAnalisando As Boolean = False ' Quando TRUE, não processa o evento ItemCheck do ListView

    Private anoAtual As Integer = Now.Year, anoAnterior As Integer = Now.Year
    Private mesAtual As Integer = Now.Month, mesAnterior As Integer = Now.Month

    ''' <summary>
    ''' With ShowUpDown and the "MM/yyyy" format, stepping the month only changes the month. Any
    ''' change from month 12 to 1 is taken as moving forward a year, and from 1 to 12 as moving
    ''' back. For example, 12/2023 stepped up shows 01/2023 and is corrected to 01/2024.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged(sender As Object, e As EventArgs) Handles dtpCompetencia.ValueChanged
        mesAnterior = mesAtual
        mesAtual = dtpCompetencia.Value.Month

        anoAnterior = anoAtual
        anoAtual = dtpCompetencia.Value.Year

        If (dtpCompetencia.Value.Month = 1 And mesAnterior = 12) Then
            ' Setting Value raises this handler again. In that nested call the previous month is
            ' already 1, so neither branch fires again.
            dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)
        ElseIf (dtpCompetencia.Value.Month = 12 And mesAnterior = 1) Then
            dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)
        End If
    End Sub

#Region "EVENTOS DO FORMULÁRIO"

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         frmContabilizacaoEstorno_FormClosed
    ' DESCRIÇÃO:        Esvaziar o objeto do formulário e trazer o formulário PAI para frente
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  21/03/2012
    ' DATA DE AJUSTE:   23/01/2013
    ' ------------------------------------------------------------------------------------------------------
    Private Sub frmContabilizacaoEstorno_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Traz a janela PAI principal para frente
        Me.Owner.BringToFront()

        Me.Dispose()
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         rbFaturamento_CheckedChanged
    ' DESCRIÇÃO:        Alterna os dois grupos de datas
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  02/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub rbFaturamento_CheckedChanged(sender As Object, e As EventArgs) Handles rbFaturamento.CheckedChanged
        If (Me.rbFaturamento.Checked) Then
            Me.dtpCompetencia.Enabled = True
            Me.dtpCompetencia.Visible = True

            Me.dtInicial.Enabled = False
            Me.dtInicial.Visible = False

            Me.dtFinal.Enabled = False
            Me.dtFinal.Visible = False

            Me.lblAteh.Visible = False

            ' Clearing the list here means the rows on screen always belong to the selected type.
            ' Estornar relies on this to choose which table to update.
            LimparCampos()
        End If
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         rbArrecadacao_CheckedChanged
    ' DESCRIÇÃO:        Alterna os dois grupos de datas
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  02/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub rbArrecadacao_CheckedChanged(sender As Object, e As EventArgs) Handles rbArrecadacao.CheckedChanged
        If (Me.rbArrecadacao.Checked) Then
            Me.dtpCompetencia.Enabled = False
            Me.dtpCompetencia.Visible = False

            Me.dtInicial.Enabled = True
            Me.dtInicial.Visible = True

            Me.dtFinal.Enabled = True
            Me.dtFinal.Visible = True

            Me.lblAteh.Visible = True

            ' Same reset as in rbFaturamento_CheckedChanged, so rows fetched by one query are
            ' never reversed with the other query's UPDATE.
            LimparCampos()
        End If
    End Sub

#End Region

#Region "EXECUÇÃO"

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         btAnalisar_Click
    ' DESCRIÇÃO:        Desencadeia o processo de análise
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  21/03/2013
    ' DATA DE AJUSTE:   11/04/2013
    ' ------------------------------------------------------------------------------------------------------
    Private Sub btAnalisar_Click(sender As Object, e As EventArgs) Handles btAnalisar.Click
        ' Analise ticks every row and then computes the total once with SomaTotal, so per-row
        ' updates are switched off until it returns.
        IsAnalisando = True

        Analise()
        
        IsAnalisando = False
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         Analise
    ' DESCRIÇÃO:        Busca os lançamentos confome o tipo de análise selecionado
    ' PARÂMETROS:       
    ' DATA DE CRIAÇÃO:  21/03/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub Analise()
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim vFrmAguarde As frmAguarde
        Dim vConsulta As String

        Me.listLanctos.Items.Clear()
        Me.txtValorTotal.Text = "0,00"
        vFrmAguarde = New frmAguarde
        vFrmAguarde.Show(Me)

        If (Me.rbFaturamento.Checked) Then
            ' data_criacao is also returned as data_pagamento so both queries expose the same
            ' column names. Billing filters on the invoice's export mark, matching the UPDATE on
            ' faturas in Estornar.
            strSQL = "SELECT `c`.`sigla`, `f`.`codigo_ons`, `p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela`, `p`.`data_criacao`, `p`.`valor_parcela`, `p`.`data_criacao` AS `data_pagamento`, `f`.`tipo_fatura` "
            strSQL &= "FROM " & strTabelaClientes & " `c`, `faturas` `f`, `faturas_det` `p` "
            strSQL &= "WHERE `c`.`codigo_ons` = `f`.`codigo_ons` "
            strSQL &= "AND `f`.`id_fatura` = `p`.`id_fatura` "
            strSQL &= "AND `f`.`mes_fatura` = " & Me.dtpCompetencia.Value.Month & " "
            strSQL &= "AND `f`.`ano_fatura` = " & Me.dtpCompetencia.Value.Year & " "
            strSQL &= "AND `f`.`flag_cancelada` = 'N' "
            strSQL &= "AND `f`.`data_exportacao_financeiro` IS NOT NULL "

            ' Only indices above 0 filter by a concession; entry 0 (TODAS) leaves the query
            ' unfiltered. The id comes from txtCodigoConcessao, filled by GetDadosConcessao, and
            ' is inserted without quotes, so it must be numeric.
            If (Me.cbContratoConcessao.SelectedIndex > 0) Then
                strSQL &= "AND `id_concessao` = " & Me.txtCodigoConcessao.Text & " "
            End If

            strSQL &= "ORDER BY `p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela` "
        Else
            ' Collection filters on each installment's own export mark, matching the UPDATE on
            ' faturas_det in Estornar.
            strSQL = "SELECT `c`.`sigla`, `f`.`codigo_ons`, `p`.`id_fatura`, `id_sub_parcela`, `id_parcela` ,`data_emissao`, `p`.`valor_parcela`, `p`.`data_pagamento`, `tipo_fatura` "
            strSQL &= "FROM " & strTabelaClientes & " `c`, `faturas` `f`, `faturas_det` `p` "
            strSQL &= "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
            strSQL &= "AND `c`.`codigo_ons` = `f`.`codigo_ons` "
            ' BETWEEN includes both ends. The "yyyy-MM-dd" format keeps the literal independent of
            ' the regional date format.
            strSQL &= "AND `p`.`data_pagamento` BETWEEN '" & Format(Me.dtInicial.Value, "yyyy-MM-dd") & "' AND '" & Format(Me.dtFinal.Value, "yyyy-MM-dd") & "' "
            strSQL &= "AND `p`.`data_exportacao_financeiro` IS NOT NULL "
            strSQL &= "AND `flag_cancelada` = 'N' "

            If (Me.cbContratoConcessao.SelectedIndex > 0) Then
                strSQL &= "AND `id_concessao` = " & Me.txtCodigoConcessao.Text & " "
            End If

            strSQL &= "ORDER BY `id_fatura`, `id_parcela`, `id_sub_parcela` "
        End If

        vConsulta = modDatabase.Consultar(strSQL, rst)

        If (vConsulta = "") Then
            ' Valores mínimo e máximo do ProgressBar
            pBar.Minimum = 0
            pBar.Maximum = rst.RecordCount - 1
            pBar.Value = pBar.Minimum
            pBar.Visible = True

            With rst
                While Not .EOF
                    ' Column positions are fixed: 0 client code, 1 acronym, 2 invoice, 3
                    ' installment, 4 sub-installment, 5 value. Estornar, SomaTotal and
                    ' listLanctos_ItemCheck read these indices.
                    Me.listLanctos.Items.Add(.Fields("codigo_ons").Value)
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).SubItems.Add(.Fields("sigla").Value)                          ' Código Cliente + Sigla
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).SubItems.Add(.Fields("id_fatura").Value)                      ' Código Fatura
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).SubItems.Add(.Fields("id_parcela").Value)                     ' Código Parcela
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).SubItems.Add(.Fields("id_sub_parcela").Value)                 ' Código Sub-Parcela
                    ' "Standard" gives two decimals with group separators, for example 1234.5
                    ' becomes "1.234,50" under a comma-decimal culture. CDbl later reads it back
                    ' under the same culture.
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).SubItems.Add(Format(.Fields("valor_parcela").Value, "Standard")) ' Valor
                    ' In billing mode the date column holds the creation date, so a dash is shown
                    ' instead.
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).SubItems.Add(IIf(Me.rbFaturamento.Checked, "-", .Fields("data_pagamento").Value))      ' Data da Parcela
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).SubItems.Add(UCase(.Fields("tipo_fatura").Value.ToString))      ' Tipo da Fatura
                    ' This raises ItemCheck, which IsAnalisando silences.
                    Me.listLanctos.Items.Item(Me.listLanctos.Items.Count - 1).Checked = True

                    ' Aplica o efeito zebrado
                    EfeitoZebradoListView(Me.listLanctos)

                    ' Incrementa o valor do ProgressBar
                    pBar.PerformStep()

                    ' PRÓXIMO REGISTRO
                    .MoveNext()

                    If (.AbsolutePosition Mod 10 = 0) Then
                        ' Evita congelar a aplicação
                        Application.DoEvents()
                    End If
                End While
            End With

            pBar.Visible = False
        End If

        If (rst.State <> ADODB.ObjectStateEnum.adStateClosed) Then rst.Close()

        ' Every row is ticked at this point, so the sum of all rows equals the sum of the ticked
        ' ones.
        Me.txtValorTotal.Text = Format(SomaTotal(), "Standard")

        ' Fecha w módulo auxiliar
        vFrmAguarde.Close()

        ' Reversal stays disabled when nothing was found, so Estornar never runs on an empty list.
        If (Me.listLanctos.Items.Count > 0) Then
            Me.btEstornar.Enabled = True
        ElseIf (vConsulta <> "" And vConsulta <> "-1") Then
            MsgBox("Ocorreu um erro ao pesquisar os lançamentos!" & vbNewLine & vbNewLine & vConsulta, MsgBoxStyle.Exclamation)
            Me.btEstornar.Enabled = False
        Else
            MsgBox("Não existem lançamentos no período informado!", MsgBoxStyle.Information)
            Me.btEstornar.Enabled = False
        End If
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         btEstornar_Click
    ' DESCRIÇÃO:        Desencadeia o processo de atualização do exports
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  21/03/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub btEstornar_Click(sender As Object, e As EventArgs) Handles btEstornar.Click
        Estornar()
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         Estornar
    ' DESCRIÇÃO:        Executa o estorno
    ' PARÂMETROS:       
    ' DATA DE CRIAÇÃO:  25/03/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub Estornar()
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim item As ListViewItem
        Dim vFrmAguarde As frmAguarde

        ' Valores mínimo e máximo do ProgressBar
        pBar.Minimum = 0
        ' One step per ticked row, so the bar fills exactly once.
        pBar.Maximum = Me.listLanctos.CheckedItems.Count
        pBar.Value = pBar.Minimum

        pBar.Visible = True

        vFrmAguarde = New frmAguarde
        vFrmAguarde.Show(Me)

        ' In billing mode the mark is cleared on the whole invoice. Ticking any one installment
        ' reverses every installment of that invoice, and repeated updates for the same invoice
        ' have no further effect.
        If (Me.rbFaturamento.Checked) Then
            ' Limpa o controle de exportação na fatura
            For Each item In Me.listLanctos.CheckedItems
                strSQL = "UPDATE `faturas` SET "
                strSQL &= "`data_exportacao_financeiro` = NULL "
                strSQL &= "WHERE `id_fatura` = " & item.SubItems(2).Text & " "

                Call modDatabase.Executar(strSQL, 0)

                ' Incrementa o valor do ProgressBar
                pBar.PerformStep()
            Next
        Else
            ' Limpa o controle de exportação nas parcelas
            For Each item In Me.listLanctos.CheckedItems
                strSQL = "UPDATE `faturas_det` SET "
                strSQL &= "`data_exportacao_financeiro` = NULL "
                strSQL &= "WHERE `id_fatura` = " & item.SubItems(2).Text & " "
                strSQL &= "AND `id_parcela` = " & item.SubItems(3).Text & " "
                strSQL &= "AND `id_sub_parcela` = " & item.SubItems(4).Text & " "

                Call modDatabase.Executar(strSQL, 0)

                ' Incrementa o valor do ProgressBar
                pBar.PerformStep()
            Next
        End If

        ' LimparCampos then empties the list and resets the dates, so a new analysis is needed
        ' before another reversal.
        pBar.Visible = False

        ' Fecha o módulo auxiliar
        vFrmAguarde.Close()

        ' Sucesso! Ao final de tudo envia a mensagem de OK
        MsgBox("Estorno concluído com sucesso!", MsgBoxStyle.Information)

        ' Limpar os campos
        LimparCampos()
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         btFechar_Click
    ' DESCRIÇÃO:        Fecha o formulário
    ' PARÂMETROS:       
    ' DATA DE CRIAÇÃO:  01/04/2013 às 09:37
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         LimparCampos
    ' DESCRIÇÃO:        Limpa os campos
    ' PARÂMETROS:       
    ' DATA DE CRIAÇÃO:  02/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub LimparCampos()
        ' Habilita a análise e desabilita o estorno
        Me.btAnalisar.Enabled = True
        Me.btEstornar.Enabled = False

        ' Now.Month - 1 can be 0, which DateSerial rolls back to December of the previous year.
        ' For example, in January 2024 it gives 01/12/2023.
        If (Me.rbFaturamento.Checked) Then
            ' Competência (Mês anterior)
            Me.dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)
        Else
            ' Datas
            Me.dtInicial.Value = DateSerial(Now.Year, Now.Month, 1)
            ' DaysInMonth gives the last day of the current month, for example 29 for February
            ' 2024.
            Me.dtFinal.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))
        End If

        ' Limpa os resultados e o total
        Me.listLanctos.Items.Clear()
        ' The literal uses a comma decimal separator, matching what Format "Standard" produces
        ' under the culture CDbl parses with.
        Me.txtValorTotal.Text = "0,00"
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         frmIntegracaoContabilidadeRmEstorno_KeyDown
    ' DESCRIÇÃO:        Tratar os eventos de teclado
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  31/01/2013 às 17:47
    ' DATA DE AJUSTE:   23/07/2013
    ' ------------------------------------------------------------------------------------------------------
    Private Sub frmIntegracaoContabilidadeRmEstorno_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.Control) Then
            Select Case e.KeyCode
            End Select
        Else
            ' KeyPreview is set on the form, so Escape reaches here before the focused control.
            ' Suppressing the key press stops that control from also handling it.
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.btFechar.PerformClick()
            End Select
        End If
    End Sub

#End Region

#Region "FUNÇÕES"

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         frmContabilizacaoEstorno_Load
    ' DESCRIÇÃO:        Configura o form
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  25/03/2013 às 09:31
    ' DATA DE AJUSTE:   22/06/2013
    ' ------------------------------------------------------------------------------------------------------
    Private Sub frmContabilizacaoEstorno_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()

        ' Same previous-month rule as in LimparCampos, including the January rollover to December.
        Me.dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)

        ' Limpa todos os campos do evento
        LimparCampos()

        ' Carregar o combo de contratos/concessões
        FillComboConcessoes(Me.cbContratoConcessao, True)
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         cbContratoConcessao_SelectedIndexChanged
    ' DESCRIÇÃO:        Busca os dados da concessão selecionada
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  11/04/2013
    ' DATA DE AJUSTE:   22/06/2013
    ' ------------------------------------------------------------------------------------------------------
    Private Sub cbContratoConcessao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbContratoConcessao.SelectedIndexChanged
        ' SelectedIndexChanged also fires with -1 when the selection is cleared, and there is no
        ' item to look up then.
        If (Me.cbContratoConcessao.SelectedIndex > -1) Then
            ' Obtém os dados da concessão selecionada
            GetDadosConcessao(Me.cbContratoConcessao.SelectedItem)
        End If
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         GetDadosConcessao
    ' DESCRIÇÃO:        Obtém os dados da concessão
    ' PARÂMETROS:       
    ' DATA DE CRIAÇÃO:  11/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub GetDadosConcessao(pContrato As String)
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim vConsulta As String

        ' Doubling backslashes and single quotes keeps contract names that contain them from
        ' ending the string literal early.
        strSQL = "SELECT `id` FROM `concessoes` WHERE `contrato` = '" & Replace(Replace(pContrato, "\", "\\"), "'", "''") & "' "

        vConsulta = modDatabase.Consultar(strSQL, rst)

        ' An empty result means a row was found. "-1" is treated as no row, which clears the id.
        ' Any other text is the error message shown to the user.
        If (vConsulta = "") Then
            Me.txtCodigoConcessao.Text = rst.Fields("id").Value
        Else
            If (vConsulta = "-1") Then
                Me.txtCodigoConcessao.Clear()
            Else
                MsgBox("Ocorre um erro ao pesquisar as informações da concessão!" & vbNewLine & vbNewLine & vConsulta, MsgBoxStyle.Exclamation)
            End If
        End If

        If (rst.State <> ADODB.ObjectStateEnum.adStateClosed) Then rst.Close()
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         llMarcarTodos_LinkClicked
    ' DESCRIÇÃO:        Marca todos os itens
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  11/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub llMarcarTodos_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarTodos.LinkClicked
        Dim item As ListViewItem

        For Each item In Me.listLanctos.Items
            item.Checked = True
        Next
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         llMarcarNenhum_LinkClicked
    ' DESCRIÇÃO:        Marca nenhum item
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  11/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub llMarcarNenhum_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarNenhum.LinkClicked
        Dim item As ListViewItem

        For Each item In Me.listLanctos.Items
            item.Checked = False
        Next
    End Sub

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         SomaTotal
    ' DESCRIÇÃO:        Soma o valor total dos itens da lista
    ' PARÂMETROS:       
    ' DATA DE CRIAÇÃO:  06/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Function SomaTotal() As Double
        Dim item As ListViewItem
        Dim dbl As Double = 0.0

        For Each item In Me.listLanctos.Items
            dbl += CDbl(item.SubItems(5).Text)
        Next

        Return dbl
    End Function

    ' ------------------------------------------------------------------------------------------------------
    ' PRODÓSIO:         listLanctos_ItemCheck
    ' DESCRIÇÃO:        Processa o item no totalizador
    ' PARÂMETROS:       SENDER / E
    ' DATA DE CRIAÇÃO:  06/04/2013
    ' DATA DE AJUSTE:   
    ' ------------------------------------------------------------------------------------------------------
    Private Sub listLanctos_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles listLanctos.ItemCheck
        ' ItemCheck fires before the state changes, so e.CurrentValue is the old state. If the row
        ' is currently ticked, it is being unticked and its value is subtracted. For example, a
        ' total of 300,00 less a 100,00 row gives 200,00.
        If (Me.IsAnalisando) Then Exit Sub

        If (e.CurrentValue = CheckState.Checked) Then
            Me.txtValorTotal.Text = Format(CDbl(Me.txtValorTotal.Text) - CDbl(Me.listLanctos.Items.Item(e.Index).SubItems(5).Text), "Standard")
        Else
            Me.txtValorTotal.Text = Format(CDbl(Me.txtValorTotal.Text) + CDbl(Me.listLanctos.Items.Item(e.Index).SubItems(5).Text), "Standard")
        End If
    End Sub
#End Region
End Class
