Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the designer's
        ' component container throws. The container is released only on an explicit Dispose, when
        ' disposing is True, and not on a finalizer call.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region " Faturas "

    Private Sub MenuFaturasLocalizarParcelas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFaturasLocalizarParcelas.Click

        ' The search form is set up entirely through its numbered p0 to p9 properties before it is
        ' shown.
        Dim frmPS As New frmPesquisaSimples

        With frmPS
            .p0TituloJanelaPesquisa = "Pesquisar Parcelas"
            .p1FormOrigem = Me
            ' The origin method name is left empty; p9RetornarResultado is also False below.
            .p2MetodoOrigem = ""
            ' Three tables are listed comma-separated under the aliases c, f and p. With no join
            ' condition this would be a cross product, so p4CriterioOpcional below supplies the
            ' join from client to invoice to installment.
            .p3Tabela = strTabelaClientes & " `c`, `faturas` `f`, `faturas_det` `p`"
            .p4CriterioOpcional = "`c`.`codigo_ons` = `f`.`codigo_ons` AND `f`.`id_fatura` = `p`.`id_fatura`"
            ' Rows are ordered by invoice, then installment, then sub-installment, matching the
            ' first three columns.
            .p5OrdemListagem = "`p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela`"
            ' Each of the 18 rows pairs a header with a one-letter code. The rows line up by
            ' position with the 18 entries of p7ColunasLista and p8ColunasFiltro, so adding or
            ' moving a column means editing all three arrays in the same order. For example, the
            ' header Banco sits in the same slot as conta_contabil.
            .p6Colunas = New String(,) {{"Fatura", "D"}, {"Parcela", "D"}, {"Sub-Parcela", "D"}, _
                                        {"NF-e", "E"}, {"Mês/Ano", "C"}, {"Código ONS", "D"}, {"Razão Social", "E"}, _
                                        {"Data Vencimento", "C"}, {"Valor Parcela (R$)", "D"}, {"Data Pagamento", "C"}, {"Valor Pago (R$)", "D"}, {"Valor Retido (R$)", "D"}, _
                                        {"Banco", "C"}, {"Número AVC", "D"}, {"Data AVC", "C"}, _
                                        {"Tipo Fatura", "C"}, {"Nosso Número", "C"}, {"Cancelada", "C"}}
            ' These are the SELECT expressions shown in the grid. Invoice 42 shows as 000042. An
            ' NF-e number of 1234 is padded to 000001234 and shown as 000.001.234, and a NULL
            ' shows as N/D. A month of 3 becomes 03 followed by a slash and the year. The money
            ' columns run FORMAT(1234.5, 2) to get 1,234.50, then swap separators through a
            ' temporary pipe character to get 1.234,50. A nosso_numero of 123456 shows as 12345-6,
            ' and an empty one stays empty. The CONVERT ... USING utf8 calls give the padded and
            ' concatenated text the utf8 character set.
            .p7ColunasLista = New String() {"CONVERT(LPAD(`p`.`id_fatura`, 6, '0') USING utf8) AS `id_fatura`", "CONVERT(LPAD(`p`.`id_parcela`, 2, '0') USING utf8) AS `id_parcela`", "`p`.`id_sub_parcela`", _
                                            "IF(`id_nfe` IS NULL, 'N/D', CONVERT(CONCAT(LEFT(LPAD(`id_nfe`, 9, '0'), 3), '.', MID(LPAD(`id_nfe`, 9, '0'), 4, 3), '.', RIGHT(LPAD(`id_nfe`, 9, '0'), 3)) USING utf8)) AS `id_nfe`", "CONVERT(CONCAT(LPAD(`f`.`mes_fatura`, 2, '0'), '/', `f`.`ano_fatura`) USING utf8) AS `mes_ano`", "`c`.`codigo_ons`", "`c`.`razao_social`", _
                                            "`p`.`data_vencimento`", "REPLACE(REPLACE(REPLACE(FORMAT(`p`.`valor_parcela`, 2), '.', '|'), ',', '.'), '|', ',')", "`p`.`data_pagamento`", "REPLACE(REPLACE(REPLACE(FORMAT(`p`.`valor_pago`, 2), '.', '|'), ',', '.'), '|', ',')", "REPLACE(REPLACE(REPLACE(FORMAT(`p`.`valor_retido`, 2), '.', '|'), ',', '.'), '|', ',')", "`p`.`conta_contabil`", _
                                            "`f`.`avc_numero`", "`f`.`avc_data`", "UCASE(`f`.`tipo_fatura`)", "IF(LENGTH(`nosso_numero`) > 0, CONVERT(CONCAT(LEFT(`nosso_numero`, LENGTH(`nosso_numero`) - 1), '-', RIGHT(`nosso_numero`, 1)) USING utf8), '') AS `nosso_numero`", "IF(`flag_cancelada` = 'S', 'Sim', 'Não') AS `cancelada`"}
            ' These are the expressions the typed filter text is compared against, one per display
            ' column. Dates use the dd/mm/yyyy form. Money drops the thousands separator: 1,234.50
            ' loses its comma, then the dot becomes a comma, giving 1234,50. So a search for
            ' 1234,50 matches even though the grid shows 1.234,50.
            .p8ColunasFiltro = New String() {"LPAD(`p`.`id_fatura`, 6, '0')", "LPAD(`p`.`id_parcela`, 2, '0')", "`p`.`id_sub_parcela`", _
                                             "IF(`id_nfe` IS NULL, 'N/D', CONVERT(CONCAT(LEFT(LPAD(`id_nfe`, 9, '0'), 3), '.', MID(LPAD(`id_nfe`, 9, '0'), 4, 3), '.', RIGHT(LPAD(`id_nfe`, 9, '0'), 3)) USING utf8))", "CONVERT(CONCAT(LPAD(`f`.`mes_fatura`, 2, '0'), '/', `f`.`ano_fatura`) USING utf8)", "`c`.`codigo_ons`", "`c`.`razao_social`", _
                                             "DATE_FORMAT(`p`.`data_vencimento`, '%d/%m/%Y')", "REPLACE(REPLACE(FORMAT(`p`.`valor_parcela`, 2), ',', ''), '.', ',')", "DATE_FORMAT(`p`.`data_pagamento`, '%d/%m/%Y')", "REPLACE(REPLACE(FORMAT(`p`.`valor_pago`, 2), ',', ''), '.', ',')", "REPLACE(REPLACE(FORMAT(`p`.`valor_retido`, 2), ',', ''), '.', ',')", "`p`.`conta_contabil`", _
                                             "`f`.`avc_numero`", "DATE_FORMAT(`f`.`avc_data`, '%d/%m/%Y')", "`f`.`tipo_fatura`", "IF(LENGTH(`nosso_numero`) > 0, CONVERT(CONCAT(LEFT(`nosso_numero`, LENGTH(`nosso_numero`) - 1), '-', RIGHT(`nosso_numero`, 1)) USING utf8), '')", "IF(`flag_cancelada` = 'S', 'Sim', 'Não')"}
            ' Show(Me) opens the search window modeless with this form as owner, so the handler
            ' returns at once.
            .p9RetornarResultado = False
            .Show(Me)
        End With

    End Sub

    Private Sub MenuFaturasComunicacaoInadimplencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFaturasComunicacaoInadimplencia.Click

        ' Every window that needs the database is opened only while the connection state is
        ' conectado. Otherwise the same warning box is shown and nothing opens.
        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            Dim frmCom As New frmComunicacaoInadimplencia

            frmCom.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

#End Region

#Region " Integração Contabil "

    ''' <summary>
    ''' This uses the same connection guard as the other menu handlers before opening the accounting
    ''' integration settings.
    ''' </summary>
    Private Sub MenuIntegracaoContabilidadeConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIntegracaoContabilidadeConfig.Click

        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            Dim frmCfg As New frmIntegracaoContabilidadeRmConfig

            frmCfg.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

#End Region

#Region " Ajuda "

    Private Sub MenuAjudaSolicitarAssistenciaRemota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAjudaSolicitarAssistenciaRemota.Click

        ' The executable is looked for in the application's own folder. The download URL below is
        ' built from the same file name, so the two stay in step.
        Dim strRemoteAssistFile As String = "TeamViewerQS_pt-idcjpcn7zq.exe"
        Dim strRemoteAssistFullPath As String = My.Application.Info.DirectoryPath & "\" & strRemoteAssistFile
        Dim strRemoteAssistUrl As String = "https://www.update-server.example/update/TeamViewerQS/" & strRemoteAssistFile

        ' A download is offered only when the file is missing. An existing copy is launched
        ' without checking for a newer one.
        If Not System.IO.File.Exists(strRemoteAssistFullPath) Then

            If MsgBox("O arquivo necessário para realização da assistência remota não existe na pasta do sistema!" & vbCrLf & vbCrLf & "Deseja fazer o download do arquivo agora?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.Yes Then

                ' The progress window is shown before the download starts. Its progress bar and
                ' two labels are handed to DownloadFile so it can report progress on them.
                Dim frmDown As New frmDownload

                frmDown.Show(Me)

                ' The proxy settings are passed as the on/off status, then host and port joined as
                ' host:port, then the user and password.
                Call DownloadFile(strRemoteAssistUrl, _
                                  strRemoteAssistFullPath, _
                                  frmDown.ProgressBarEx1, _
                                  frmDown.Label1, _
                                  frmDown.Label2, _
                                  GetProxyStatus(), _
                                  GetProxyHost() & ":" & GetProxyPort(), _
                                  GetProxyUser(), _
                                  GetProxyPass())

                ' The progress window is closed as soon as DownloadFile returns.
                frmDown.Close()

            End If

        End If

        ' The file's existence is checked again rather than assuming the download worked. This one
        ' test covers a file that was already present, a successful download, a declined offer and
        ' a failed download.
        If System.IO.File.Exists(strRemoteAssistFullPath) Then

            Dim frmCfg As New frmAguarde("Aguarde! Carregando o TeamViewer...")
            frmCfg.Show(Me)

            ' With Wait set to False, Shell starts the process and returns without waiting for it.
            ' So the wait window appears only briefly, while the launch call runs.
            Call Shell(strRemoteAssistFullPath, AppWinStyle.NormalFocus, False, -1)

            frmCfg.Close()

        Else

            ' This point is reached only when the file is still absent, for example when the user
            ' answered No or the download did not produce it.
            MsgBox("Ocorreu um erro ao iniciar a assistência remota!" & vbCrLf & vbCrLf & "Entre em contato com o administrador do sistema.", MsgBoxStyle.Critical)

        End If

    End Sub

#End Region

#Region " Ferramentas "

    Private Sub MenuFerramentasBancoDadosConsultarBackupsAutomaticos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFerramentasBancoDadosConsultarBackupsAutomaticos.Click

        ' The automatic-backup viewer is guarded by the connection check like the other database
        ' windows.
        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            Dim frmVizBkp As New frmVisualizarBackup

            frmVizBkp.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

#Region " Notas Fiscais Eletrônicas - NFe "

    Private Sub VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem.Click

        ' The NF-e status window opens only while connected.
        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            Dim frmCertificados As New frmNFeVerificarStatus

            frmCertificados.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

#End Region

#Region " Configurações dos Sistema "

    ''' <summary>
    ''' This opens the settings window already narrowed to one group of parameters. The search box
    ''' is filled with paramFilter and made read-only, and the clear button is disabled, so the user
    ''' cannot widen the list. The parameter list gets focus, and all of this is set before Show.
    ''' </summary>
    Sub SetConfigForm(ByVal formText As String, ByVal paramFilter As String)

        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            Dim frmCfg As New frmConfiguracoes

            frmCfg.Text = formText
            frmCfg.txtLocalizar.ReadOnly = True
            frmCfg.txtLocalizar.Text = paramFilter
            frmCfg.btLimpar.Enabled = False
            frmCfg.lvParametros.Select()

            frmCfg.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasTitulosFaturas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasTitulosFaturas.Click

        ' Each settings menu item below only supplies a window title and a parameter key text to
        ' SetConfigForm. Adding another group needs just one more such call.
        SetConfigForm("Títulos das faturas", "fatura.titulo.")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc.Click

        ' Billing-history keys follow the pattern fatura.<type>.historicoFaturamento; this one
        ' uses the avc type.
        SetConfigForm("Histórico de Faturamento das faturas do AVC", "fatura.avc.historicoFaturamento")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct.Click

        SetConfigForm("Histórico de Faturamento das faturas de CCT", "fatura.cct.historicoFaturamento")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci.Click

        SetConfigForm("Histórico de Faturamento das faturas de CCI", "fatura.cci.historicoFaturamento")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros.Click

        SetConfigForm("Histórico de Faturamento das faturas de Juros", "fatura.juros.historicoFaturamento")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas.Click

        SetConfigForm("Histórico de Faturamento das faturas Avulsas", "fatura.avulsa.historicoFaturamento")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc.Click

        ' Payment-data keys follow the pattern fatura.<type>.dadosPagamento.linha, with the same
        ' type names as the billing-history items.
        SetConfigForm("Configuração de Dados para Pagamento das faturas do AVC", "fatura.avc.dadosPagamento.linha")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasDadosPagamentoCct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasDadosPagamentoCct.Click

        SetConfigForm("Configuração de Dados para Pagamento das faturas de CCT", "fatura.cct.dadosPagamento.linha")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasDadosPagamentoCci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasDadosPagamentoCci.Click

        SetConfigForm("Configuração de Dados para Pagamento das faturas de CCI", "fatura.cci.dadosPagamento.linha")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros.Click

        SetConfigForm("Configuração de Dados para Pagamento das faturas de Juros", "fatura.juros.dadosPagamento.linha")

    End Sub

    Private Sub MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa.Click

        SetConfigForm("Configuração de Dados para Pagamento das faturas Avulsas", "fatura.avulsa.dadosPagamento.linha")

    End Sub

#End Region

#End Region

#Region " [[ TESTES ]] "

    Private Sub ParcelasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParcelasToolStripMenuItem.Click

        ' The handlers in this region open their windows behind the same connection check as the
        ' production menus.
        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            Dim frmAjParc As New frmAjusteParcela

            frmAjParc.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            ' The ToolStripMenuItem1 item opens the loose-message registration window.
            Dim frmCadMsgAvc As New frmCadastroMensagemAvulsa

            frmCadMsgAvc.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

    Private Sub ProcessarArqDeRetornoExternoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessarArqDeRetornoExternoToolStripMenuItem.Click

        ' The external return-file processing window opens only while connected.
        If getEstadoConexao() = EnumConnectionStatus.conectado Then

            Dim frmProcRet As New frmBoletosProcessarArquivoRetornoExterno

            frmProcRet.Show(Me)

        Else

            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)

        End If

    End Sub

#End Region

End Class
