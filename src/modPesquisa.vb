''' <summary>
''' Each public sub opens a frmPesquisaSimples search window preset for one database table. It fills
''' the window's numbered properties with a title, the calling form and a method name, the table, an
''' optional criterion, a sort column, column headers with a one-letter code each, and SQL select
''' and filter expressions, then shows it. All properties are set before Show, and each call creates
''' a new window, so nothing is shared between searches.
''' </summary>
Friend Module modPesquisa

    Public Sub PesquisarConcessao(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, ByVal Optional pCriterioOpcional As String = "")
        Dim oPesquisaSimples As New frmPesquisaSimples

        oPesquisaSimples.p0TituloJanelaPesquisa = "Pesquisar Concessões"
        oPesquisaSimples.p1FormOrigem = pFormOrigem
        oPesquisaSimples.p2MetodoOrigem = pMetodoOrigem
        oPesquisaSimples.p3Tabela = "`concessoes`"
        oPesquisaSimples.p4CriterioOpcional = pCriterioOpcional
        oPesquisaSimples.p5OrdemListagem = "`codigo_ons`"
        ' Each header row pairs a caption with a letter code, and the four rows line up one to one
        ' with the four expressions in p7ColunasLista and p8ColunasFiltro.
        oPesquisaSimples.p6Colunas = New String(,) {{"Código", "D"}, {"Contrato", "C"}, {"Código ONS", "D"}, {"Descrição", "E"}}

        ' LPAD pads the id with zeros to five characters, so 42 is listed as 00042, and CONVERT
        ' ... USING utf8 yields it as utf8 text; the filter array repeats the same expressions
        ' without the AS alias.
        oPesquisaSimples.p7ColunasLista = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`contrato`", "`codigo_ons`", "`descricao`"}
        oPesquisaSimples.p8ColunasFiltro = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`contrato`", "`codigo_ons`", "`descricao`"}
        oPesquisaSimples.p9RetornarResultado = True
        oPesquisaSimples.p10GroupBy = ""

        ' Show with an owner opens the window non-modally over the caller, so this sub returns at
        ' once and gives back no value of its own.
        oPesquisaSimples.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarContasEmail(ByRef pFormOrigem As Form, ByVal pMetodoOrigem As String, ByVal Optional pCriterioOpcional As String = "")
        Dim oPesquisaSimples As New frmPesquisaSimples

        oPesquisaSimples.p0TituloJanelaPesquisa = "Pesquisar Contas de E-mail"
        oPesquisaSimples.p1FormOrigem = pFormOrigem
        oPesquisaSimples.p2MetodoOrigem = pMetodoOrigem
        oPesquisaSimples.p3Tabela = "`contas_email`"
        oPesquisaSimples.p4CriterioOpcional = pCriterioOpcional
        oPesquisaSimples.p5OrdemListagem = "`id`"
        oPesquisaSimples.p6Colunas = New String(,) {{"Código", "D"}, {"Remetente", "E"}, {"E-mail", "E"}, {"Endereço SMTP", "E"}, {"Porta SMTP", "D"}, {"Usuário SMTP", "E"}, {"Conta Padrão", "C"}}

        ' IF shows Sim for any nonzero conta_padrao and Não for zero.
        oPesquisaSimples.p7ColunasLista = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`nome_remetente`", "`email_remetente`", "`smtp_host`", "`smtp_port`", "`smtp_user`", "IF(`conta_padrao`, 'Sim', 'Não') AS `conta_padrao`"}
        oPesquisaSimples.p8ColunasFiltro = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`nome_remetente`", "`email_remetente`", "`smtp_host`", "`smtp_port`", "`smtp_user`", "IF(`conta_padrao`, 'Sim', 'Não')"}
        oPesquisaSimples.p9RetornarResultado = True
        oPesquisaSimples.p10GroupBy = ""

        oPesquisaSimples.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarFaturasJuros(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, ByVal Optional pCriterioOpcional As String = "")
        Dim oPesquisaSimples As New frmPesquisaSimples

        oPesquisaSimples.p0TituloJanelaPesquisa = "Pesquisar Faturas de Juros"
        oPesquisaSimples.p1FormOrigem = pFormOrigem
        oPesquisaSimples.p2MetodoOrigem = pMetodoOrigem
        oPesquisaSimples.p3Tabela = "`faturas`"
        oPesquisaSimples.p4CriterioOpcional = pCriterioOpcional
        oPesquisaSimples.p5OrdemListagem = "`id_fatura`"
        oPesquisaSimples.p6Colunas = New String(,) {{"Fatura", "D"}, {"Código ONS", "D"}, {"Mês/Ano", "C"}, {"Tipo", "E"}, {"Data Emissão", "C"}, {"Valor Total (R$)", "D"}}

        ' Month 3 becomes 03 before the slash and the year; FORMAT(1234.5, 2) gives 1,234.50, and
        ' the three REPLACEs swap the separators through a pipe placeholder to get 1.234,50.
        oPesquisaSimples.p7ColunasLista = New String() {"CONVERT(LPAD(`id_fatura`, 6, '0') USING utf8) AS `id_fatura`", "`codigo_ons`", "CONVERT(CONCAT(LPAD(`mes_fatura`, 2, '0'), '/', `ano_fatura`) USING utf8) AS `mes_ano`", "UCASE(`tipo_fatura`) AS `tipo_fatura`", "DATE_FORMAT(`data_emissao`, '%d/%m/%Y')", "REPLACE(REPLACE(REPLACE(FORMAT(`valor_total`, 2), '.', '|'), ',', '.'), '|', ',') AS `valor_total`"}
        ' Here the total filter drops the commas and turns the dot into a comma, so 1234.5 is
        ' matched as 1234,50.
        oPesquisaSimples.p8ColunasFiltro = New String() {"CONVERT(LPAD(`id_fatura`, 6, '0') USING utf8)", "`codigo_ons`", "CONVERT(CONCAT(LPAD(`mes_fatura`, 2, '0'), '/', `ano_fatura`) USING utf8)", "UCASE(`tipo_fatura`)", "DATE_FORMAT(`data_emissao`, '%d/%m/%Y')", "REPLACE(REPLACE(FORMAT(valor_total, 2), ',', ''), '.', ',')"}
        oPesquisaSimples.p9RetornarResultado = True
        oPesquisaSimples.p10GroupBy = ""

        oPesquisaSimples.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarGruposEmpresariais(ByVal pFormOrigem As Form, ByVal pMetodoOrigem As String, ByVal Optional pCriterioOpcional As String = "")
        Dim oPesquisaSimples As New frmPesquisaSimples

        oPesquisaSimples.p0TituloJanelaPesquisa = "Pesquisar Grupos Empresariais"
        oPesquisaSimples.p1FormOrigem = pFormOrigem
        oPesquisaSimples.p2MetodoOrigem = pMetodoOrigem
        ' The table name comes from strTabelaGrupoEmpresarial rather than a literal, and rows are
        ' ordered by description.
        oPesquisaSimples.p3Tabela = strTabelaGrupoEmpresarial
        oPesquisaSimples.p4CriterioOpcional = pCriterioOpcional
        oPesquisaSimples.p5OrdemListagem = "`descricao`"
        oPesquisaSimples.p6Colunas = New String(,) {{"Código", "E"}, {"Descrição", "E"}}

        oPesquisaSimples.p7ColunasLista = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`descricao`"}
        oPesquisaSimples.p8ColunasFiltro = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`descricao`"}
        oPesquisaSimples.p9RetornarResultado = True
        oPesquisaSimples.p10GroupBy = ""

        oPesquisaSimples.Show(pFormOrigem)
    End Sub

End Module
