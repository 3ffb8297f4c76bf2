''' <summary>
''' Baixa manual: localiza a fatura, lista as parcelas em aberto e lança o pagamento da parcela
''' selecionada por BaixarParcela (método "Manual").
''' </summary>
Public Class frmBaixaManual

    ''' <summary>
    ''' Both fields are set only by a successful LocalizarFatura and are not reset by LimparCampos.
    ''' btBaixar_Click passes intIdConcessao to BaixarParcela, and the selection handler uses
    ''' intCodigoOns for the retention.
    ''' </summary>
    Private intIdConcessao As Integer = 0
    Private intCodigoOns As Integer = 0

#Region " Botões do ToolStrip "
    Private Sub btBaixar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBaixar.Click
        Dim strBloqueio As String = ""
        Dim dblValorRetido As Double = 0

        ' The paid value must be numeric and above zero; the retained value is optional and stays
        ' 0 when its box is empty or not numeric.
        If Not IsNumeric(txtValorPago.Text) OrElse CDbl(txtValorPago.Text) <= 0 Then
            MsgBox("Por favor, informe o valor pago!", MsgBoxStyle.Exclamation, nomeSistema)
            txtValorPago.Select()
            Exit Sub
        End If
        If IsNumeric(txtValorRetido.Text) Then dblValorRetido = CDbl(txtValorRetido.Text)

        ' Colunas da lista: parcela, sub-parcela, vencimento e valor da parcela
        With lvParcelas.SelectedItems(0)
            ' SelectedItems(0) always exists here because btBaixar is enabled only when exactly
            ' one row is selected. A non-empty result from IsParcelaBloqueada is the reason shown
            ' to the user and stops the settlement. The bank passed to BaixarParcela is the text
            ' before the first space of the combo item, which CarregaBancos builds as
            ' conta_contabil followed by " :: " and the name.
            strBloqueio = IsParcelaBloqueada(txtCodigoFatura.Text, .Text, .SubItems(1).Text, "PC")
            If strBloqueio <> "" Then
                MsgBox("A parcela selecionada não pode ser baixada!" & vbNewLine & vbNewLine & strBloqueio, MsgBoxStyle.Exclamation, nomeSistema)
                Exit Sub
            End If

            ' Os valores vão como Double: BaixarParcela os escreve no SQL trocando a vírgula decimal por ponto
            BaixarParcela(intIdConcessao, txtCodigoFatura.Text, .Text, .SubItems(1).Text, CDbl(txtValorPago.Text), dblValorRetido, _
                          CDbl(.SubItems(3).Text), True, dtpDataPagamento.Value, CDate(.SubItems(2).Text), cbBancos.Text.Split(" "c)(0), "Manual")
        End With

        MsgBox("Baixa realizada com sucesso!", MsgBoxStyle.Information, nomeSistema)
        ' Reloading rebuilds the list from faturas_det with only the rows whose valor_pago is
        ' still 0, and the LimparCampos call inside it empties the payment fields and disables
        ' btBaixar again.
        LocalizarFatura(txtCodigoFatura.Text)
    End Sub

    ''' <summary>
    ''' btNova also empties the code box, which LimparCampos alone leaves untouched.
    ''' </summary>
    Private Sub btNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNova.Click
        txtCodigoFatura.Text = ""
        LimparCampos()
        txtCodigoFatura.Select()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
#End Region

#Region " Eventos do Formulário "
    Private Sub frmBaixaManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        ' The banks are loaded once per window; LimparCampos does not touch cbBancos, so the
        ' selected account survives later lookups.
        CarregaBancos()
        LimparCampos()
    End Sub

    Private Sub frmBaixaManual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+N and Escape reuse the toolbar handlers through PerformClick; SuppressKeyPress
        ' keeps the key from reaching the focused control.
        If e.Control And e.KeyCode = Keys.N Then
            e.SuppressKeyPress = True
            btNova.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            btFechar.PerformClick()
        End If
    End Sub
#End Region

#Region " Fatura e Parcelas "
    ' Limpa as parcelas e os dados do pagamento
    Private Sub LimparCampos()
        txtRazaoSocial.Text = ""
        lvParcelas.Items.Clear()
        txtValorPago.Text = ""
        txtValorRetido.Text = ""
        dtpDataPagamento.Value = Today
        ' With no row selected there is nothing to settle, so the button waits for
        ' lvParcelas_SelectedIndexChanged to enable it.
        btBaixar.Enabled = False
    End Sub

    ' Contas bancárias: o texto de cada item começa pela conta contábil; a conta padrão vem selecionada
    Private Sub CarregaBancos()
        Dim rsBancos As New ADODB.Recordset

        cbBancos.Items.Clear()
        ' Any result other than an empty string, whether an error or no rows, leaves the combo
        ' empty.
        If Consultar("SELECT `conta_contabil`, `nome`, `conta_padrao` FROM `bancos` ORDER BY `id` ", rsBancos) <> "" Then Exit Sub
        Do Until rsBancos.EOF
            cbBancos.Items.Add(rsBancos.Fields("conta_contabil").Value & " :: " & rsBancos.Fields("nome").Value)
            ' The first row is always selected, and every later row flagged conta_padrao moves the
            ' selection to itself, so the last flagged row wins; with rows A, B (default) and C
            ' (default), C ends up selected.
            If CBool(rsBancos.Fields("conta_padrao").Value) Or cbBancos.Items.Count = 1 Then cbBancos.SelectedIndex = cbBancos.Items.Count - 1
            rsBancos.MoveNext()
        Loop
    End Sub

    Private Sub txtCodigoFatura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoFatura.KeyDown
        ' Enter only searches when the box has text; suppressing it also keeps the Enter character
        ' from reaching the KeyPress filter.
        If txtCodigoFatura.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            LocalizarFatura(txtCodigoFatura.Text)
        End If
    End Sub

    Private Sub txtCodigoFatura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoFatura.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoFatura)
    End Sub

    Private Sub txtValorPago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorPago.KeyPress
        SomenteDouble(e.KeyChar, txtValorPago, False)
    End Sub

    Private Sub txtValorRetido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorRetido.KeyPress
        SomenteDouble(e.KeyChar, txtValorRetido, False)
    End Sub

    ''' <summary>
    ''' Public: frmPesquisaSimples a chama pelo nome (btProcurarFatura_Click).
    ''' </summary>
    Public Sub LocalizarFatura(ByVal pIdFatura As Integer)
        Dim rsFatura As New ADODB.Recordset
        Dim rsParcelas As New ADODB.Recordset
        Dim strSQL As String = ""
        Dim strErro As String = ""

        ' Clearing first means a failed lookup leaves an empty list and a disabled Baixar button.
        LimparCampos()

        ' ConsultarParametros answers with an empty string when rows came back, "-1" when none
        ' matched, and error text otherwise; the flag_cancelada filter makes a cancelled invoice
        ' look like a missing one.
        strErro = ConsultarParametros("SELECT `id_concessao`, `codigo_ons` FROM `faturas` WHERE `id_fatura` = ? AND `flag_cancelada` = 'N' ", rsFatura, pIdFatura)
        Select Case strErro
            Case ""
                ' The code is written back padded to six digits, so typing 123 shows 000123.
                txtCodigoFatura.Text = Format(pIdFatura, "000000")
                intIdConcessao = rsFatura.Fields("id_concessao").Value
                intCodigoOns = rsFatura.Fields("codigo_ons").Value
                txtRazaoSocial.Text = GetRazaoSocialCliente(intCodigoOns)
            Case "-1"
                MsgBox("A fatura informada não existe ou está cancelada!", MsgBoxStyle.Exclamation, nomeSistema)
                ' On failure the GoTo skips the installment query and only selects the code text,
                ' ready to be typed over.
                GoTo Mensagem
            Case Else
                MsgBox("Ocorreu um erro ao consultar a fatura!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation, nomeSistema)
                GoTo Mensagem
        End Select

        strSQL = "SELECT `id_parcela`, `id_sub_parcela`, `data_vencimento`, `valor_parcela` "
        strSQL &= "FROM `faturas_det` "
        strSQL &= "WHERE `id_fatura` = ? AND `valor_pago` = 0 "
        strSQL &= "ORDER BY `id_parcela`, `id_sub_parcela` "
        ' Only installments with nothing paid are listed, ordered by installment and then by
        ' sub-installment.
        strErro = ConsultarParametros(strSQL, rsParcelas, pIdFatura)
        Select Case strErro
            Case ""
                Do Until rsParcelas.EOF
                    ' btBaixar_Click and the selection handler read these texts back with CDbl and
                    ' CDate, so the "Standard" and dd/MM/yyyy formats must stay parseable in the
                    ' current culture.
                    With lvParcelas.Items.Add(Format(rsParcelas.Fields("id_parcela").Value, "00"))
                        .SubItems.Add(rsParcelas.Fields("id_sub_parcela").Value)
                        .SubItems.Add(Format(rsParcelas.Fields("data_vencimento").Value, "dd/MM/yyyy"))
                        .SubItems.Add(Format(rsParcelas.Fields("valor_parcela").Value, "Standard"))
                    End With
                    rsParcelas.MoveNext()
                Loop
            Case "-1"
                MsgBox("Não existem parcelas em aberto para a fatura informada!", MsgBoxStyle.Exclamation, nomeSistema)
            Case Else
                MsgBox("Ocorreu um erro ao listar as parcelas da fatura!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation, nomeSistema)
        End Select

Mensagem:
        txtCodigoFatura.SelectAll()
    End Sub

    ' A retenção do cliente (GetValorRetencaoTotal) e o restante da parcela vêm sugeridos
    Private Sub lvParcelas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvParcelas.SelectedIndexChanged
        ' Exactly one selected row enables the button; zero or several rows disable it and skip
        ' the suggestion.
        btBaixar.Enabled = (lvParcelas.SelectedItems.Count = 1)
        If Not btBaixar.Enabled Then Exit Sub
        Dim dblValorParcela As Double = CDbl(lvParcelas.SelectedItems(0).SubItems(3).Text)
        ' If GetValorRetencaoTotal returns 46.50 for an installment of 1000.00, the boxes show
        ' 46.50 retained and 953.50 paid; the user can still edit both before settling.
        Dim dblValorRetido As Double = GetValorRetencaoTotal(dblValorParcela, intCodigoOns)
        txtValorRetido.Text = Format(dblValorRetido, "Standard")
        txtValorPago.Text = Format(dblValorParcela - dblValorRetido, "Standard")
    End Sub

    Private Sub btProcurarFatura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarFatura.Click
        Dim frmPesquisa As New frmPesquisaSimples
        ' The search form receives this form and a method name to call back. p3 and p4 join
        ' faturas with the client table named in strTabelaClientes and hide cancelled invoices,
        ' matching LocalizarFatura's own filter. p6 pairs each column header with a letter code,
        ' and p7 gives the six select expressions in the same order as those headers. Show(Me)
        ' keeps the search non-modal and owned by this form.
        frmPesquisa.p1FormOrigem = Me
        frmPesquisa.p2MetodoOrigem = "LocalizarFatura"
        frmPesquisa.p3Tabela = "`faturas` `f`, " & strTabelaClientes & " `c`"
        frmPesquisa.p4CriterioOpcional = "`c`.`codigo_ons` = `f`.`codigo_ons` AND `f`.`flag_cancelada` = 'N'"
        frmPesquisa.p5OrdemListagem = "`f`.`id_fatura`"
        frmPesquisa.p6Colunas = New String(,) {{"Fatura", "D"}, {"Código ONS", "D"}, {"Razão Social", "E"}, {"Mês/Ano", "C"}, {"Tipo", "E"}, {"Valor Total (R$)", "D"}}
        frmPesquisa.p7ColunasLista = New String() {"`f`.`id_fatura`", "`f`.`codigo_ons`", "`c`.`razao_social`", "CONCAT(LPAD(`f`.`mes_fatura`, 2, '0'), '/', `f`.`ano_fatura`) AS `mes_ano`", "UCASE(`f`.`tipo_fatura`)", "`f`.`valor_total`"}
        frmPesquisa.p8ColunasFiltro = New String() {"`f`.`id_fatura`", "`f`.`codigo_ons`", "`c`.`razao_social`", "`f`.`tipo_fatura`"}
        frmPesquisa.Show(Me)
    End Sub
#End Region

End Class
