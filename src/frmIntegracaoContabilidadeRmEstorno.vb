''' <summary>
''' A form for reversing invoices that were already exported to accounting, in one of two modes. In
''' billing mode it selects whole invoices by competence month and year; in collection mode it
''' selects paid installments by payment date range. Analise fills listLanctos with one checked row
''' per record and totals the values, and Estornar then walks the checked rows and passes their ids
''' to EstornarFaturaRm or EstornarRecebimentoRm. The form keeps some state between handlers:
''' IsAnalisando stops the running total from changing while rows are added, and the hidden
''' txtCodigoConcessao holds the concession id chosen in the combo. An analysis must run before a
''' reversal, because btEstornar is only enabled once the list has rows and LimparCampos disables it
''' again.
''' </summary>
Public Class frmIntegracaoContabilidadeRmEstorno

    ''' <summary>
    ''' Stays True only while Analise runs. Adding rows that are already checked then leaves the
    ''' total alone, and SomaTotal computes it once at the end instead.
    ''' </summary>
    Private IsAnalisando As Boolean = False
    ''' <summary>
    ''' These four fields hold the competence month and year before and after the latest change, so
    ''' dtpCompetencia_ValueChanged can tell when the month has wrapped around.
    ''' </summary>
    Private anoAtual As Integer = Now.Year
    Private anoAnterior As Integer = Now.Year
    Private mesAtual As Integer = Now.Month
    Private mesAnterior As Integer = Now.Month

    ''' <summary>
    ''' Fixes the year when the month steps past a year boundary. For example, going from December
    ''' 2023 to January sets the value to DateSerial(2023 + 1, 1, 1), which is January 2024; going
    ''' from January 2024 to December sets it to December 2023. Setting Value raises this event
    ''' again, but then mesAnterior already holds 1 or 12, so neither branch matches a second time.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged _
    (ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCompetencia.ValueChanged

        mesAnterior = mesAtual
        mesAtual = dtpCompetencia.Value.Month
        anoAnterior = anoAtual
        anoAtual = dtpCompetencia.Value.Year

        ' mesAnterior and anoAnterior must be shifted before this check, because the check
        ' compares against the value as it was before this change.
        If dtpCompetencia.Value.Month = 1 And mesAnterior = 12 Then

            dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)

        ElseIf dtpCompetencia.Value.Month = 12 And mesAnterior = 1 Then

            dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)

        End If

    End Sub

    ''' <summary>
    ''' Uses Me.Owner directly, so the form is expected to have been shown with an owner.
    ''' </summary>
    Private Sub frmContabilizacaoEstorno_FormClosed _
      (ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Owner.BringToFront()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Billing mode uses only the competence picker. LimparCampos empties the list, because
    ''' Estornar chooses its reversal routine from the radio state and rows from the other mode must
    ''' not go through it.
    ''' </summary>
    Private Sub rbFaturamento_CheckedChanged _
    (sender As Object, e As EventArgs) Handles rbFaturamento.CheckedChanged

        If rbFaturamento.Checked = True Then

            dtpCompetencia.Enabled = True
            dtpCompetencia.Visible = True
            dtInicial.Enabled = False
            dtInicial.Visible = False
            dtFinal.Enabled = False
            dtFinal.Visible = False
            lblAteh.Visible = False

            Call LimparCampos()

        End If

    End Sub

    ''' <summary>
    ''' Collection mode hides the competence picker and shows the start and end date range instead.
    ''' </summary>
    Private Sub rbArrecadacao_CheckedChanged _
   (sender As Object, e As EventArgs) Handles rbArrecadacao.CheckedChanged

        If rbArrecadacao.Checked = True Then

            dtpCompetencia.Enabled = False
            dtpCompetencia.Visible = False
            dtInicial.Enabled = True
            dtInicial.Visible = True
            dtFinal.Enabled = True
            dtFinal.Visible = True
            lblAteh.Visible = True

            Call LimparCampos()

        End If

    End Sub

    Private Sub btAnalisar_Click(sender As Object, e As System.EventArgs) Handles btAnalisar.Click
        IsAnalisando = True
        Call Analise()
        IsAnalisando = False
    End Sub

    ''' <summary>
    ''' Builds the query for the current mode, runs it through Consultar, and loads the rows into
    ''' listLanctos. It then sets the total and decides whether a reversal may follow.
    ''' </summary>
    Private Sub Analise()

        Dim strSQL As String = ""
        Dim adoRegistros As New ADODB.Recordset
        Dim strConsulta As String

        listLanctos.Items.Clear()
        txtValorTotal.Text = "0,00"

        Dim frmAguardeX As New frmAguarde
        frmAguardeX.Show(Me)

        If rbFaturamento.Checked = True Then

            ' Returns one row per invoice in the selected month and year whose accounting export
            ' date is set and which is not cancelled. It fills id_parcela with 0, id_sub_parcela
            ' with 9 and data_pagamento with today's date, so the columns match the collection
            ' query; these three columns are shown as "-" in this mode.
            strSQL = "SELECT `c`.`sigla`, `f`.`codigo_ons`, `id_fatura`, 0 AS `id_parcela`, 9 AS `id_sub_parcela`, `data_emissao`, `valor_total`, '" & Format(Now, "yyyy-MM-dd") & "' AS `data_pagamento`, `tipo_fatura` "
            strSQL = strSQL & "FROM " & strTabelaClientes & " `c`, `faturas` `f` "
            strSQL = strSQL & "WHERE `c`.`codigo_ons` = `f`.`codigo_ons` "
            strSQL = strSQL & "AND `mes_fatura` = " & dtpCompetencia.Value.Month & " "
            strSQL = strSQL & "AND `ano_fatura` = " & dtpCompetencia.Value.Year & " "
            strSQL = strSQL & "AND `data_exportacao_contabil` IS NOT NULL "
            strSQL = strSQL & "AND `flag_cancelada` = 'N' "

            ' Index 0 (TODAS) never filters by concession. From index 1 on, the id kept in the
            ' hidden txtCodigoConcessao is added to the filter.
            If cbContratoConcessao.SelectedIndex > 0 Then
                strSQL = strSQL & "AND `id_concessao` = " & txtCodigoConcessao.Text & " "
            End If

            strSQL = strSQL & "ORDER BY `id_fatura` "

        Else

            ' Returns one row per installment from faturas_det whose payment date falls inside the
            ' inclusive range. Here the export date checked is the installment's own, not the
            ' invoice's.
            strSQL = "SELECT `c`.`sigla`, `f`.`codigo_ons`, `p`.`id_fatura`, `id_sub_parcela`, `id_parcela` ,`data_emissao`, `p`.`valor_parcela`, `p`.`data_pagamento`, `tipo_fatura` "
            strSQL = strSQL & "FROM " & strTabelaClientes & " `c`, `faturas` `f`, `faturas_det` `p` "
            strSQL = strSQL & "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
            strSQL = strSQL & "AND `c`.`codigo_ons` = `f`.`codigo_ons` "
            strSQL = strSQL & "AND `p`.`data_pagamento` BETWEEN '" & Format(dtInicial.Value, "yyyy-MM-dd") & "' " _
            & "AND '" & Format(dtFinal.Value, "yyyy-MM-dd") & "' "
            strSQL = strSQL & "AND `p`.`data_exportacao_contabil` IS NOT NULL "
            strSQL = strSQL & "AND `flag_cancelada` = 'N' "

            If cbContratoConcessao.SelectedIndex > 0 Then
                strSQL = strSQL & "AND `id_concessao` = " & txtCodigoConcessao.Text & " "
            End If

            strSQL = strSQL & "ORDER BY `id_fatura`, `id_parcela`, `id_sub_parcela` "

        End If

        ' Only an empty return from Consultar fills the list. "-1" leaves the list empty and ends in
        ' the "no entries" message, and an error text is shown.
        strConsulta = Consultar(strSQL, adoRegistros)
        If strConsulta = "" Then

            With pBar

                .Minimum = 0
                ' With 5 records the range is 0 to 4, and PerformStep is called once per record.
                .Maximum = adoRegistros.RecordCount - 1
                .Value = .Minimum
                .Visible = True

            End With

            With adoRegistros

                While .EOF = False

                    ' The column order is relied on elsewhere: 2 is id_fatura, 3 is id_parcela, 4
                    ' is id_sub_parcela (all read by Estornar), and 5 is the formatted value (read
                    ' by SomaTotal and listLanctos_ItemCheck).
                    listLanctos.Items.Add(.Fields("codigo_ons").Value)
                    listLanctos.Items(listLanctos.Items.Count - 1).SubItems.Add(.Fields("sigla").Value)
                    listLanctos.Items(listLanctos.Items.Count - 1).SubItems.Add(.Fields("id_fatura").Value)
                    listLanctos.Items(listLanctos.Items.Count - 1).SubItems.Add(IIf(rbFaturamento.Checked, "-", .Fields("id_parcela").Value))
                    listLanctos.Items(listLanctos.Items.Count - 1).SubItems.Add(IIf(rbFaturamento.Checked, "-", .Fields("id_sub_parcela").Value))
                    listLanctos.Items(listLanctos.Items.Count - 1).SubItems.Add(Format(.Fields(IIf(rbFaturamento.Checked, _
                                                                                                    "valor_total", _
                                                                                                    "valor_parcela")).Value, "Standard"))
                    listLanctos.Items(listLanctos.Items.Count - 1).SubItems.Add(IIf(rbFaturamento.Checked, "-", .Fields("data_pagamento").Value))
                    listLanctos.Items(listLanctos.Items.Count - 1).SubItems.Add(UCase(.Fields("tipo_fatura").Value.ToString))
                    ' Each row starts out checked, so a reversal covers everything found unless
                    ' the user unchecks rows.
                    listLanctos.Items(listLanctos.Items.Count - 1).Checked = True

                    'Efeito zebra
                    EfeitoZebradoListView(listLanctos)

                    'Atualiza a barra de progresso
                    pBar.PerformStep()
                    .MoveNext()

                    ' AbsolutePosition is read after MoveNext, so the UI gets a chance to repaint
                    ' once every 10 records during long loads.
                    If .AbsolutePosition Mod 10 = 0 Then Application.DoEvents()

                End While

            End With

            pBar.Visible = False

        End If

        'Total
        txtValorTotal.Text = Format(SomaTotal(), "Standard")

        frmAguardeX.Close()

        ' If there are rows, the reversal is enabled. A non-empty result other than "-1" is shown
        ' as an error; every other outcome reports that nothing was found.
        If listLanctos.Items.Count > 0 Then
            btEstornar.Enabled = True
        ElseIf strConsulta <> "" And strConsulta <> "-1" Then
            MsgBox("Ocorreu um erro ao pesquisar os lançamentos!" & vbNewLine & vbNewLine & strConsulta, MsgBoxStyle.Exclamation)
            btEstornar.Enabled = False
        Else
            MsgBox("Não existem lançamentos no período informado!", MsgBoxStyle.Information)
            btEstornar.Enabled = False
        End If

    End Sub

    Private Sub btEstornar_Click(sender As Object, e As System.EventArgs) Handles btEstornar.Click

        Call Estornar()

    End Sub

    ''' <summary>
    ''' Makes one reversal call per checked row, and the progress bar maximum equals the checked
    ''' count, so the bar moves one step per row. The list is cleared afterwards, so the same rows
    ''' need a new analysis before they can be reversed again.
    ''' </summary>
    Private Sub Estornar()

        With pBar

            .Minimum = 0
            .Maximum = listLanctos.CheckedItems.Count
            .Value = .Minimum
            .Visible = True

        End With

        Dim frmAguardeX As New frmAguarde

        frmAguardeX.Show(Me)

        If rbFaturamento.Checked = True Then

            For Each lv As ListViewItem In listLanctos.CheckedItems

                ' Column 2 holds id_fatura.
                Call EstornarFaturaRm(lv.SubItems(2).Text)

                'Atualiza a barra de progresso
                pBar.PerformStep()

                Application.DoEvents()

            Next

        Else

            For Each lv As ListViewItem In listLanctos.CheckedItems

                ' Passes columns 2, 3 and 4, which are id_fatura, id_parcela and id_sub_parcela.
                Call EstornarRecebimentoRm(lv.SubItems(2).Text, lv.SubItems(3).Text, lv.SubItems(4).Text)

                'Atualiza a barra de progresso
                pBar.PerformStep()

                Application.DoEvents()

            Next

        End If

        pBar.Visible = False

        frmAguardeX.Close()

        MsgBox("Estorno concluído com sucesso!", MsgBoxStyle.Information)

        Call LimparCampos()

    End Sub

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Resets the mode's dates and empties the list. Leaves Analisar enabled and Estornar disabled
    ''' until the next successful analysis.
    ''' </summary>
    Private Sub LimparCampos()

        btAnalisar.Enabled = True
        btEstornar.Enabled = False

        If rbFaturamento.Checked = True Then

            ' DateSerial rolls month 0 back into the previous year. In January 2024 this gives 1
            ' December 2023. Setting the value also raises dtpCompetencia_ValueChanged.
            dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)

        Else

            dtInicial.Value = DateSerial(Now.Year, Now.Month, 1)
            ' Covers the whole current month; in February 2024 that is the 1st to the 29th.
            dtFinal.Value = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month))

        End If

        listLanctos.Items.Clear()
        txtValorTotal.Text = "0,00"

    End Sub

    ''' <summary>
    ''' Escape closes the form through btFechar. The Ctrl branch has no cases, so Ctrl combinations
    ''' do nothing here.
    ''' </summary>
    Private Sub frmIntegracaoContabilidadeRmEstorno_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.Control = True Then

            Select Case e.KeyCode

            End Select

        Else

            Select Case e.KeyCode

                Case Keys.Escape

                    e.SuppressKeyPress = True
                    btFechar.PerformClick()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The competence date is set before LimparCampos runs, and the concession combo is filled
    ''' last.
    ''' </summary>
    Private Sub frmContabilizacaoEstorno_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Tratamento para exibição do form na barra de tarefas
        Me.ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True, False, 0))
        Me.BringToFront()

        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)

        Call LimparCampos()

        'Popula o combo de concessões
        Call FillComboConcessoes(cbContratoConcessao, True)

    End Sub

    ''' <summary>
    ''' Each selection looks up the concession id and stores it in txtCodigoConcessao, where Analise
    ''' reads it for the filter.
    ''' </summary>
    Private Sub cbContratoConcessao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbContratoConcessao.SelectedIndexChanged

        If cbContratoConcessao.SelectedIndex > -1 Then

            GetDadosConcessao(cbContratoConcessao.SelectedItem)

        End If

    End Sub

    ''' <summary>
    ''' Single quotes in the contract are doubled before the contract is placed in the SQL. A "-1"
    ''' result clears the stored id, while any other error keeps the previous id and only shows a
    ''' message.
    ''' </summary>
    Private Sub GetDadosConcessao(pContrato As String)

        Dim adoRegistro As New ADODB.Recordset
        Dim strMsg As String = ""
        Dim strSQL As String

        'Resgata o código do cliente
        strSQL = "SELECT `id` FROM `concessoes` " _
          & "WHERE `contrato` = '" & Replace(pContrato, "'", "''") & "' "

        strMsg = Consultar(strSQL, adoRegistro)

        Select Case strMsg

            Case Is <> ""

                If strMsg = "-1" Then

                    txtCodigoConcessao.Clear()

                Else

                    MsgBox("Ocorre um erro ao pesquisar as informações da concessão!" & vbNewLine _
               & vbNewLine & strMsg, _
               MsgBoxStyle.Exclamation)

                End If

            Case Else

                ' An empty result means a row was found, and the id is taken from the first
                ' record.
                txtCodigoConcessao.Text = adoRegistro.Fields("id").Value

        End Select

    End Sub

    Private Sub llMarcarTodos_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarTodos.LinkClicked

        For Each lv As ListViewItem In listLanctos.Items
            lv.Checked = True
        Next

    End Sub

    Private Sub llMarcarNenhum_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarNenhum.LinkClicked

        For Each lv As ListViewItem In listLanctos.Items
            lv.Checked = False
        Next

    End Sub

    ''' <summary>
    ''' Sums column 5 over every row, whether checked or not. It is called right after loading, when
    ''' every row is still checked, so the sum matches the checked total.
    ''' </summary>
    Private Function SomaTotal() As Double

        Dim dblTotal As Double = 0

        For Each lv As ListViewItem In listLanctos.Items
            dblTotal += CDbl(lv.SubItems(5).Text)
        Next

        Return dblTotal

    End Function

    ''' <summary>
    ''' CurrentValue is the state before the click. A row that was checked is subtracted and one
    ''' that was unchecked is added, so with a total of 1500, unchecking a row worth 200 gives 1300.
    ''' </summary>
    Private Sub listLanctos_ItemCheck _
(sender As Object, e As ItemCheckEventArgs) Handles listLanctos.ItemCheck

        If Not IsAnalisando Then

            If e.CurrentValue = CheckState.Checked Then
                txtValorTotal.Text = Format(CDbl(txtValorTotal.Text) - CDbl(listLanctos.Items(e.Index).SubItems(5).Text), "Standard")
            Else
                txtValorTotal.Text = Format(CDbl(txtValorTotal.Text) + CDbl(listLanctos.Items(e.Index).SubItems(5).Text), "Standard")
            End If

        End If

    End Sub

End Class
